''' <summary>
''' Opening photos, marking the region, passport and auto trimming, tilt, rotating and undo,
''' the canvas driven through its own mouse and key handlers.
''' </summary>
Public Class CanvasTests
    ''' <summary>
    ''' Stored settings are shared by all tests; a test that changes one sets it again in its
    ''' Finally block so the next test does not inherit the change.
    ''' </summary>
    Private Shared ReadOnly Setting As Global.draritro.stsuku.My.MySettings = Global.draritro.stsuku.My.MySettings.Default

    ''' <summary>The main window at 100% (display pixel = picture pixel) with a photo open.</summary>
    Private Shared Function Open(w As Integer, h As Integer) As MainForm
        Dim form = Ui.StartMainForm()
        form.tcbScale.SelectedItem = "100%"
        form.FileOpen({Ui.MakePhoto(w, h)})
        ' Turning on MovingLimit before any drag is what the edge test relies on, where a move
        ' past the border stops at the picture edge.
        Ui.Canvas(form).MovingLimit = True
        Return form
    End Function

    ''' <summary>
    ''' A press and a release at the same point, with no move between them.
    ''' </summary>
    Private Shared Sub Tap(c As MainCanvas, x As Integer, y As Integer, Optional b As MouseButtons = MouseButtons.Left)
        Ui.Click(c.pbxMain, "OnMouseDown", x, y, b)
        Ui.Click(c.pbxMain, "OnMouseUp", x, y, b)
    End Sub

    ''' <summary>
    ''' A single move event carries the pointer straight to the end point, so the canvas sees no
    ''' intermediate positions.
    ''' </summary>
    Private Shared Sub Drag(c As MainCanvas, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
        Ui.Click(c.pbxMain, "OnMouseDown", x1, y1)
        Ui.Click(c.pbxMain, "OnMouseMove", x2, y2)
        Ui.Click(c.pbxMain, "OnMouseUp", x2, y2)
    End Sub

    Private Shared Function Box(c As MainCanvas) As Rectangle
        Return c.GetPhotoBoxData().Rect
    End Function

    ''' <summary>
    ''' Recursively flattens the control tree, children before the parent, so nested combo boxes and
    ''' buttons inside a dialog can be searched in one pass.
    ''' </summary>
    Private Shared Function All(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) All(x)).Concat({c})
    End Function

    ''' <summary>Runs action, types path into the file dialog it opens and clicks Open.</summary>
    Private Shared Sub ChooseFile(action As Action, path As String)
        ' The file name box is taken as the first editable (DropDown) combo box, and the button is
        ' matched by the exact text "Open".
        Ui.Answer(action, Sub(d)
                              All(d).OfType(Of ComboBox).First(Function(b) b.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                              All(d).OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                          End Sub)
    End Sub

    <Fact>
    Public Sub OpenPhotosNamesTabsSetsBoxWithPhotoRatioAndReadsTakenDate()
        Ui.Run(Sub()
                   Dim form = Ui.StartMainForm()
                   ' bad is a new empty temp file, so opening it must fail as a picture.
                   Dim photo = Ui.MakePhoto(600, 800), exif = Ui.MakePhoto(200, 300, True), bad = IO.Path.GetTempFileName()
                   ChooseFile(Sub() form.tmiFileOpen.PerformClick(), photo)
                   Dim c = Ui.Canvas(form), r = Box(c)
                   Assert.Equal(IO.Path.GetFileNameWithoutExtension(photo), form.TabControl.SelectedTab.Text)
                   Assert.StartsWith("ファイルを読み込みました", form.tslInfo.Text)
                   ' The ratio is checked within 0.02 rather than exactly because the box has
                   ' whole-pixel sides.
                   Assert.InRange(r.Width / r.Height - c.Settings.PhotoRatio, -0.02, 0.02)
                   ' One photo dropped on the window replaces this tab's; when it is too small for the box, a new box is set inside it.
                   Dim small = Ui.MakePhoto(90, 120)
                   ' The drop carries a FileDrop list holding a single path.
                   Ui.Raise(form, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {small}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                   Assert.Equal("ファイルを読み込みました：" & small, form.tslInfo.Text)
                   r = Box(c)
                   Assert.True(r.Width > 0 AndAlso r.Height > 0 AndAlso r.X >= 0 AndAlso r.Y >= 0 AndAlso r.Right <= 90 AndAlso r.Bottom <= 120, r.ToString())
                   ' One tab per file; a file that is no image gives the failure status.
                   form.FileOpen({exif, bad})
                   Assert.Equal(3, form.TabControl.TabCount)
                   ' TabPages(1) is exif's tab, so new tabs follow the first one in the order the
                   ' files were given.
                   Assert.Equal(IO.Path.GetFileNameWithoutExtension(exif), form.TabControl.TabPages(1).Text)
                   ' The taken date is read from the box data of the canvas, which is the first
                   ' control on the tab.
                   Assert.Equal(New Date(2021, 3, 4, 5, 6, 7), DirectCast(form.TabControl.TabPages(1).Controls(0), MainCanvas).PhotoBoxData.TakenDate)
                   ' The status line reports only the last file handled, so a good file followed
                   ' by a bad one leaves the failure message.
                   Assert.Equal("ファイルのオープンに失敗しました：" & bad, form.tslInfo.Text)
                   form.Dispose()
                   ' The temp files are deleted only after the form is disposed.
                   For Each f In {photo, small, exif, bad} : IO.File.Delete(f) : Next
               End Sub)
    End Sub

    <Fact>
    Public Sub MarkRegionKeepsRatioStaysInsideAndFollowsKeysLinesAndScale()
        Ui.Run(Sub()
                   Dim form = Open(600, 800), c = Ui.Canvas(form), r = Box(c)
                   ' The drag pulls the bottom-right corner 60 right and 200 down; the top-left
                   ' stays put and the kept ratio overrides the 60:200 proportions of the drag.
                   Drag(c, r.Right, r.Bottom, r.Right + 60, r.Bottom + 200)
                   Dim r2 = Box(c)
                   Assert.Equal(r.Location, r2.Location)
                   Assert.True(r2.Height > r.Height)
                   Assert.InRange(r2.Width / r2.Height - c.Settings.PhotoRatio, -0.01, 0.01)
                   Assert.NotNull(form.picPreview.Image)
                   ' A move past the right and bottom edges stops there with the size kept.
                   Drag(c, r2.X + 50, r2.Y + 50, r2.X + 1050, r2.Y + 1050)
                   ' The right and bottom edges stop at 599, one short of the width and height, so
                   ' X is 599 minus the box width.
                   Assert.Equal(New Rectangle(599 - r2.Width, 799 - r2.Height, r2.Width, r2.Height), Box(c))
                   form.tmiUndo.PerformClick()
                   Assert.Equal(r2, Box(c))
                   ' Arrow keys stay with the canvas (not taken for focus moves) and nudge the box.
                   Dim keyDown = Message.Create(c.Handle, &H100, New IntPtr(Keys.Left), IntPtr.Zero)
                   Assert.Equal(PreProcessControlState.MessageNeeded, c.PreProcessControlMessage(keyDown))
                   Ui.Raise(c, "OnKeyUp", New KeyEventArgs(Keys.Left))
                   ' A single Left key-up at 100% moves the box one pixel.
                   Assert.Equal(r2.X - 1, Box(c).X)
                   ' Both centre-line buttons are on the strip and switch the line.
                   Assert.True(form.tsbVCenter.Bounds.Left > form.tsbHCenter.Bounds.Right AndAlso form.tsbVCenter.Bounds.Right <= form.ToolStrip2.Width)
                   Dim was = c.DrawVCenter
                   form.tsbVCenter.PerformClick()
                   Assert.Equal(Not was, c.DrawVCenter)
                   ' The second click restores the line to its starting state.
                   form.tsbVCenter.PerformClick()
                   form.tcbScale.SelectedItem = "50%"
                   ' At 50% the 600×800 picture is shown at 300×400.
                   Assert.Equal(New Size(300, 400), c.pbxMain.Size)
                   ' Undo after the change of scale puts back the box from before the resize, at the new scale.
                   form.tmiUndo.PerformClick()
                   ' r was measured at 100%, so an equal result shows that Box reports a rectangle
                   ' that does not depend on the display scale.
                   Assert.Equal(r, Box(c))
                   form.tcbScale.SelectedItem = "自動調整"
                   ' Auto fit uses the smaller of width/600 and height/800, so the whole picture
                   ' fits the canvas; Integer / Integer gives a Double here, and the comparison is
                   ' to three decimals.
                   Assert.Equal(Math.Min(c.Width / 600, c.Height / 800), CDbl(c.ImageScale), 3)
                   form.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub PassportTrimmingFollowsThe34To45RuleAndRightClickCancels()
        Ui.Run(Sub()
                   Dim form = Open(600, 800), c = Ui.Canvas(form)
                   form.tmiAutoPassport.PerformClick()
                   ' The last two taps are 340 apart vertically, which is the head-to-chin span
                   ' the next comment uses.
                   Tap(c, 300, 300) : Tap(c, 300, 100) : Tap(c, 300, 440)
                   ' Head to chin 340 is 34 of 45: the photo is 450 high with 40 above the head.
                   Dim half = CInt(450 / c.Settings.PhotoSize.Height * c.Settings.PhotoSize.Width / 2)
                   Dim expected = New Rectangle(300 - half, 60, half * 2, 450)
                   Assert.Equal(expected, Box(c))
                   form.tmiAutoPassport.PerformClick()
                   Tap(c, 200, 300)
                   ' Single fails the test unless exactly one message was shown; answering OK
                   ' abandons the second run, which had only one tap.
                   Assert.Contains("処理を中断してもよろしいですか？", Ui.Answer(Sub() Tap(c, 10, 10, MouseButtons.Right), DialogResult.OK).Single())
                   Assert.Equal(DragCondition.Created, c.DragCondition)
                   ' The abandoned run leaves the box from the finished first run.
                   Assert.Equal(expected, Box(c))
                   form.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub AutoTrimmingUsesTheRatiosTheDialogStores()
        Ui.Run(Sub()
                   Dim form = Open(600, 800), c = Ui.Canvas(form)
                   ' The stored ratios are saved here so that Finally can put them back.
                   Dim top = Setting.AutoTop, face = Setting.AutoFace
                   ' The settings dialog is modal, so PerformClick does not return until it
                   ' closes; a timer on the same message loop fills in the dialog and closes it
                   ' with OK.
                   Dim t As New Windows.Forms.Timer With {.Interval = 100}
                   AddHandler t.Tick, Sub()
                                          Dim d = Application.OpenForms.OfType(Of AutoTrimForm)().FirstOrDefault()
                                          ' Once DialogResult is set, the dialog closes and later
                                          ' ticks find no dialog and do nothing.
                                          If d IsNot Nothing Then d.nudTop.Value = 12 : d.nudFace.Value = 55 : d.DialogResult = DialogResult.OK
                                      End Sub
                   Try
                       t.Start()
                       form.tmiAutoSetting.PerformClick()
                       t.Dispose()
                       Assert.Equal({12, 55}, {Setting.AutoTop, Setting.AutoFace})
                       form.tmiAutoOriginal.PerformClick()
                       Tap(c, 300, 300) : Tap(c, 300, 100) : Tap(c, 300, 440)
                       ' Head to chin 340 is 55% of the photo height, the space above the head 12%.
                       Dim high = CInt(340 / 55 * 100), half = CInt(high / c.Settings.PhotoSize.Height * c.Settings.PhotoSize.Width / 2)
                       Assert.Equal(New Rectangle(300 - half, 100 - CInt(340 / 55 * 12), half * 2, high), Box(c))
                   Finally
                       Setting.AutoTop = top : Setting.AutoFace = face
                       form.Dispose()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub BoxOutsideThePictureIsRefusedAndUndoneToTheBoxBeforeTheClicks()
        Ui.Run(Sub()
                   Dim form = Open(600, 800), c = Ui.Canvas(form)
                   ' Turning right makes the picture 800×600 before any box is tried.
                   form.tmiRightRotate.PerformClick()
                   Dim before = Box(c)
                   For Each item In {form.tmiAutoPassport, form.tmiAutoOriginal}
                       item.PerformClick()
                       ' Taps centred on x = 50 ask for a box that would reach past the left edge
                       ' at x = 0.
                       Tap(c, 50, 300) : Tap(c, 50, 100)
                       Assert.Contains("画像の外側にはみ出しているため", Ui.Answer(Sub() Tap(c, 50, 440), DialogResult.OK).Single())
                       ' The refusal puts back the box from before the taps, not a partly placed
                       ' one.
                       Assert.Equal(before, Box(c))
                       Assert.Equal(DragCondition.Created, c.DragCondition)
                       ' The earlier rotation stays, and the refused box cannot be redone.
                       Assert.Equal(New Size(800, 600), c.Image.Size)
                       Assert.False(c.RedoEnabled)
                   Next
                   form.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub TiltTurnsThePictureByTheLineThenUndoesItWhenUnlicensed()
        Ui.Run(Sub()
                   Dim form = Open(600, 800), c = Ui.Canvas(form)
                   ' The upgrade button's two messages are answered Yes and then OK; Finally sets
                   ' FreeVersion back to True however the run ends.
                   Ui.Answer(Sub() form.btnUpgrade.PerformClick(), DialogResult.Yes, DialogResult.OK)
                   Try
                       ' Each tuple holds the menu item, the first and second tap points, and the
                       ' name the closing message quotes; the horizontal line is 200 across and 20
                       ' down, and the vertical one is 20 across and 300 down.
                       For Each tilt In {(form.tmiTilt, New Point(100, 200), New Point(300, 220), "傾き補正(水平)"), (form.tmiTilt2, New Point(300, 100), New Point(320, 400), "傾き補正(垂直)")}
                           Assert.Contains("をお試しいただけます", Ui.Answer(Sub() tilt.Item1.PerformClick(), DialogResult.OK).Single())
                           Tap(c, tilt.Item2.X, tilt.Item2.Y)
                           ' Under the trial notice the turned picture shows: W|cos|+H|sin| by W|sin|+H|cos|.
                           Dim shown As Size, t As New Windows.Forms.Timer With {.Interval = 50}
                           AddHandler t.Tick, Sub()
                                                  If Application.OpenForms.Cast(Of Form).Any(Function(f) f.Modal) Then shown = c.Image.Size
                                              End Sub
                           t.Start()
                           Assert.EndsWith("[" & tilt.Item4 & "]の適用前に戻ります。", Ui.Answer(Sub() Tap(c, tilt.Item3.X, tilt.Item3.Y), DialogResult.OK).Single())
                           t.Dispose()
                           ' dx and dy are Integer, but / still gives a Double. For the horizontal
                           ' line, a = atan(20 / 200) = atan 0.1, so cos ≈ 0.995 and sin ≈ 0.0995,
                           ' giving about 676.6 by 855.7.
                           Dim dx = tilt.Item3.X - tilt.Item2.X, dy = tilt.Item3.Y - tilt.Item2.Y, a = Math.Atan(Math.Min(dx, dy) / Math.Max(dx, dy))
                           Assert.InRange(shown.Width - 600 * Math.Cos(a) - 800 * Math.Sin(a), -1.0, 1.0)
                           Assert.InRange(shown.Height - 600 * Math.Sin(a) - 800 * Math.Cos(a), -1.0, 1.0)
                           ' After OK the picture is back at 600×800, and the undone tilt cannot
                           ' be redone.
                           Assert.Equal(New Size(600, 800), c.Image.Size)
                           Assert.False(c.RedoEnabled)
                       Next
                   Finally
                       Setting.FreeVersion = True
                       form.Dispose()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub RotateUndoRedoKeepTenSteps()
        Ui.Run(Sub()
                   Dim form = Open(600, 800), c = Ui.Canvas(form)
                   form.tmiRightRotate.PerformClick()
                   Assert.Equal(New Size(800, 600), c.Image.Size)
                   form.tmiUndo.PerformClick()
                   Assert.Equal(New Size(600, 800), c.Image.Size)
                   ' Redo reapplies the right turn, and the left turn then returns the picture to
                   ' 600×800.
                   form.tmiRedo.PerformClick()
                   form.tmiLeftRotate.PerformClick()
                   Assert.Equal(New Size(600, 800), c.Image.Size)
                   ' Ten more turns fill the history, so ten undos leave the first two turns.
                   For i = 1 To 10 : form.tmiRightRotate.PerformClick() : Next
                   For i = 1 To 10 : form.tmiUndo.PerformClick() : Next
                   ' The undo item is disabled after the tenth undo, so no older step was kept.
                   Assert.False(form.tmiUndo.Enabled)
                   Assert.Equal(New Size(600, 800), c.Image.Size)
                   form.Dispose()
               End Sub)
    End Sub
End Class
