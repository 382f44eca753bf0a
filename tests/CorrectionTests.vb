''' <summary>Image corrections and version information, through the main window's menus.</summary>
Public Class CorrectionTests

    <Fact>
    Public Sub CorrectionsApplyFromTheMenuAndEachIsUndone()
        ' The face ellipse and the black hair give known colours to sample, so each correction can
        ' be checked against a fixed pixel.
        Ui.Run(Sub()
                   Dim form = Ui.StartMainForm()
                   Dim photo = Ui.MakePhoto(300, 400)
                   form.FileOpen({photo})
                   Dim c = Ui.Canvas(form)
                   ' The face ellipse is saddle brown (139, 69, 19).
                   Dim face = Function() c.Image.GetPixel(150, 180)
                   ' org is the untouched face colour. Every correction is measured from it, and
                   ' Undo must bring it back exactly, with no tolerance.
                   Dim org = face()
                   ' check applies one correction and accepts each channel within 6 of its target.
                   ' It then undoes the correction, so every call starts again from org.
                   Dim check = Sub(item As ToolStripMenuItem, r As Integer, g As Integer, b As Integer)
                                   item.PerformClick()
                                   Dim p = face()
                                   Assert.True(Math.Abs(p.R - r) <= 6 AndAlso Math.Abs(p.G - g) <= 6 AndAlso Math.Abs(p.B - b) <= 6, item.Text & " " & p.ToString())
                                   form.tmiUndo.PerformClick()
                                   Assert.Equal(org, face())
                               End Sub
                   ' 76 is the mean of 139, 69 and 19, so the monochrome target is an even grey of
                   ' that brightness.
                   check(form.モノクロ化ToolStripMenuItem, 76, 76, 76)
                   check(form.セピア化ToolStripMenuItem, 111, 99, 77)
                   ' The negative targets are 255 minus each channel: 255 − 139 = 116, 255 − 69 =
                   ' 186 and 255 − 19 = 236.
                   check(form.ネガポジ変換ToolStripMenuItem, 116, 186, 236)
                   ' The dialogs apply on OK only.
                   Ui.Answer(Sub() form.明度コントラストToolStripMenuItem.PerformClick(),
                                             Sub(f)
                                                 ' Brightness 51 raises green from about 69 to about
                                                 ' 120, so the range 45 to 57 is measured on the
                                                 ' difference.
                                                 DirectCast(f, BrightenForm).nudBrightness.Value = 51
                                                 f.DialogResult = DialogResult.OK
                                             End Sub)
                   Assert.InRange(face().G - org.G, 45, 57)
                   Ui.Answer(Sub() form.色調補正ToolStripMenuItem.PerformClick(),
                                             Sub(f)
                                                 DirectCast(f, ColorForm).nudBlue.Value = 100
                                                 f.DialogResult = DialogResult.Cancel
                                             End Sub)
                   ' Green is still raised after the cancelled colour dialog, and a single Undo
                   ' then restores org, so Cancel added no undo step.
                   Assert.InRange(face().G - org.G, 45, 57)
                   form.tmiUndo.PerformClick()
                   Assert.Equal(org, face())
                   ' Darkening keeps black hair black; under libgdiplus it wrapped round to light grey.
                   Dim hair = Function() c.Image.GetPixel(150, 60)
                   Ui.Answer(Sub() form.明度コントラストToolStripMenuItem.PerformClick(),
                                             Sub(f)
                                                 DirectCast(f, BrightenForm).nudBrightness.Value = -51
                                                 f.DialogResult = DialogResult.OK
                                             End Sub)
                   Assert.True(hair().R < 10, hair().ToString())
                   Ui.Answer(Sub() form.色調補正ToolStripMenuItem.PerformClick(),
                                             Sub(f)
                                                 DirectCast(f, ColorForm).nudGreen.Value = -100
                                                 f.DialogResult = DialogResult.OK
                                             End Sub)
                   ' Green −100 on the darkened hair must land exactly on 0, the floor of the
                   ' channel range.
                   Assert.True(hair().G = 0, hair().ToString())
                   ' The close is paired with a Yes answer for the unsaved-tab prompt, and only
                   ' then is the photo file removed.
                   Ui.Answer(Sub() form.Close(), DialogResult.Yes)
                   IO.File.Delete(photo)
               End Sub)
    End Sub

    <Fact>
    Public Sub VersionInformationShowsTitleVersionAndCopyright()
        Ui.Run(Sub()
                   Dim form = Ui.StartMainForm()
                   Dim texts As String = Nothing
                   Ui.Answer(Sub() form.tmiVersion.PerformClick(),
                                             Sub(f)
                                                 texts = String.Join("|", f.Controls.Cast(Of Control).Select(Function(x) x.Text))
                                                 f.DialogResult = DialogResult.OK
                                             End Sub)
                   Assert.Contains(form.AppTitle, texts)
                   Assert.Contains(form.Version.Version, texts)
                   Assert.Contains(form.CopyRight, texts)
                   form.Close()
               End Sub)
    End Sub
End Class
