Imports System.Reflection

''' <summary>The brightness, quick setup and border dialogs, saving as a file and option settings.</summary>
Public Class DialogAndSaveTests
    ''' <summary>
    ''' S is the application's shared settings instance. The tests write to it directly, and Run
    ''' puts every property back afterwards.
    ''' </summary>
    Private Shared ReadOnly S As Global.draritro.stsuku.My.MySettings = Global.draritro.stsuku.My.MySettings.Default

    <Fact>
    Public Sub BrightnessAndContrastChangeThePixels()
        Run(Sub()
                Using src As New Bitmap(8, 8), g = Graphics.FromImage(src)
                    ' Every pixel of the 8 × 8 source is (100, 150, 200), so the pixel Near
                    ' samples shows the whole adjustment.
                    g.Clear(Color.FromArgb(100, 150, 200))
                    Dim frm As New BrightenForm(src)
                    Near(frm, 100, 150, 200)
                    frm.nudBrightness.Value = 51
                    ' Brightness 51 adds 51 to each channel: 100 → 151, 150 → 201, 200 → 251.
                    Near(frm, 151, 201, 251)
                    ' Contrast 100 doubles the distance from middle grey 127.5; -100 leaves only grey.
                    frm.nudBrightness.Value = 0
                    frm.nudContrast.Value = 100
                    ' From 127.5 each value doubles its distance: 100 → 72.5, 150 → 172.5, and 200
                    ' → 272.5, which is clamped to 255. Near's tolerance of 2 absorbs the
                    ' rounding.
                    Near(frm, 72, 172, 255)
                    frm.nudContrast.Value = -100
                    Near(frm, 127, 127, 127)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub QuickSetupOpensThePickedFileAndKeepsTheChosenSizeAsDefault()
        Run(Sub()
                Dim form = Ui.StartMainForm()
                Dim photo = Ui.MakePhoto(600, 800)
                Dim chosen As String = Nothing
                Dim pickSizeAndOK = Sub(f As Form)
                                        ' pickSizeAndOK selects the first size that is not already
                                        ' selected and records its text. A match afterwards
                                        ' therefore proves that OK applied a new choice, not a
                                        ' leftover one.
                                        Dim item = DirectCast(f, EzSettingForm).SizeSelector1.ListView1.Items.Cast(Of ListViewItem).First(Function(i) Not i.Selected)
                                        item.Selected = True
                                        chosen = item.Text
                                        f.DialogResult = DialogResult.OK
                                    End Sub
                Ui.Answer(Sub() form.tmiEzSetting.PerformClick(),
                       Sub(f)
                           ' Setting the private _openFileName field by reflection gives the
                           ' dialog a file without showing its file picker.
                           GetType(EzSettingForm).GetField("_openFileName", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, photo)
                           pickSizeAndOK(f)
                       End Sub)
                ' The new tab is named after the file without its extension, and the canvas width
                ' of 600 confirms that the photo was loaded.
                Assert.Equal(IO.Path.GetFileNameWithoutExtension(photo), form.TabControl.SelectedTab.Text)
                Assert.Equal(600, Ui.Canvas(form).Image.Width)
                Assert.Equal(chosen, Ui.Canvas(form).Settings.PhotoSizeSet.Name)
                ' LoadDefault returning the chosen size shows that OK also saved it as the
                ' default. Run restores the default file afterwards.
                Assert.Equal(chosen, CommonMethods.LoadDefault().PhotoSizeSet.Name)
                ' A file picked with 参照... that is no picture shows none and ended the program; on OK,
                ' FileOpen reports it, the tab keeps its name and the chosen size still applies.
                Dim notImage = IO.Path.Combine(IO.Path.GetDirectoryName(photo), "notimage.jpg")
                IO.File.WriteAllText(notImage, "not a picture")
                Dim ez As EzSettingForm = Nothing
                Ui.Answer(Sub() form.tmiEzSetting.PerformClick(),
                       Sub(f)
                           ez = DirectCast(f, EzSettingForm)
                           ' BeginInvoke queues the 参照... click until this handler has returned,
                           ' so the file dialog it opens comes up as the next window in the
                           ' sequence.
                           ez.BeginInvoke(New Action(AddressOf ez.btnFile.PerformClick))
                       End Sub,
                       Sub(f) Choose(ez.OpenFileDialog1, notImage),
                       Sub(f)
                           ' The picture box stays empty for a file that is not an image, yet the
                           ' dialog can still be confirmed with a size.
                           Assert.Null(ez.pbxImage.Image)
                           pickSizeAndOK(f)
                       End Sub)
                IO.File.Delete(notImage)
                ' The status label shows the failure message followed by the full path of the bad
                ' file.
                Assert.Equal("ファイルのオープンに失敗しました：" & notImage, form.tslInfo.Text)
                Assert.Equal(IO.Path.GetFileNameWithoutExtension(photo), form.TabControl.SelectedTab.Text)
                Assert.Equal(chosen, Ui.Canvas(form).Settings.PhotoSizeSet.Name)
                Done(form)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExtraBorderGrowsEachSideByExtraPercentage()
        Run(Sub()
                Dim form = Ui.StartMainForm()
                ' Ten percent on each side gives 400 + 2 × 40 = 480 wide and 500 + 2 × 50 = 600
                ' high.
                S.ExtraPercentage = 10
                S.FixedSizeFlag = False
                Using bmp As New Bitmap(400, 500), g = Graphics.FromImage(bmp)
                    g.Clear(Color.Black)
                    Dim extra = DirectCast(Invoke(form, "GetAddedExtraBitmap", bmp), Bitmap)
                    Assert.Equal(New Size(480, 600), extra.Size)
                    ' (10, 10) lies inside the 40-px white border, and (240, 300) is the centre of
                    ' the black source.
                    Assert.Equal(Color.White.ToArgb(), extra.GetPixel(10, 10).ToArgb())
                    Assert.Equal(Color.Black.ToArgb(), extra.GetPixel(240, 300).ToArgb())
                End Using
                Done(form)
            End Sub)
    End Sub

    <Fact>
    Public Sub OutputBitmapIsThePaperAtTheDpiAndFixedSizeNeverRaisesIt()
        Run(Sub()
                Dim form = OpenPhoto()
                S.DPI = 300
                S.FixedSizeFlag = False
                ' L paper at 300 dpi: 127 / 25.4 × 300 = 1500, and 89 / 25.4 × 300 ≈ 1051.2 → 1051
                ' px. The sheet is landscape while PrintDirection is False.
                Assert.Equal(New Size(1500, 1051), Output(form).Size)
                Ui.Canvas(form).Settings.PrintDirection = True
                ' PrintDirection True swaps width and height.
                Assert.Equal(New Size(1051, 1500), Output(form).Size)
                S.FixedSizeFlag = True
                S.FixedSize = 3000
                ' A fixed size of 3000 px is above the 1500 px the DPI already gives, so the sheet
                ' stays 1051 × 1500.
                Assert.Equal(New Size(1051, 1500), Output(form).Size)
                Done(form)
            End Sub)
    End Sub

    <Fact>
    Public Sub OptionSettingsAreStoredAndUsedBySavingAndTheCanvas()
        Run(Sub()
                Dim form = OpenPhoto()
                Ui.Answer(Sub() form.オプション設定ToolStripMenuItem.PerformClick(),
                       Sub(f)
                           Dim o = DirectCast(f, OptionSettingForm)
                           o.rdbNoMovingLimit.Checked = True
                           o.cbxFnameIchi.SelectedItem = "前に"
                           o.tbxFnameText.Text = "id_"
                           o.nudDpi.Value = 300
                           o.cbxFixedSize.Checked = True
                           o.nudFixedSize.Value = 1000
                           o.nudQuality.Value = 80
                           ' btnOK writes the controls into S. MovingLimit is expected to be False
                           ' because rdbNoMovingLimit was checked.
                           o.btnOK.PerformClick()
                       End Sub)
                Assert.Equal({"前に", "id_", "300", "True", "1000", "80", "False"},
                             {S.FnameIchi, S.FnameText, CStr(S.DPI), CStr(S.FixedSizeFlag), CStr(S.FixedSize), CStr(S.OutputQuality), CStr(S.MovingLimit)})
                ' The canvas that is already open takes the new movement limit at once.
                Assert.False(Ui.Canvas(form).MovingLimit)
                ' 1000 px on the longer side of L paper (127 mm) gives 200 dpi.
                Assert.Equal(New Size(1000, 701), Output(form).Size)
                Done(form)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheSheetUnderThePrefixedNameAndAFailureShowsTheErrorDialog()
        Run(Sub()
                Dim form = OpenPhoto()
                S.DPI = 100
                S.FixedSizeFlag = False
                S.ExtraPercentage = 0
                S.FnameIchi = "前に"
                S.FnameText = "id_"
                ' folder is the photo's own temporary folder, so the saved sheet is removed along
                ' with it by Done.
                Dim folder = IO.Path.GetDirectoryName(Ui.Canvas(form).PhotoBoxData.OriginalFileName)
                Dim proposed As String = Nothing
                ' okSettings confirms the settings dialog that comes before each save dialog.
                Dim okSettings As Action(Of Form) = Sub(f) DirectCast(f, SettingForm).btnOK.PerformClick()
                ' The first save fails and shows the error dialog; the settings dialog then comes back.
                Dim titles = Ui.Answer(Sub() form.btnFileSave.PerformClick(),
                                    okSettings, Sub(f) Choose(form.SaveFileDialog1, "/proc/x.jpg"), Sub(f) f.DialogResult = DialogResult.OK,
                                    okSettings, Sub(f)
                                                    proposed = form.SaveFileDialog1.FileName
                                                    Choose(form.SaveFileDialog1, IO.Path.Combine(folder, proposed))
                                                End Sub)
                ' titles(2) is the third window, the error box.
                Assert.StartsWith("エラー", titles(2))
                ' The proposed name puts FnameText in front of the photo's base name, as FnameIchi
                ' 前に asks.
                Assert.Equal("id_photo.jpg", proposed)
                Using bmp As New Bitmap(IO.Path.Combine(folder, proposed))
                    ' At 100 dpi L paper is 127 / 25.4 × 100 = 500 by 89 / 25.4 × 100 ≈ 350.4 →
                    ' 350 px. ExtraPercentage 0 adds no border.
                    Assert.Equal(New Size(500, 350), bmp.Size)
                End Using
                ' Only the second, successful save leaves SavedFlg set on the canvas.
                Assert.True(Ui.Canvas(form).SavedFlg)
                Done(form)
            End Sub)
    End Sub

    <Fact>
    Public Sub SizeLabelIsDrawnInMillimetresAlongTheBottomAndRightEdges()
        Run(Sub()
                Dim form = OpenPhoto()
                S.DPI = 100
                S.FixedSizeFlag = False
                S.DrawPhotoSize = True
                S.DrawFileName = False
                S.DrawStringSize = 10
                S.DrawStringMargin = 1
                Ui.Canvas(form).Settings.PrintPics = 1
                Ui.Canvas(form).Settings.PrintPics2 = 0
                ' L paper at 100 dpi is 500 x 350 px (4 px a mm); one photo sits at the top left.
                ' Libgdiplus took the label's mm as pixels: it was hidden under the photo.
                Dim dark = Function(bmp As Bitmap, x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer) Enumerable.Range(x0, x1 - x0).Any(Function(x) Enumerable.Range(y0, y1 - y0).Any(Function(y) bmp.GetPixel(x, y).R < 160))
                Using bmp = Output(form)
                    ' The bands stop 3 px short of the bottom and right edges, which is about the
                    ' 1 mm margin at 4 px a mm.
                    Assert.True(dark(bmp, 250, 320, 480, 347), "no label along the bottom edge")
                    Assert.True(dark(bmp, 470, 5, 497, 150), "no label down the right edge")
                    ' The outermost 3-px strips must stay light. Any text there would break the
                    ' margin.
                    Assert.False(dark(bmp, 0, 347, 500, 350) OrElse dark(bmp, 497, 0, 500, 350), "label within the 1 mm margin")
                End Using
                Done(form)
            End Sub)
    End Sub

    ''' <summary>Runs body on the UI thread, then puts back every My.Settings value and the default settings file.</summary>
    Private Shared Sub Run(body As Action)
        Ui.Run(Sub()
                   ' Every setting is snapshotted by name through the settings indexer. The
                   ' Finally block writes it back the same way, even when body throws.
                   Dim values = S.Properties.Cast(Of Configuration.SettingsProperty).ToDictionary(Function(p) p.Name, Function(p) S(p.Name))
                   Dim file = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "stsuku", "DefaultSettings.xml")
                   ' xml is Nothing when no default file existed, so cleanup then deletes any
                   ' default file the body created.
                   Dim xml = If(IO.File.Exists(file), IO.File.ReadAllBytes(file), Nothing)
                   Try
                       body()
                   Finally
                       For Each v In values
                           S(v.Key) = v.Value
                       Next
                       If xml IsNot Nothing Then IO.File.WriteAllBytes(file, xml) Else IO.File.Delete(file)
                   End Try
               End Sub)
    End Sub

    ''' <summary>Main window with photo.jpg (600 x 800, with EXIF) open in a folder of its own, L paper (127 x 89 mm) as is.</summary>
    Private Shared Function OpenPhoto() As MainForm
        Dim form = Ui.StartMainForm()
        ' Mono's save dialog lists the photo's folder; a small folder lets it close at once.
        Dim photo = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "photo.jpg")
        ' The photo is renamed to photo.jpg. Done depends on that name to remove the folder, and
        ' the save test expects id_photo.jpg from it.
        IO.File.Move(Ui.MakePhoto(600, 800, True), photo)
        form.FileOpen({photo})
        ' 89 × 127 mm L paper in landscape is the basis of every sheet size the tests compute.
        Ui.Canvas(form).Settings.PrintSizeSet = New SizeSet("L", 89, 127)
        Ui.Canvas(form).Settings.PrintDirection = False
        Return form
    End Function

    ''' <summary>Closes the main window (answering its unsaved-tab box) and deletes the photo and its folder.</summary>
    Private Shared Sub Done(form As MainForm)
        ' The null-conditional leaves photo as Nothing when no photo is open. The path is read
        ' before the window closes.
        Dim photo = Ui.Canvas(form).PhotoBoxData?.OriginalFileName
        Ui.Answer(Sub() form.Close(), DialogResult.Yes)
        If photo Is Nothing Then Return
        IO.File.Delete(photo)
        ' A file named photo.jpg comes from OpenPhoto, so its whole folder is deleted. Any other
        ' photo is deleted alone.
        If IO.Path.GetFileName(photo) = "photo.jpg" Then IO.Directory.Delete(IO.Path.GetDirectoryName(photo), True)
    End Sub

    Private Shared Function Output(form As MainForm) As Bitmap
        ' GetOutputBitmap is not public, so it is reached through Invoke.
        Return DirectCast(Invoke(form, "GetOutputBitmap"), Bitmap)
    End Function

    Private Shared Function Invoke(form As MainForm, name As String, ParamArray args() As Object) As Object
        ' The method is found by name among non-public instance methods. Exceptions it throws
        ' arrive wrapped in TargetInvocationException.
        Return GetType(MainForm).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, args)
    End Function

    ''' <summary>Types path into Mono's file dialog and clicks its Save or Open button.</summary>
    Private Shared Sub Choose(dialog As FileDialog, path As String)
        ' field reads a private member declared on the FileDialog base class.
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog)
        DirectCast(field("fileNameComboBox"), ComboBox).Text = path
        DirectCast(field("openSaveButton"), Button).PerformClick()
    End Sub

    Private Shared Sub Near(frm As BrightenForm, r As Integer, g As Integer, b As Integer)
        Dim c = frm.GetImage.GetPixel(4, 4)
        ' The tolerance of 2 per channel covers rounding in the colour arithmetic.
        Assert.True(Math.Abs(c.R - r) <= 2 AndAlso Math.Abs(c.G - g) <= 2 AndAlso Math.Abs(c.B - b) <= 2, c.ToString())
    End Sub
End Class
