Imports System.IO

''' <summary>
''' Output settings, licence keys and edition, and tabs and closing, then the
''' rules they rest on. No working licence key is made or used: only strings that fail.
''' </summary>
Public Class EditionAndTabTests
    ''' <summary>
    ''' The shared settings instance of the application, written to and restored by hand in these
    ''' tests.
    ''' </summary>
    Private Shared ReadOnly Prefs As Global.draritro.stsuku.My.MySettings = Global.draritro.stsuku.My.MySettings.Default
    ''' <summary>
    ''' The registration file is machine-wide and the default settings file is per user. Without
    ''' hides either one so a test can start unregistered or with no saved default.
    ''' </summary>
    Private Shared ReadOnly RegistPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "stsuku", "RegistInfo.xml")
    Private Shared ReadOnly DefaultsPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "stsuku", "DefaultSettings.xml")

    <Fact>
    Public Sub OutputSettingsRecountAndSaveAsDefault()
        Ui.Run(Sub()
            ' The dialog changes the stored margins, so they are kept here and set back once the
            ' run is over.
            Dim margins = (Prefs.MarginTop, Prefs.MarginLeft)
            Dim counts As New List(Of String)
            Without(DefaultsPath, Sub()
                Dim form = Ui.StartMainForm()
                Ui.Canvas(form).Settings = New Settings()  ' 履歴書 (30 × 40 mm)
                Ui.Answer(Sub() form.tmiSetting.PerformClick(), Sub(box)
                    Dim f = DirectCast(box, SettingForm)
                    f.nudMarginTop.Value = 1
                    f.nudMarginLeft.Value = 1
                    f.SizeSelector1.LoadSizeSet("L")
                    f.rbnNone.Checked = True
                    ' tbxPics is read after every change, which shows that the photo count is
                    ' recomputed at once.
                    counts.Add(f.tbxPics.Text)
                    f.SizeSelector1.LoadSizeSet("2L")
                    f.rbnRoll.Checked = True
                    counts.Add(f.tbxPics.Text)
                    f.nudMarginTop.Value = 30
                    counts.Add(f.tbxPics.Text)
                    f.nudPeriodSpaceX.Value = 30
                    counts.Add(f.tbxPics.Text)
                    ' chkSaveDefault makes OK write the default file. Without removed that file
                    ' beforehand, so the next window can only be reading this save.
                    f.chkSaveDefault.Checked = True
                    f.btnOK.PerformClick()
                End Sub)
                Assert.Equal("2L", Ui.Canvas(form).Settings.PrintSizeSet.Name)
                ' The double-print size comes from a list on a tab page never shown.
                Assert.Equal("履歴書", Ui.Canvas(form).Settings.PhotoSizeSet2?.Name)
                form.Close()
                ' The next start's tab reads the saved default.
                Dim again = Ui.StartMainForm()
                Dim s = Ui.Canvas(again).Settings
                ' PrintPics 6 matches the last count shown before OK, and PeriodSpaceX keeps the
                ' 30 set in the dialog.
                Assert.Equal(("2L", True, 6, 30), (s.PrintSizeSet.Name, s.PrintDirection, s.PrintPics, s.PeriodSpaceX))
                ' Saved without a double-print size, the dialog opens again with its counts.
                Ui.Answer(Sub() again.tmiSetting.PerformClick(), Sub(box)
                    ' Clearing SizeSelector2 leaves no double-print size selected, yet the dialog
                    ' still confirms.
                    DirectCast(box, SettingForm).SizeSelector2.ListView1.SelectedItems.Clear()
                    DirectCast(box, SettingForm).btnOK.PerformClick()
                End Sub)
                Ui.Answer(Sub() again.tmiSetting.PerformClick(), Sub(box)
                    counts.Add(DirectCast(box, SettingForm).tbxPics.Text)
                    box.DialogResult = DialogResult.Cancel
                End Sub)
                again.Close()
            End Sub)
            Prefs.MarginTop = margins.MarginTop
            Prefs.MarginLeft = margins.MarginLeft
            ' The fifth count comes from the reopened dialog, which shows the same 6 as before
            ' saving.
            Assert.Equal({"6", "12", "9", "6", "6"}, counts)
        End Sub)
    End Sub

    <Fact>
    Public Sub OutputSettingsRefuseNoPhotoAndNoPaper()
        Ui.Run(Sub()
            Dim form = Ui.StartMainForm()
            Dim big As New SizeSet("大", 200, 150)
            ' The 200 × 150 mm photo size is larger than the 89 × 127 mm L paper, so no photo fits
            ' and the count is 0.
            Using f As New SettingForm(New Settings(big, big, New SizeSet("L", 89, 127), 1, 0, 1, 3, 3), "出力設定")
                f.Show()
                Assert.Equal("0", f.tbxPics.Text)
                ' Each Single() proves that one press of OK raised exactly one message box.
                Dim noPhoto = Ui.Answer(Sub() f.btnOK.PerformClick(), DialogResult.OK)
                ' With the paper list cleared, the second OK is refused for the missing paper
                ' instead of the photo count.
                f.SizeSelector1.ListView1.SelectedItems.Clear()
                Dim noPaper = Ui.Answer(Sub() f.btnOK.PerformClick(), DialogResult.OK)
                Assert.EndsWith(":証明写真の枚数が1枚以上になるように設定してください。", noPhoto.Single())
                Assert.EndsWith(":用紙サイズを選択してください。", noPaper.Single())
                ' Neither refusal set DialogResult to OK, so the dialog was never confirmed.
                Assert.NotEqual(DialogResult.OK, f.DialogResult)
            End Using
            form.Close()
        End Sub)
    End Sub

    <Fact>
    Public Sub UpgradeStaysAfterRestartAndGradeupRefusesKeys()
        Ui.Run(Sub() Without(RegistPath, Sub()
            Try
                Dim form = Ui.StartMainForm()
                ' The count of 2 covers both boxes raised by the upgrade button.
                Assert.Equal(2, Ui.Answer(Sub() form.btnUpgrade.PerformClick(), DialogResult.Yes, DialogResult.OK).Count)
                ' After the upgrade, the title changes, printing becomes available and the upgrade
                ' button is hidden.
                Assert.Equal(("証明写真をつくろう！", True, False), (form.Text, form.tmiPrint.Available, form.btnUpgrade.Visible))
                form.Close()
                ' What the application does on exit and at its next start.
                Prefs.Save()
                Prefs.Reload()
                Dim again = Ui.StartMainForm()
                Assert.Equal("証明写真をつくろう！", again.Text)
                Dim listed As String = Nothing
                Dim boxes As New List(Of String)
                Ui.Answer(Sub() again.tmiGradeup.PerformClick(), Sub(box)
                    Dim f = DirectCast(box, GradeupForm)
                    listed = f.txtRegistedFunctions.Text
                    ' An empty code and then a five-character code are each refused with their own
                    ' box. The second box echoes the key in brackets.
                    boxes.AddRange(Ui.Answer(Sub() f.btnAccept.PerformClick(), DialogResult.OK))
                    f.tbxCode.Text = "ABCDE"
                    boxes.AddRange(Ui.Answer(Sub() f.btnAccept.PerformClick(), DialogResult.OK))
                    f.btnClose.PerformClick()
                End Sub)
                Assert.Equal("", listed)
                Assert.Equal(2, boxes.Count)
                Assert.EndsWith(":ライセンスキーを入力してください。", boxes(0))
                Assert.EndsWith(":無効なライセンスキーです。【ABCDE】", boxes(1))
                again.Close()
            Finally
                ' FreeVersion is set back to True and saved whatever the outcome, so later tests
                ' start in the free edition.
                Prefs.FreeVersion = True
                Prefs.Save()
            End Try
        End Sub))
    End Sub

    <Fact>
    Public Sub NothingEnabledWithoutRegistrationAndBadKeysDoNotDecode()
        Ui.Run(Sub()
            Without(RegistPath, Sub()
                Dim form = Ui.StartMainForm()
                ' With no registration file, the print, tilt and multi checks are all false.
                Assert.False(form.PrintEnabled() OrElse form.TiltEnabled() OrElse form.MultiEnabled())
                Assert.Equal("", form.RegistedFunctions())
                form.Close()
            End Sub)
            ' Wrong length, a character outside the key alphabet, a last character that is not the
            ' checksum of the others: each refused without a message.
            Dim kd As New KeyDecoder
            ' Assert.Empty checks that the three refusals raised no message box at all.
            Assert.Empty(Ui.Answer(Sub()
                Assert.False(kd.DecordKey("ABCDE"))
                Assert.False(kd.DecordKey("AAAAAAAAOA"))
                Assert.False(kd.DecordKey("AAAAAAAAAB"))
            End Sub, DialogResult.OK))
        End Sub)
    End Sub

    <Fact>
    Public Sub TabsAddAndCloseAndWindowCloseAsksAndStores()
        Ui.Run(Sub()
            Dim saved = (Prefs.WindowState, Prefs.WindowLeft, Prefs.WindowTop, Prefs.WindowWidth, Prefs.WindowHeight, Prefs.Scale)
            Try
                Dim form = Ui.StartMainForm()
                Dim photo = Ui.MakePhoto(600, 800)
                ' After the menu click and the double-click on the panel, three tabs exist.
                form.ToolStripMenuItem3.PerformClick()
                Ui.Click(form.MainPanel, "OnMouseDoubleClick", 10, 500)
                Assert.Equal(3, form.TabControl.TabCount)
                Dim header = form.TabControl.GetTabRect(form.TabControl.SelectedIndex)
                ' A double-click 3 px inside the selected tab's header closes that empty tab
                ' without any prompt.
                Ui.Click(form.TabControl, "OnMouseDoubleClick", header.X + 3, header.Y + 3)
                Assert.Equal(2, form.TabControl.TabCount)
                form.FileOpen({photo})
                Dim canvas = Ui.Canvas(form)
                ' No to the prompt keeps the tab that holds a photo; the following Yes removes it.
                Assert.Single(Ui.Answer(Sub() form.選択中のタブを削除ToolStripMenuItem.PerformClick(), DialogResult.No))
                Assert.Equal(2, form.TabControl.TabCount)
                Ui.Answer(Sub() form.選択中のタブを削除ToolStripMenuItem.PerformClick(), DialogResult.Yes)
                Assert.Equal(1, form.TabControl.TabCount)
                ' Mono still paints a removed canvas once.
                Using bmp As New Bitmap(10, 10), g = Graphics.FromImage(bmp)
                    ' Painting the canvas that was already removed must not throw.
                    Ui.Raise(canvas.pbxMain, "OnPaint", New PaintEventArgs(g, New Rectangle(0, 0, 10, 10)))
                End Using
                form.FileOpen({photo, photo})
                ' Closing every tab asks once for both photo tabs and leaves a single fresh "New
                ' Tab".
                Assert.Single(Ui.Answer(Sub() form.すべてのタブを閉じるToolStripMenuItem.PerformClick(), DialogResult.Yes))
                Assert.Equal("New Tab", form.TabControl.TabPages.Cast(Of TabPage).Single().Text)

                form.FileOpen({photo})
                form.tcbScale.SelectedItem = "75%"
                form.Bounds = New Rectangle(25, 35, 990, 690)
                ' No cancels the close. Yes then closes the window, which stores its state, bounds
                ' and scale.
                Assert.Single(Ui.Answer(Sub() form.Close(), DialogResult.No))
                Assert.False(form.IsDisposed)
                Ui.Answer(Sub() form.Close(), DialogResult.Yes)
                Assert.True(form.IsDisposed)
                Assert.Equal((FormWindowState.Normal, 25, 35, 990, 690, "75%"), (Prefs.WindowState, Prefs.WindowLeft, Prefs.WindowTop, Prefs.WindowWidth, Prefs.WindowHeight, Prefs.Scale))
                File.Delete(photo)
            Finally
                ' The window settings are put back even when an assertion failed.
                Prefs.WindowState = saved.WindowState
                Prefs.WindowLeft = saved.WindowLeft
                Prefs.WindowTop = saved.WindowTop
                Prefs.WindowWidth = saved.WindowWidth
                Prefs.WindowHeight = saved.WindowHeight
                Prefs.Scale = saved.Scale
            End Try
        End Sub)
    End Sub

    ''' <summary>Runs action with the file removed, then puts back what was there.</summary>
    Private Shared Sub Without(file As String, action As Action)
        ' before holds the file's bytes, or Nothing when the file was absent.
        Dim before = If(IO.File.Exists(file), IO.File.ReadAllBytes(file), Nothing)
        If before IsNot Nothing Then IO.File.Delete(file)
        Try
            action()
        Finally
            If before IsNot Nothing Then
                IO.File.WriteAllBytes(file, before)
            ElseIf IO.File.Exists(file) Then
                IO.File.Delete(file)
            End If
        End Try
    End Sub
End Class
