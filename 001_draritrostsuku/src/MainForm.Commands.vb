' Connects MainForm's menus, toolbar buttons and canvas events to the MainCanvas that is control 0
' of the selected tab, and works out which paid functions are active from RegistInfo and the fixed
' codes. Most menu items forward to their toolbar twins through PerformClick, so each command has
' one handler doing the work. Loading restores the layout, window bounds and settings, builds the
' first "New Tab" canvas with its event handlers, then opens any files given on the command line.
' Closing prunes saved tabs, asks about unsaved ones and writes the window state back to
' My.Settings, while canvas events switch the editing and saving commands on or off as a group.
Imports draritro.cmnlib
Imports System.Xml

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "メンバ変数定義"


#End Region

#Region "メソッド定義"
    ''' <summary>
    ''' Returns True when the stored tilt code equals CodeTilt, or when DecordKey accepts the trial
    ''' tilt code and today lies from TrialTiltRegistDate through TrialTiltLimitDate, both ends
    ''' included; every other path falls off the end and returns the Boolean default, False.
    ''' </summary>
    Public Function TiltEnabled() As Boolean
        Dim kd As New KeyDecoder
        If RegistInfo.TiltCode = CodeTilt Then
            Return True
        ElseIf kd.DecordKey(RegistInfo.TrialTiltCode) Then
            ' Now.Date drops the time of day, so a trial whose limit date is today still counts
            ' for the whole of that day.
            If Now.Date >= RegistInfo.TrialTiltRegistDate Then
                If Now.Date <= RegistInfo.TrialTiltLimitDate Then
                    Return True
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Applies the same rules as TiltEnabled to the multi code, CodeMulti and the trial multi
    ''' dates.
    ''' </summary>
    Public Function MultiEnabled() As Boolean
        Dim kd As New KeyDecoder
        If RegistInfo.MultiCode = CodeMulti Then
            Return True
        ElseIf kd.DecordKey(RegistInfo.TrialMultiCode) Then
            If Now.Date >= RegistInfo.TrialMultiRegistDate Then
                If Now.Date <= RegistInfo.TrialMultiLimitDate Then
                    Return True
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Builds one "・" line per active function, in the order print, tilt, multi, each ended with
    ''' vbCrLf. A fully registered function shows its code in ASCII parentheses, a trial shows its
    ''' limits in full-width parentheses, and an inactive one adds nothing, so the result is an
    ''' empty string when none is active. The trial tests are the same as those in TiltEnabled and
    ''' MultiEnabled.
    ''' </summary>
    Public Function RegistedFunctions() As String
        Dim kd As New KeyDecoder
        Dim sb As Text.StringBuilder = New Text.StringBuilder
        sb.Length = 0
        If RegistInfo.PrintCode = CodePrint Then
            sb.Append("・")
            sb.Append(NamePrint)
            sb.Append(" (")
            sb.Append(CodePrint)
            sb.Append(")")
            sb.Append(vbCrLf)
        ElseIf kd.DecordKey(RegistInfo.TrialPrintCode) Then
            If Now.Date >= RegistInfo.TrialPrintRegistDate Then
                If Now.Date <= RegistInfo.TrialPrintLimitDate Then
                    sb.Append("・")
                    sb.Append(NamePrint)
                    sb.Append("（")
                    ' The date part is written only while the limit year is below 2500, and the
                    ' year, month and day are appended as plain integers without zero padding.
                    If RegistInfo.TrialPrintLimitDate.Year < 2500 Then
                        sb.Append("使用期限：")
                        sb.Append(RegistInfo.TrialPrintLimitDate.Year)
                        sb.Append("/")
                        sb.Append(RegistInfo.TrialPrintLimitDate.Month)
                        sb.Append("/")
                        sb.Append(RegistInfo.TrialPrintLimitDate.Day)
                        sb.Append("まで")
                    End If
                    ' The " / " separator appears only when both the date part and the count part
                    ' are written, so either part can also appear on its own.
                    If RegistInfo.TrialPrintLimitDate.Year < 2500 AndAlso RegistInfo.TrialPrintLimitCount <> 0 Then
                        sb.Append(" / ")
                    End If
                    ' A limit count of zero leaves out the count part; otherwise the remainder is
                    ' the limit minus TrialCount, e.g. a limit of 10 with 3 uses gives "残り回数：7回".
                    If RegistInfo.TrialPrintLimitCount <> 0 Then
                        sb.Append("残り回数：")
                        sb.Append((RegistInfo.TrialPrintLimitCount - RegistInfo.TrialCount).ToString)
                        sb.Append("回")
                    End If
                    sb.Append("）")
                    sb.Append(vbCrLf)
                End If
            End If
        End If

        If RegistInfo.TiltCode = CodeTilt Then
            sb.Append("・")
            sb.Append(NameTilt)
            sb.Append(" (")
            sb.Append(CodeTilt)
            sb.Append(")")
            sb.Append(vbCrLf)
        ElseIf kd.DecordKey(RegistInfo.TrialTiltCode) Then
            ' Trial tilt and multi lines always show the limit date, unlike the print line, which
            ' can omit it.
            If Now.Date >= RegistInfo.TrialTiltRegistDate Then
                If Now.Date <= RegistInfo.TrialTiltLimitDate Then
                    sb.Append("・")
                    sb.Append(NameTilt)
                    sb.Append("（使用期限：")
                    sb.Append(RegistInfo.TrialTiltLimitDate.Year)
                    sb.Append("/")
                    sb.Append(RegistInfo.TrialTiltLimitDate.Month)
                    sb.Append("/")
                    sb.Append(RegistInfo.TrialTiltLimitDate.Day)
                    sb.Append("まで）")
                    sb.Append(vbCrLf)
                End If
            End If
        End If

        If RegistInfo.MultiCode = CodeMulti Then
            sb.Append("・")
            sb.Append(NameMulti)
            sb.Append(" (")
            sb.Append(CodeMulti)
            sb.Append(")")
            sb.Append(vbCrLf)
        ElseIf kd.DecordKey(RegistInfo.TrialMultiCode) Then
            If Now.Date >= RegistInfo.TrialMultiRegistDate Then
                If Now.Date <= RegistInfo.TrialMultiLimitDate Then
                    sb.Append("・")
                    sb.Append(NameMulti)
                    sb.Append("（使用期限：")
                    sb.Append(RegistInfo.TrialMultiLimitDate.Year)
                    sb.Append("/")
                    sb.Append(RegistInfo.TrialMultiLimitDate.Month)
                    sb.Append("/")
                    sb.Append(RegistInfo.TrialMultiLimitDate.Day)
                    sb.Append("まで）")
                    sb.Append(vbCrLf)
                End If
            End If
        End If

        Return sb.ToString
    End Function
