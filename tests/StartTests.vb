''' <summary>
''' Checks the main window at start: with saved window bounds, scale and horizontal centre line
''' swapped in, it expects the free edition's title and hidden paid entries, one "New Tab" canvas
''' with the open-file prompt, and those settings applied. It then opens the program path with two
''' photos and expects one tab per photo, named by file name. The saved settings are put back in
''' Finally whatever fails.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsFreeEditionWithNewTabAndPrompt()
        Ui.Run(Sub()
                   Dim prefs = Global.draritro.stsuku.My.MySettings.Default
                   ' Kept as a named tuple, so each field is restored by name in Finally.
                   Dim saved = (prefs.WindowLeft, prefs.WindowTop, prefs.WindowWidth, prefs.WindowHeight, prefs.Scale, prefs.CenterLineH)
                   prefs.WindowLeft = 30
                   prefs.WindowTop = 20
                   prefs.WindowWidth = 1000
                   prefs.WindowHeight = 700
                   prefs.Scale = "50%"
                   prefs.CenterLineH = True
                   Try
                       Dim form = Ui.StartMainForm()
                       ' The started window is the one the program's default MainForm instance
                       ' holds.
                       Assert.Same(form, Global.draritro.stsuku.My.MyProject.Forms.MainForm)
                       Assert.Equal("証明写真をつくろう！  フリー版", form.Text)
                       Assert.True(form.btnUpgrade.Visible)
                       ' In the free edition the print, tilt and link entries are hidden.
                       Assert.False(form.tmiPrint.Available OrElse form.tsbTilt.Available OrElse form.tmiLink.Available)
                       Assert.Equal("New Tab", form.TabControl.SelectedTab.Text)
                       Assert.IsType(Of MainCanvas)(form.TabControl.SelectedTab.Controls(0))
                       Assert.StartsWith("ファイルを開いてください。", form.tslInfo.Text)
                       Assert.Equal(New Rectangle(30, 20, 1000, 700), form.Bounds)
                       ' CenterLineH drives both the toolbar button and the canvas's line.
                       Assert.Equal(("50%", True, True), (form.tcbScale.Text, form.tsbHCenter.Checked, Ui.Canvas(form).DrawHCenter))
                       ' Load hands all arguments to FileOpen, the program path first: it fails and
                       ' its tab is reused, then each photo gets a tab.
                       Dim photos = {Ui.MakePhoto(300, 400), Ui.MakePhoto(300, 400)}
                       form.FileOpen({Environment.GetCommandLineArgs()(0), photos(0), photos(1)})
                       ' Only two tabs remain: the one from the failing program path was reused by
                       ' the first photo.
                       Assert.Equal(photos.Select(Function(p) IO.Path.GetFileNameWithoutExtension(p)), form.TabControl.TabPages.Cast(Of TabPage).Select(Function(t) t.Text))
                       Ui.Answer(Sub() form.Close(), DialogResult.Yes)
                       Array.ForEach(photos, AddressOf IO.File.Delete)
                   Finally
                       prefs.WindowLeft = saved.WindowLeft
                       prefs.WindowTop = saved.WindowTop
                       prefs.WindowWidth = saved.WindowWidth
                       prefs.WindowHeight = saved.WindowHeight
                       prefs.Scale = saved.Scale
                       prefs.CenterLineH = saved.CenterLineH
                   End Try
               End Sub)
    End Sub
End Class
