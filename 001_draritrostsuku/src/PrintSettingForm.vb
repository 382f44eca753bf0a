' Lets the user set up how ID photos are laid out on the page and then prints them. The page can
' also carry a second "double print" size. On load the form picks the saved printer and paper,
' fills its controls from Settings and My.Settings, and computes how many photos fit. Control
' changes recompute those counts and show pnlUpdate. btnUpdate copies the values back and redraws
' PrintPreviewControl1, and btnOK copies them again and prints through MainForm.PrintDocument1.
' The flgLoad field stays False until Load finishes, so changes made while loading do not
' recompute counts.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Public Class PrintSettingForm

	''' <summary>
	''' Layout object shared by reference with the caller; this form reads and writes its photo size
	''' sets, counts and spacing.
	''' </summary>
	Private _Settings As Settings
	''' <summary>
	''' Document whose DefaultPageSettings drive every fit calculation and the preview; PrintDialog1
	''' edits it in place.
	''' </summary>
	Private _PrintDocument As PrintDocument
	Private _OffSet As Integer

	''' <summary>
	''' In VB names ignore case, so the parameter _settings hides the field _Settings here, and
	''' Me.Settings receives the argument.
	''' </summary>
	Sub New(ByRef _settings As Settings, ByRef _document As PrintDocument)

		' この呼び出しはデザイナーで必要です。
		InitializeComponent()

		' InitializeComponent() 呼び出しの後で初期化を追加します。
		Me.Settings = _settings
		Me.PrintDocument = _document
		Me.OffSet = _OffSet
	End Sub

	Public Property Settings As Settings
		Get
			Return _Settings
		End Get
		Set(value As Settings)
			_Settings = value
		End Set
	End Property

	Public Property PrintDocument As PrintDocument
		Get
			Return _PrintDocument
		End Get
		Set(value As PrintDocument)
			_PrintDocument = value
		End Set
	End Property

	Public Property OffSet As Integer
		Get
			Return _OffSet
		End Get
		Set(value As Integer)
			_OffSet = value
		End Set
	End Property

	''' <summary>
	''' 設定画面読込後の「未設定」判定
	''' </summary>
	Dim flgLoad As Boolean = False

	Private Sub SetFreeVersion()
		TabPage2.Visible = False
		gpbAmount2.Visible = False
		lblPrintSAMPLE.Visible = False
	End Sub

	''' <summary>
	''' Printer and paper lookups sit in their own Try blocks. A failure there leaves the document's
	''' current printer and paper, and loading goes on.
	''' </summary>
	Private Sub PrintSettingForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

		If My.Settings.FreeVersion Then
			SetFreeVersion()
		End If

		Me.Text = "印刷 - " & MainForm.AppTitle

		Try
			PrintDialog1.Document = Me.PrintDocument
			Try
				' A saved printer name that is no longer installed matches nothing, so the
				' document keeps its current printer.
				For Each _PrinterName As String In PrinterSettings.InstalledPrinters
					If _PrinterName = My.Settings.PrinterName Then
						PrintDocument.PrinterSettings.PrinterName = _PrinterName
						Exit For
					End If
				Next
				Try
					For Each _PaperSize As PaperSize In PrintDocument.PrinterSettings.PaperSizes
						If _PaperSize.PaperName = My.Settings.PaperName Then
							PrintDocument.DefaultPageSettings.PaperSize = _PaperSize
							Exit For
						End If
					Next
				Catch ex As Exception
				End Try
				PrintDialog1.Document = PrintDocument
			Catch ex As Exception
			End Try

			' The two-argument If takes PhotoSizeSet2 unless it is Nothing, and PhotoSizeSet
			' otherwise.
			Me.SizeSelector1.LoadSizeSet(If(Me.Settings.PhotoSizeSet2, Me.Settings.PhotoSizeSet).Name)
			' Setting these values fires their ValueChanged handlers. Their count recalculation is
			' skipped because flgLoad is still False, but they show pnlUpdate, which is hidden
			' again at the end of Load.
			Me.nudExtraSpace.Value = Me.Settings.ExtraSpace
			Me.chkDrawFileName.Checked = My.Settings.DrawFileName
			Me.nudDrawStringSize.Value = My.Settings.DrawStringSize
			Me.nudDrawStringMargin.Value = My.Settings.DrawStringMargin
			Me.nudPeriodSpaceX.Value = My.Settings.PrintPeriodSpaceX
			Me.nudPeriodSpaceY.Value = My.Settings.PrintPeriodSpaceY
			Me.cbxDrawLines.Checked = My.Settings.DrawLines

			Me.nudMarginLeft.Value = My.Settings.PrintMarginLeft
			Me.nudMarginTop.Value = My.Settings.PrintMarginTop

			nudOffset.Value = 1

			' Here tbxPics_Change does nothing because flgLoad is False, so the next line forces
			' the count calculation with ignoreFlg.
			PrinterSettingsChanged()

			tbxPics_Change(True)
			' Preselects the largest count that fits.
			Me.cbxPics.SelectedItem = CInt(Me.tbxPics.Text)
			tbxPics2_Change(True)

			If Not MainForm.MultiEnabled() Then
				TabPage2.Text = "ダブルプリント ※"
				gpbAmount2.Text = "ダブルプリントの枚数 ※"
				lblDblPrint.Visible = True
			End If

			If Not MainForm.PrintEnabled Then
				lblPrintSAMPLE.Visible = True
			Else
				lblPrintSAMPLE.Visible = False
			End If

			' Settings is written directly, so the first preview already uses these counts.
			Me.Settings.PrintPics = CInt(Me.cbxPics.SelectedItem)
			Me.Settings.PrintPics2 = CInt(Me.cbxPics2.SelectedItem)

			PrintPreviewControl1.Document = PrintDocument

			pnlUpdate.Visible = False
			flgLoad = True
		Catch ex As Exception
			MainForm.StatusMessage(ex.Message, True)
		End Try

	End Sub

	Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
		' Zero means not even one photo fits or none was chosen, so printing is refused.
		If CInt(cbxPics.SelectedItem) = 0 Then
            MsgBox("証明写真の枚数が1枚以上になるように設定してください。", MsgBoxStyle.Exclamation, MainForm.AppTitle)
            Exit Sub
		End If
		' A double print count needs a selected size. With a count of 0 and no size, the form
		' prints, and PhotoSizeSet2 is stored as Nothing, unlike btnUpdate, which falls back to
		' PhotoSizeSet.
		If IsNothing(SizeSelector1.SelectedSizeSet) AndAlso cbxPics2.SelectedItem <> 0 Then
            MsgBox("ダブルプリント用の写真サイズを選択してください。", MsgBoxStyle.Exclamation, MainForm.AppTitle)
            Exit Sub
		End If
		If MainForm.TrialCountUpCheck = False Then
			Exit Sub
        End If

        ' These are the same values btnUpdate writes, written again so that edits left pending on
        ' pnlUpdate still reach the printout.
        Me.Settings.PhotoSizeSet2 = Me.SizeSelector1.SelectedSizeSet
        Me.Settings.ExtraSpace = Me.nudExtraSpace.Value
        Me.Settings.PrintPics = CInt(Me.cbxPics.SelectedItem)
        Me.Settings.PrintPics2 = CInt(Me.cbxPics2.SelectedItem)
        Me.Settings.PeriodSpaceX = CInt(Me.nudPeriodSpaceX.Value)
        Me.Settings.PeriodSpaceY = CInt(Me.nudPeriodSpaceY.Value)
        My.Settings.DrawFileName = Me.chkDrawFileName.Checked
        My.Settings.DrawStringSize = Me.nudDrawStringSize.Value
        My.Settings.DrawStringMargin = Me.nudDrawStringMargin.Value
        My.Settings.PrintPeriodSpaceX = CInt(Me.nudPeriodSpaceX.Value)
        My.Settings.PrintPeriodSpaceY = CInt(Me.nudPeriodSpaceY.Value)
        My.Settings.PrintMarginLeft = CInt(Me.nudMarginLeft.Value)
        My.Settings.PrintMarginTop = CInt(Me.nudMarginTop.Value)
        My.Settings.DrawLines = Me.cbxDrawLines.Checked
        MainForm.PrintOffSet = CInt(Me.nudOffset.Value)

        Try
            ' Mono's preview control leaves its preview controller on the document: Mono's default one prints.
            MainForm.PrintDocument1.PrintController = New StandardPrintController()
            MainForm.PrintDocument1.Print()
            MainForm.TrialCountUp()
            MainForm.SetSavedFlg()
        Catch ex As Exception
            MainForm.StatusMessage(ex.Message, True)
        Finally
            ' Finally closes the form after a printing error as well, once the message has gone to
            ' MainForm's status.
            Me.Close()
        End Try

	End Sub

	''' <summary>
	''' Recomputes how many double-print photos fit next to the count chosen in cbxPics. It needs
	''' both Settings and a selected size set. It runs only after Load, unless ignoreFlg forces it.
	''' </summary>
	Private Sub tbxPics2_Change(Optional ignoreFlg As Boolean = False)
		If Me.Settings Is Nothing _
			OrElse IsNothing(SizeSelector1.SelectedSizeSet) _
			Then Exit Sub

		If flgLoad OrElse ignoreFlg Then
			Me.Cursor = Cursors.AppStarting
			Dim _settings As PageSettings = PrintDocument.DefaultPageSettings
			Dim _area As RectangleF = CommonMethods.GetPrintableArea(_settings)
			' Page values are in hundredths of an inch, so /10*2.54 gives millimetres: 100 becomes
			' 25.4.
			Dim _r As New RectangleF(0, 0, _area.Width / 10 * 2.54F, _area.Height / 10 * 2.54F)
			' The margins are in millimetres, measured from the paper edge. Taking away the hard
			' margin makes them relative to the printable area: a 10 mm margin with a hard margin
			' of 25 gives 10 - 6.35 = 3.65.
			Dim _p As New PointF(Me.nudMarginLeft.Value - _settings.HardMarginX / 10 * 2.54F, Me.nudMarginTop.Value - _settings.HardMarginY / 10 * 2.54F)
			' Writing the text fires tbxPics2_TextChanged, which rebuilds cbxPics2.
			Me.tbxPics2.Text = CommonMethods.CalcPics2(_r.Size, Me.Settings.PhotoSize, CInt(Me.cbxPics.SelectedItem),
												 SizeSelector1.SelectedSizeSet.Size, _p, Me.nudExtraSpace.Value,
													   Me.nudPeriodSpaceX.Value, Me.nudPeriodSpaceY.Value, _settings.Landscape)
			Me.Cursor = Cursors.Default
		End If
	End Sub

	''' <summary>
	''' Same geometry as tbxPics2_Change, but it counts only the main photo size, and it does not
	''' need a size set selected.
	''' </summary>
	Private Sub tbxPics_Change(Optional ignoreFlg As Boolean = False)
		If Me.Settings Is Nothing Then Exit Sub
		If flgLoad OrElse ignoreFlg Then
			Me.Cursor = Cursors.AppStarting
			Dim _settings As PageSettings = PrintDocument.DefaultPageSettings
			Dim _area As RectangleF = CommonMethods.GetPrintableArea(_settings)
			Dim _r As New RectangleF(0, 0, _area.Width / 10 * 2.54F, _area.Height / 10 * 2.54F)
			Dim _p As New PointF(Me.nudMarginLeft.Value - _settings.HardMarginX / 10 * 2.54F, Me.nudMarginTop.Value - _settings.HardMarginY / 10 * 2.54F)
			Me.tbxPics.Text = CommonMethods.CalcPics(_r.Size, Me.Settings.PhotoSize, _p, Me.nudExtraSpace.Value,
													 Me.nudPeriodSpaceX.Value, Me.nudPeriodSpaceY.Value, _settings.Landscape)
			' An empty result becomes "0", so CInt in tbxPics_TextChanged and
			' btnPrinterSettings_Click gets a number.
			If tbxPics.Text = "" Then
				tbxPics.Text = "0"
			End If
			Me.Cursor = Cursors.Default
		End If
	End Sub

	Private Sub SizeSelector1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles SizeSelector1.ItemSelectionChanged
		If Not IsNothing(SizeSelector1.SelectedSizeSet) Then
			gpbAmount2.Enabled = True

			' Counts are recomputed before the new size set is stored in Settings. CalcPics2 takes
			' the size directly from the selector.
			tbxPics2_Change()
			Me.Settings.PhotoSizeSet2 = SizeSelector1.SelectedSizeSet
			SettingChanged()
		Else
			gpbAmount2.Enabled = False
		End If
	End Sub

	Private Sub rbnNone_CheckedChanged(sender As Object, e As EventArgs) Handles rbnNone.CheckedChanged

	End Sub

	''' <summary>
	''' rbnNone and rbnRoll work as a pair, so this handler sees both directions of the switch.
	''' rbnNone's own handler is empty.
	''' </summary>
	Private Sub rbnRoll_CheckedChanged(sender As Object, e As EventArgs) Handles rbnRoll.CheckedChanged
		If flgLoad Then
			PrintDocument.DefaultPageSettings.Landscape = rbnRoll.Checked
			tbxPics_Change()
			tbxPics2_Change()
			SettingChanged()
		End If
	End Sub

	Private Sub nudExtraSpace_ValueChanged(sender As Object, e As EventArgs) Handles nudExtraSpace.ValueChanged
		tbxPics_Change()
		' The line option is offered only when there is no extra space between photos.
		If nudExtraSpace.Value = 0 Then
			cbxDrawLines.Visible = True
		Else
			cbxDrawLines.Visible = False
		End If
		SettingChanged()
	End Sub

	Private Sub cbxDrawLines_CheckedChanged(sender As Object, e As EventArgs) Handles cbxDrawLines.CheckedChanged
		SettingChanged()
	End Sub

	''' <summary>
	''' Lists every count from the maximum down to 0, since double prints may be left out. The
	''' previous choice is kept, clamped to the new maximum, so a choice of 5 with a new maximum of
	''' 3 becomes 3.
	''' </summary>
	Private Sub tbxPics2_TextChanged(sender As Object, e As EventArgs) Handles tbxPics2.TextChanged
		Dim _selected As Integer = CInt(cbxPics2.SelectedItem)
		cbxPics2.BeginUpdate()
		cbxPics2.Items.Clear()
		For i As Integer = CInt(tbxPics2.Text) To 0 Step -1
			cbxPics2.Items.Add(i)
		Next
		If _selected > CInt(tbxPics2.Text) Then
			cbxPics2.SelectedItem = CInt(tbxPics2.Text)
		Else
			cbxPics2.SelectedItem = _selected
		End If
		cbxPics2.EndUpdate()
	End Sub

	''' <summary>
	''' Same rebuild as cbxPics2, but the list runs from the maximum down to 1. The single item 0 is
	''' used only when nothing fits, which btnOK then rejects.
	''' </summary>
	Private Sub tbxPics_TextChanged(sender As Object, e As EventArgs) Handles tbxPics.TextChanged
		Dim _selected As Integer
		If cbxPics.SelectedIndex <> -1 Then
			_selected = CInt(cbxPics.SelectedItem)
		Else
			_selected = 0
		End If
		If tbxPics.Text = "" Then tbxPics.Text = "0"
		cbxPics.BeginUpdate()
		cbxPics.Items.Clear()
		If CInt(tbxPics.Text) > 0 Then
			For i As Integer = CInt(tbxPics.Text) To 1 Step -1
				cbxPics.Items.Add(i)
			Next
			If _selected > CInt(tbxPics.Text) Then
				cbxPics.SelectedItem = CInt(tbxPics.Text)
			Else
				cbxPics.SelectedItem = _selected
			End If
		Else
			cbxPics.Items.Add(0)
			cbxPics.SelectedItem = 0
		End If
		cbxPics.EndUpdate()
	End Sub

	Private Sub cbxPics_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxPics.SelectedIndexChanged
		tbxPics2_Change()
		SettingChanged()
	End Sub

	Private Sub cbxPics2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxPics2.SelectedIndexChanged
		SettingChanged()
	End Sub

	''' <summary>
	''' The dialog result is not checked. The document's settings are re-read either way, and the
	''' largest count is selected again.
	''' </summary>
	Private Sub btnPrinterSettings_Click(sender As Object, e As EventArgs) Handles btnPrinterSettings.Click
		PrintDialog1.ShowDialog()
		PrinterSettingsChanged()
		cbxPics.SelectedItem = CInt(tbxPics.Text)
	End Sub

	''' <summary>
	''' プリンター情報の更新
	''' </summary>
	Private Sub PrinterSettingsChanged()
		' Hard margins are rounded up to whole millimetres. A hard margin of 25 (6.35 mm) gives 7,
		' so the margin boxes can't go below the printable area.
		Dim _pageSettings As PageSettings = PrintDocument.DefaultPageSettings
		Dim _marginLeft As Integer = Math.Ceiling(_pageSettings.HardMarginX / 10 * 2.54F)
		Dim _marginTop As Integer = Math.Ceiling(_pageSettings.HardMarginY / 10 * 2.54F)

		txtPrintName.Text = PrintDocument.PrinterSettings.PrinterName
		txtPaperSize.Text = PrintDocument.DefaultPageSettings.PaperSize.PaperName
		rbnNone.Checked = Not PrintDocument.DefaultPageSettings.Landscape
		rbnRoll.Checked = PrintDocument.DefaultPageSettings.Landscape

		' The value is raised before Minimum, so the box never holds a value under its new
		' minimum.
		If nudMarginLeft.Value < _marginLeft Then
			nudMarginLeft.Value = _marginLeft
		End If
		nudMarginLeft.Minimum = _marginLeft
		If nudMarginTop.Value < _marginTop Then
			nudMarginTop.Value = _marginTop
		End If
		nudMarginTop.Minimum = _marginTop

		tbxPics_Change()
		' Applies the current values right away, so the preview matches the new printer or paper.
		btnUpdate.PerformClick()

		' Remembered so that the next Load can pick the same printer and paper.
		My.Settings.PrinterName = PrintDocument.PrinterSettings.PrinterName
		My.Settings.PaperName = PrintDocument.DefaultPageSettings.PaperSize.PaperName

	End Sub

	Private Sub nudMarginLeft_ValueChanged(sender As Object, e As EventArgs) Handles nudMarginLeft.ValueChanged
		tbxPics_Change()
		tbxPics2_Change()
		SettingChanged()
	End Sub

	Private Sub nudMarginTop_ValueChanged(sender As Object, e As EventArgs) Handles nudMarginTop.ValueChanged
		tbxPics_Change()
		tbxPics2_Change()
		SettingChanged()
	End Sub

	Private Sub nudPeriodSpaceX_ValueChanged(sender As Object, e As EventArgs) Handles nudPeriodSpaceX.ValueChanged
		If Not IsNothing(Me.Settings) Then
			Me.Settings.PeriodSpaceX = nudPeriodSpaceX.Value
			tbxPics_Change()
			tbxPics2_Change()
			SettingChanged()
		End If
	End Sub

	Private Sub nudPeriodSpaceY_ValueChanged(sender As Object, e As EventArgs) Handles nudPeriodSpaceY.ValueChanged
		If Not IsNothing(Me.Settings) Then
			Me.Settings.PeriodSpaceY = nudPeriodSpaceY.Value
			tbxPics_Change()
			tbxPics2_Change()
			SettingChanged()
		End If
	End Sub

	''' <summary>
	''' Commits the control values to Settings and My.Settings and redraws the preview. After that
	''' pnlUpdate is hidden until SettingChanged shows it again.
	''' </summary>
	Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
		Me.Settings.PhotoSizeSet2 = Me.SizeSelector1.SelectedSizeSet
		' With no double-print size selected, the main size set is stored instead.
		If IsNothing(Me.Settings.PhotoSizeSet2) Then
            Me.Settings.PhotoSizeSet2 = CType(Me.Settings.PhotoSizeSet, SizeSet)
		End If
		Me.Settings.ExtraSpace = nudExtraSpace.Value
		Me.Settings.PrintPics = CInt(cbxPics.SelectedItem)
		Me.Settings.PrintPics2 = CInt(cbxPics2.SelectedItem)
		Me.Settings.PeriodSpaceX = CInt(nudPeriodSpaceX.Value)
		Me.Settings.PeriodSpaceY = CInt(nudPeriodSpaceY.Value)
		My.Settings.DrawFileName = chkDrawFileName.Checked
		My.Settings.DrawStringSize = nudDrawStringSize.Value
		My.Settings.DrawStringMargin = nudDrawStringMargin.Value
		My.Settings.PrintPeriodSpaceX = CInt(nudPeriodSpaceX.Value)
		My.Settings.PrintPeriodSpaceY = CInt(nudPeriodSpaceY.Value)
		My.Settings.PrintMarginLeft = CInt(nudMarginLeft.Value)
		My.Settings.PrintMarginTop = CInt(nudMarginTop.Value)
		My.Settings.DrawLines = cbxDrawLines.Checked
		' The print start position reaches MainForm here and on OK.
		MainForm.PrintOffSet = CInt(Me.nudOffset.Value)
		' The preview prints PrintDocument again with the values just stored.
		PrintPreviewControl1.InvalidatePreview()
		pnlUpdate.Visible = False
	End Sub

	Private Sub SettingChanged()
		If pnlUpdate.Visible = False Then
			pnlUpdate.Visible = True
		End If
	End Sub

	''' <summary>
	''' Double-click switches between fit-to-window and 100% zoom.
	''' </summary>
	Private Sub PrintPreviewControl1_DoubleClick(sender As Object, e As EventArgs) Handles PrintPreviewControl1.DoubleClick
		If PrintPreviewControl1.AutoZoom Then
			PrintPreviewControl1.AutoZoom = False
			PrintPreviewControl1.Zoom = 1
		Else
			PrintPreviewControl1.AutoZoom = True
		End If
	End Sub

	Private Sub nudOffset_ValueChanged(sender As Object, e As EventArgs) Handles nudOffset.ValueChanged
		SettingChanged()
	End Sub

	Private Sub chkDrawFileName_CheckedChanged(sender As Object, e As EventArgs) Handles chkDrawFileName.CheckedChanged
		SettingChanged()
	End Sub

	Private Sub nudDrawStringSize_ValueChanged(sender As Object, e As EventArgs) Handles nudDrawStringSize.ValueChanged
		SettingChanged()
	End Sub

	Private Sub nudDrawStringMargin_ValueChanged(sender As Object, e As EventArgs) Handles nudDrawStringMargin.ValueChanged
		SettingChanged()
	End Sub

	'マウスホイールでのスクロール
	Private Sub PrintPreviewControl1_MouseWheel(sender As Object, e As MouseEventArgs) Handles PrintPreviewControl1.MouseWheel
		Me.PrintPreviewControl1.Focus()

		' A Delta of 0 falls to the down branch. Each wheel event scrolls five lines, whatever the
		' size of Delta.
		If 0 < e.Delta Then
			'ホイールを上方向にスクロール
			For x As Integer = 1 To 5
				SendMessage(Me.PrintPreviewControl1.Handle, WM_VSCROLL, New IntPtr(SB_LINEUP), IntPtr.Zero)
			Next
		Else
			'ホイールを下方向にスクロール
			For x As Integer = 1 To 5
				SendMessage(Me.PrintPreviewControl1.Handle, WM_VSCROLL, New IntPtr(SB_LINEDOWN), IntPtr.Zero)
			Next
		End If
	End Sub


	' Win32 APIの定数を示す定義
	Const WM_VSCROLL As Integer = &H115
	''' <summary>
	''' Win32 scroll-bar request codes sent as wParam with WM_VSCROLL: one line up or one line down.
	''' </summary>
	Const SB_LINEUP As Integer = 0
	Const SB_LINEDOWN As Integer = 1

	' ウィンドウにメッセージを送る関数：Win32 API
	<DllImport("user32.dll")>
	Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
	End Function

End Class