#End Region

    ''' <summary>
    ''' Switches the form to the free edition: appends the free suffix to the title, hides the
    ''' print, link, tilt and related menu, toolbar and separator entries, shows the upgrade button
    ''' and relabels tmiGradeup. SetGeneralVersion reverses each of these edits.
    ''' </summary>
    Private Sub SetFreeVersion()
        _appTitle += "  フリー版"
        Me.Text = AppTitle
        ' Replace inserts "Free " before every "(" in the version string; SetGeneralVersion takes
        ' it out again by replacing "Free (" with "(".
        _version.Version = _version.Version.Replace("(", "Free (")
        ToolStripSeparator4.Visible = False
        tmiPrint.Visible = False
        tmiLink.Visible = False
        ToolStripSeparator13.Visible = False
        ToolStripSeparator10.Visible = False
        tsbPrint.Visible = False
        tsbTilt2.Visible = False
        tsbTilt.Visible = False
        tmiTilt2.Visible = False
        tmiTilt.Visible = False
        ToolStripSeparator7.Visible = False
        btnPrint.Visible = False
        btnUpgrade.Visible = True
        tmiGradeup.Text = "通常版にアップグレード"
        ToolStripMenuItem4.Visible = False
    End Sub

    ''' <summary>
    ''' Shows again every item that SetFreeVersion hid and strips the free suffix from the title and
    ''' the version text.
    ''' </summary>
    Private Sub SetGeneralVersion()
        _appTitle = _appTitle.Replace("  フリー版", "")
        Me.Text = AppTitle
        _version.Version = _version.Version.Replace("Free (", "(")
        ToolStripSeparator4.Visible = True
        tmiPrint.Visible = True
        tmiLink.Visible = True
        ToolStripSeparator13.Visible = True
        ToolStripSeparator10.Visible = True
        tsbPrint.Visible = True
        tsbTilt2.Visible = True
        tsbTilt.Visible = True
        tmiTilt2.Visible = True
        tmiTilt.Visible = True
        ToolStripSeparator7.Visible = True
        btnPrint.Visible = True
        btnUpgrade.Visible = False
        tmiGradeup.Text = "機能の追加(ライセンスキー登録)"
        ToolStripMenuItem4.Visible = True
    End Sub

    ''' <summary>
    ''' A scale entry containing "%" sets a fixed zoom, e.g. "50%" becomes CInt("50") / 100 = 0.5
    ''' with auto sizing off. Any other entry turns auto sizing on and refits only when the canvas
    ''' already holds an image.
    ''' </summary>
    Private Sub tcbScale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcbScale.SelectedIndexChanged
        If Not IsNothing(CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas)) Then
            If tcbScale.SelectedItem.ToString.IndexOf("%") <> -1 Then
                CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).ImageScale = CInt(tcbScale.SelectedItem.Replace("%", "")) / 100
                CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).AutoSizing = False
            Else
                CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).AutoSizing = True
                If Not IsNothing(CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).Image) Then
                    CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).AdjustSize()
                End If
            End If
        End If
    End Sub

    Private Sub tsbOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOpen.Click
        OpenFileDialog()
    End Sub

    Private Sub tmiFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiFileOpen.Click
        OpenFileDialog()
    End Sub

    Private Sub tmiPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiPreview.Click
        ' Collapsing Panel2 hides the preview when the menu item is unchecked; the preview is
        ' redrawn in both cases.
        SplitContainer1.Panel2Collapsed = Not tmiPreview.Checked
        SetPreviewImage()
    End Sub

    Private Sub tsbRightRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRightRotate.Click
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).RotateRight()
    End Sub

    Private Sub tmiRightRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiRightRotate.Click
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).RotateRight()
    End Sub

    Private Sub tsbLeftRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLeftRotate.Click
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).RotateLeft()
    End Sub

    Private Sub tmiLeftRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiLeftRotate.Click
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).RotateLeft()
    End Sub

    ''' <summary>
    ''' Both save commands click btnFileSave, so saving runs only through that button's handler.
    ''' </summary>
    Private Sub tmiFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiFileSave.Click
        btnFileSave.PerformClick()
    End Sub

    Private Sub tsbOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOutput.Click
        btnFileSave.PerformClick()
    End Sub

    Private Sub tmiFileSaveOverwrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiFileSaveOverwrite.Click
        FileSaveOverwrite()
    End Sub

    Private Sub tmiSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiSetting.Click
        SettingFormOpen()
    End Sub

    ''' <summary>
    ''' Both center-line buttons share this handler and always pass both states, so the canvas and
    ''' My.Settings stay in step whichever button changed.
    ''' </summary>
    Private Sub tsbHCenterAndtsbVCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHCenter.Click, tsbVCenter.Click
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).SwitchCenterLines(tsbHCenter.Checked, tsbVCenter.Checked)
        My.Settings.CenterLineH = tsbHCenter.Checked
        My.Settings.CenterLineV = tsbVCenter.Checked
    End Sub

    ''' <summary>
    ''' The menu entries forward to the toolbar buttons, so the context-menu reset and the canvas
    ''' call in those handlers live in one place.
    ''' </summary>
    Private Sub tmiAutoPassport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiAutoPassport.Click
        tsbAutoPassport.PerformClick()
    End Sub

    Private Sub tmiAutoOriginal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiAutoOriginal.Click
        tsbAutoOriginal.PerformClick()
    End Sub

    Private Sub tsbAutoPassport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAutoPassport.Click
        ' The region context menu is removed before an automatic trim;
        ' MainCanvas_SelectedRegionCreated attaches ContextMenuStrip1 again once the canvas
        ' reports a new region.
        SplitContainer1.Panel1.ContextMenuStrip = Nothing
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).AutoPassport()
    End Sub

    Private Sub tsbAutoOriginal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAutoOriginal.Click
        SplitContainer1.Panel1.ContextMenuStrip = Nothing
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).AutoOriginal()
    End Sub

    ''' <summary>
    ''' Without tilt registration or a running trial the command still runs; the only difference is
    ''' the notice shown first.
    ''' </summary>
    Private Sub tsbTilt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbTilt.Click
        If Not TiltEnabled() Then
            MessageBox.Show("【傾き補正機能】をお試しいただけます。" & vbCrLf & "[傾き補正(水平)]を適用後、元の状態に戻ります。", "傾き補正機能（お試し）", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        SplitContainer1.Panel1.ContextMenuStrip = Nothing
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).TiltModify()
    End Sub

    Private Sub tsbTilt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbTilt2.Click
        If Not TiltEnabled() Then
            MessageBox.Show("【傾き補正機能】をお試しいただけます。" & vbCrLf & "[傾き補正(垂直)]を適用後、元の状態に戻ります。", "傾き補正機能（お試し）", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        SplitContainer1.Panel1.ContextMenuStrip = Nothing
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).TiltModifyV()
    End Sub

    Private Sub Undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Undo.Click
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).Undo()
    End Sub

    Private Sub Redo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Redo.Click
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).Redo()
    End Sub

    Private Sub tmiTilt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiTilt.Click
        tsbTilt.PerformClick()
    End Sub

    Private Sub tmiTilt2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiTilt2.Click
        tsbTilt2.PerformClick()
    End Sub

    Private Sub tmiUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiUndo.Click
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).Undo()
    End Sub

    Private Sub tmiRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiRedo.Click
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).Redo()
    End Sub

    Private Sub tmiExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The trim values are written to My.Settings only when the dialog closes with OK; any other
    ''' way of closing leaves them unchanged.
    ''' </summary>
    Private Sub tmiAutoSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiAutoSetting.Click
        Dim frm As AutoTrimForm = New AutoTrimForm
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.AutoTop = CInt(frm.nudTop.Value)
            My.Settings.AutoFace = CInt(frm.nudFace.Value)
        End If
    End Sub

    Private Sub tmiSetting2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiSetting2.Click
        Dim frm As Setting2Form = New Setting2Form
        frm.ShowDialog()
    End Sub

    Private Sub tmiVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiVersion.Click
        Dim frm As VersionForm = New VersionForm
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' In the free edition this defers to the upgrade button. Otherwise the registration dialog
    ''' receives the current RegistInfo, and whatever it returns afterwards replaces RegistInfo and
    ''' is saved, whichever way the dialog was closed.
    ''' </summary>
    Private Sub tmiGradeup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiGradeup.Click
        If My.Settings.FreeVersion Then
            btnUpgrade.PerformClick()
        Else
            Dim frm As GradeupForm = New GradeupForm(RegistInfo)
            frm.ShowDialog()
            RegistInfo = frm.GetRegistInfo
            Call SaveRegist(RegistInfo)
        End If
    End Sub

    ''' <summary>
    ''' Opens the URL stored in My.Settings through the shell with Process.Start.
    ''' </summary>
    Private Sub ダブルプリントToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ダブルプリントToolStripMenuItem.Click
        Process.Start(My.Settings.MultiURL)
    End Sub

    Private Sub 傾き補正ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 傾き補正ToolStripMenuItem.Click
        Process.Start(My.Settings.TiltURL)
    End Sub

    Private Sub 印刷機能ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 印刷機能ToolStripMenuItem.Click
        Process.Start(My.Settings.PrintURL)
    End Sub

    Private Sub tmiCheckVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiCheckVersion.Click
        VersionCheck(False)
    End Sub

    Private Sub tmiLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiLink.Click
        Process.Start(My.Settings.VectorURL)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Process.Start(My.Settings.SupportURL)
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Process.Start(My.Settings.ManualURL)
    End Sub

    Private Sub tmiEzSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmiEzSetting.Click
        ' The easy-setting form receives the input file name of the current canvas.
        Me.EzSettingFormOpen(CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).InputFileName)
    End Sub

    Private Sub オプション設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles オプション設定ToolStripMenuItem.Click
        Me.OptionSettingFormOpen()
        ' The option form may change My.Settings.MovingLimit, so the value is copied to the
        ' current canvas after the form closes.
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).MovingLimit = My.Settings.MovingLimit
    End Sub

    ''' <summary>
    ''' Startup runs in a fixed order: the strips are placed, the free-edition UI is applied, the
    ''' version check runs and the registration is loaded, then the window bounds and center-line
    ''' states are restored from My.Settings before the first canvas is built.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MenuStrip1.Location = New Point(0, 0)
        ToolStrip1.Location = New Point(0, MenuStrip1.Height)
        ToolStrip2.Location = New Point(ToolStrip1.Width, ToolStrip1.Top)
        ' Mono sizes this strip before its buttons take their final size, which cuts off the last button
        ' (横); the strip is given the width its laid-out buttons need.
        ToolStrip2.AutoSize = False : ToolStrip2.PerformLayout() : ToolStrip2.Width = ToolStrip2.PreferredSize.Width
        ' Each strip is placed to the right of the one before it on the row below the menu, so
        ' ToolStrip3's position depends on the width given to ToolStrip2 just above.
        ToolStrip3.Location = New Point(ToolStrip2.Left + ToolStrip2.Width, ToolStrip1.Top)
        If My.Settings.FreeVersion Then
            SetFreeVersion()
        End If
        If My.Settings.VersionCheck Then
            VersionCheck(True)
        End If
        RegistInfo = LoadRegist()
        Me.Top = My.Settings.WindowTop
        Me.Left = My.Settings.WindowLeft
        Me.Width = My.Settings.WindowWidth
        Me.Height = My.Settings.WindowHeight
        Me.WindowState = My.Settings.WindowState
        tsbHCenter.Checked = My.Settings.CenterLineH
        tsbVCenter.Checked = My.Settings.CenterLineV
        ' Any exception from setting the minimum size is ignored, so loading continues with the
        ' splitter as it was.
        Try
            SplitContainer1.Panel2MinSize = 100
        Catch ex As Exception
        End Try
        ' The first tab is built only when none exists; its text "New Tab" marks it as empty, and
        ' FileOpen with several names checks that text to reuse the tab instead of adding one.
        If Me.TabControl.TabCount() = 0 Then
            Dim tb As TabPage = New TabPage
            tb.Name = "Tab" & Me.TabControl.TabCount().ToString
            tb.Text = "New Tab"
            Dim tm As MainCanvas = New MainCanvas
            tm.Settings = CommonMethods.LoadDefault()
            tm.PreviewPictureBox = Me.picPreview
            tm.MovingLimit = My.Settings.MovingLimit
            tm.Dock = DockStyle.Fill
            tm.ImageScale = 0.33D
            tm.SwitchCenterLines(My.Settings.CenterLineH, My.Settings.CenterLineV)
            ' The canvas's drag, image, undo/redo, region and status events are routed to the
            ' form's handlers; a canvas added without these handlers would leave the menus
            ' unchanged.
            AddHandler tm.DragEnter, AddressOf Main_DragEnter
            AddHandler tm.DragDrop, AddressOf Main_DragDrop
            AddHandler tm.ImageSetted, AddressOf MainCanvas_ImageSetted
            AddHandler tm.UndoEnableChanged, AddressOf MainCanvas_UndoEnableChanged
            AddHandler tm.RedoEnableChanged, AddressOf MainCanvas_RedoEnableChanged
            AddHandler tm.SelectedRegionCreated, AddressOf MainCanvas_SelectedRegionCreated
            AddHandler tm.StatusMessage, AddressOf MainCanvas_StatusMessage
            tb.Controls.Add(tm)
            Me.TabControl.TabPages.Add(tb)
            Me.TabControl.SelectedTab = tb
            Me.UpdateInfo()
            Try
                ' The splitter goes below Panel1 at the preview height that fits the photo ratio;
                ' e.g. Panel1 40 high, a preview 300 wide and a PhotoRatio of 0.75 give 40 + 400 =
                ' 440. A failed computation or assignment is ignored.
                Me.SplitContainer2.SplitterDistance = Me.Panel1.Height + CInt(Me.picPreview.Width / tm.Settings.PhotoRatio)
            Catch ex As Exception
            End Try
        End If
        ' The saved scale is selected only if it is still in the list, and selecting it raises
        ' tcbScale_SelectedIndexChanged for the new canvas.
        If Me.tcbScale.Items.IndexOf(My.Settings.Scale) <> -1 Then
            Me.tcbScale.SelectedIndex = Me.tcbScale.Items.IndexOf(My.Settings.Scale)
        End If
        StatusMessage("ファイルを開いてください。（エクスプローラーからドラッグ＆ドロップでも開くことができます）", False)
        ' Element 0 of GetCommandLineArgs is the program itself, so a length of 2 means one file
        ' and a greater length means several, which open in separate tabs after confirmation. With
        ' no files, the easy-setting form may open instead.
        Dim sa() As String = Environment.GetCommandLineArgs
        If sa.Length = 2 Then
            FileOpen(sa(1))
        ElseIf sa.Length > 2 Then
            If MsgBox("複数のファイルが選択されています。" & vbCrLf & "すべてのファイルを開きますが、よろしいですか？", _
                            MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, AppTitle) = MsgBoxResult.Ok Then
                FileOpen(sa)
            End If
        Else
            If My.Settings.EzSetting Then
                EzSettingFormOpen("")
            End If
        End If
        ' A photo opened above drew its preview before the window was shown, where it did not stay.
        SetPreviewImage()
        ' These handlers are attached only after the layout and first preview are settled, so size
        ' changes made during loading do not reach them.
        AddHandler Me.picPreview.SizeChanged, AddressOf picPreview_SizeChanged
        AddHandler Me.SplitContainer1.SplitterMoved, AddressOf SplitContainer1_SplitterMoved
        AddHandler Me.SizeChanged, AddressOf MainForm_SizeChanged
        AddHandler Me.TabControl.SizeChanged, AddressOf TabControl_SizeChanged
    End Sub

    ''' <summary>
    ''' Any exception inside is swallowed, which leaves e.Cancel as it was and skips any remaining
    ''' settings writes.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim isCancel As Boolean
            ' Saved tabs are collected in a separate list so that pages are not removed from
            ' TabPages while the loop is walking through it.
            Dim list As ArrayList = New ArrayList
            For Each tp As TabPage In TabControl.TabPages
                If Not CType(tp.Controls.Item(0), MainCanvas).SavedFlg Then
                    isCancel = True
                Else
                    list.Add(tp)
                End If
            Next
            ' With unsaved work present, every saved tab is removed first so that only unsaved
            ' tabs remain while the question is asked; DefaultButton2 makes No the default. These
            ' removals happen before the answer and remain in effect if closing is cancelled.
            If isCancel Then
                For Each obj As Object In list
                    TabControl.SelectedTab = CType(obj, TabPage)
                    TabPageRemove()
                Next
                If MsgBox( _
                    "まだ保存されていないものがあります。終了してもよろしいですか？", _
                    MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, _
                    AppTitle) = MsgBoxResult.No Then
                    e.Cancel = True
                End If
            End If

            ' The window state is recorded before switching to Normal, so the stored top, left,
            ' width and height are the restored bounds rather than the maximized ones.
            If Not e.Cancel Then
                My.Settings.WindowState = WindowState
                WindowState = FormWindowState.Normal
                My.Settings.WindowTop = Me.Top
                My.Settings.WindowLeft = Me.Left
                My.Settings.WindowWidth = Me.Width
                My.Settings.WindowHeight = Me.Height
                My.Settings.Scale = tcbScale.SelectedItem.ToString
                Dim appData As String = System.Environment.GetFolderPath( _
                    Environment.SpecialFolder.CommonApplicationData)
                ' The version file under CommonApplicationData\stsuku is deleted on every close
                ' that goes ahead.
                If System.IO.File.Exists(appData & "\stsuku\version_stsuku.xml") Then
                    System.IO.File.Delete(appData & "\stsuku\version_stsuku.xml")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#Region " MainCanvas Events "

#Region " Main Menus "
    ''' <summary>
    ''' Runs when the canvas receives an image: it enables the rotation, automatic trim, color,
    ''' tilt, print and save commands together and refreshes the preview. MainCanvas_ImageUnSetted
    ''' disables the same set; tmiFileSaveOverwrite is in neither list and is enabled only by
    ''' MainCanvas_SelectedRegionCreated.
    ''' </summary>
    Private Sub MainCanvas_ImageSetted()
        tsbRightRotate.Enabled = True
        tmiRightRotate.Enabled = True
        tsbLeftRotate.Enabled = True
        tmiLeftRotate.Enabled = True
        tmiAutoPassport.Enabled = True
        tsbAutoPassport.Enabled = True
        tmiAutoOriginal.Enabled = True
        tsbAutoOriginal.Enabled = True
        明度コントラストToolStripMenuItem.Enabled = True
        色調補正ToolStripMenuItem.Enabled = True
        モノクロ化ToolStripMenuItem.Enabled = True
        セピア化ToolStripMenuItem.Enabled = True
        ネガポジ変換ToolStripMenuItem.Enabled = True
        tsbTilt.Enabled = True
        tmiTilt.Enabled = True
        tsbTilt2.Enabled = True
        tmiTilt2.Enabled = True
        tmiPrint.Enabled = True
        tsbPrint.Enabled = True
        tsbOutput.Enabled = True
        tmiFileSave.Enabled = True
        tmiBoxSave.Enabled = True
        btnAutoPassport.Enabled = True
        btnAutoOriginal.Enabled = True
        btnFileSave.Enabled = True
        btnPrint.Enabled = True
        btnBoxSave.Enabled = True
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).RefreshPreview()
    End Sub
    ''' <summary>
    ''' Mirrors MainCanvas_ImageSetted with every flag set to False and no preview refresh; when a
    ''' command is added, both lists have to be kept matched.
    ''' </summary>
    Private Sub MainCanvas_ImageUnSetted()
        tsbRightRotate.Enabled = False
        tmiRightRotate.Enabled = False
        tsbLeftRotate.Enabled = False
        tmiLeftRotate.Enabled = False
        tmiAutoPassport.Enabled = False
        tsbAutoPassport.Enabled = False
        tmiAutoOriginal.Enabled = False
        tsbAutoOriginal.Enabled = False
        明度コントラストToolStripMenuItem.Enabled = False
        色調補正ToolStripMenuItem.Enabled = False
        モノクロ化ToolStripMenuItem.Enabled = False
        セピア化ToolStripMenuItem.Enabled = False
        ネガポジ変換ToolStripMenuItem.Enabled = False
        tsbTilt.Enabled = False
        tmiTilt.Enabled = False
        tsbTilt2.Enabled = False
        tmiTilt2.Enabled = False
        tmiPrint.Enabled = False
        tsbPrint.Enabled = False
        tsbOutput.Enabled = False
        tmiFileSave.Enabled = False
        tmiBoxSave.Enabled = False
        btnAutoPassport.Enabled = False
        btnAutoOriginal.Enabled = False
        btnFileSave.Enabled = False
        btnPrint.Enabled = False
        btnBoxSave.Enabled = False
    End Sub
    Private Sub MainCanvas_SelectedRegionCreated()
        tsbOutput.Enabled = True
        tmiFileSave.Enabled = True
        tmiFileSaveOverwrite.Enabled = True
        CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).RefreshPreview()
        ' A new region brings back the context menu that the automatic trim and tilt handlers
        ' clear.
        SplitContainer1.Panel1.ContextMenuStrip = ContextMenuStrip1
    End Sub
    ''' <summary>
    ''' The flags are read from the selected tab's canvas rather than from the sender, so they
    ''' follow whichever canvas is on screen.
    ''' </summary>
    Private Sub MainCanvas_UndoEnableChanged()
        Undo.Enabled = CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).UndoEnabled
        tmiUndo.Enabled = CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).UndoEnabled
    End Sub
    Private Sub MainCanvas_RedoEnableChanged()
        Redo.Enabled = CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).RedoEnabled
        tmiRedo.Enabled = CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).RedoEnabled
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Nothing happens on Cancel or an empty name. A single chosen file loads into the current tab,
    ''' and several go to the array overload, which spreads them over tabs.
    ''' </summary>
    Private Sub OpenFileDialog()
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel AndAlso OpenFileDialog1.FileName <> "" Then
            If OpenFileDialog1.FileNames.Length = 1 Then
                FileOpen(OpenFileDialog1.FileName)
            Else
                FileOpen(OpenFileDialog1.FileNames)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads into the current tab whether or not it already holds an image, renames the tab from
    ''' PhotoBoxData.Name and reports a failure in the status line instead of throwing; the cursor
    ''' is reset on both paths.
    ''' </summary>
    Private Sub FileOpen(ByVal filename As String)
        Me.Cursor = Cursors.AppStarting
        Try
            CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).SetImage(filename, Nothing)
            TabControl.SelectedTab.Text = CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).PhotoBoxData.Name
            StatusMessage("ファイルを読み込みました：" & filename, False)
        Catch ex As Exception
            StatusMessage("ファイルのオープンに失敗しました：" & filename, True)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each file is loaded on its own, so one failure is reported and the loop goes on with the
    ''' next name.
    ''' </summary>
    Public Sub FileOpen(ByVal filenames As String())
        Me.Cursor = Cursors.AppStarting
        For Each filename As String In filenames
            Try
                ' A tab still titled "New Tab" is reused; any other tab gets TabPageAdd first, and
                ' the lines that follow act on TabControl.SelectedTab. For three files opened into
                ' a fresh window, the first fills the initial tab and the next two each add a tab.
                ' If a load fails, the title stays "New Tab", so the next file reuses that tab.
                If TabControl.SelectedTab.Text <> "New Tab" Then
                    TabPageAdd()
                End If
                CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).SetImage(filename, Nothing)
                TabControl.SelectedTab.Text = CType(TabControl.SelectedTab.Controls.Item(0), MainCanvas).PhotoBoxData.Name
            Catch ex As Exception
                StatusMessage("ファイルのオープンに失敗しました：" & filename, True)
            End Try
        Next
        Me.Cursor = Cursors.Default
    End Sub
End Class
