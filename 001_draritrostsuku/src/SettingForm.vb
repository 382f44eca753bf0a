''' <summary>
''' A settings dialog that edits a Settings object for photo print layout: paper size, main and
''' double-print counts, print direction, spacing, margins and text/line drawing options. Load fills
''' the controls from Settings and My.Settings. It then computes the maximum photo counts with
''' CommonMethods.CalcPics and CalcPics2 into tbxPics and tbxPics2, whose TextChanged handlers
''' rebuild the count combo boxes. After Load, each layout control change reruns those calculations,
''' gated by flgLoad. OK validates, writes values back to Settings and My.Settings, can save them as
''' defaults, and closes with DialogResult.OK.
''' </summary>
Public Class SettingForm
    Sub New(_settings As Settings, _title As String)
        InitializeComponent()
        Me.Settings = _settings
        Me.Title = _title
    End Sub

    Public Property Settings As Settings
    Public Property Title As String
    ''' <summary>
    ''' Stays False while Load assigns control values, so the ValueChanged handlers fired by those
    ''' assignments skip recalculating; it becomes True only if Load finishes without an exception.
    ''' </summary>
    Dim flgLoad As Boolean = False

    ''' <summary>
    ''' Called from Load only when My.Settings.FreeVersion is set; the double-print values are still
    ''' copied back to Settings on OK.
    ''' </summary>
    Private Sub SetFreeVersion()
        'フリープランだったらば
        TabControl1.TabPages.Remove(TabPage2)
        lblDblPrint.Visible = False
        gpbAmount2.Visible = False
    End Sub

    Private Sub SettingForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.Forms.MainForm.AppTitle & " - " & Title

        Try
            SizeSelector1.LoadSizeSet(Settings.PrintSizeSet.Name)
            ' When PhotoSizeSet2 is Nothing, the second selector falls back to the name of
            ' PhotoSizeSet.
            SizeSelector2.LoadSizeSet(If(Settings.PhotoSizeSet2, Settings.PhotoSizeSet).Name)

            If Settings.PrintDirection Then
                Me.rbnNone.Checked = False
                Me.rbnRoll.Checked = True
            Else
                Me.rbnNone.Checked = True
                Me.rbnRoll.Checked = False
            End If


            nudExtraSpace.Value = Settings.ExtraSpace
            nudPeriodSpaceX.Value = Settings.PeriodSpaceX
            nudPeriodSpaceY.Value = Settings.PeriodSpaceY

            nudMarginLeft.Value = My.Settings.MarginLeft
            nudMarginTop.Value = My.Settings.MarginTop


            cbxDrawPrintSize.Checked = My.Settings.DrawPhotoSize

            cbxDrawLines.Checked = My.Settings.DrawLines
            chkDrawFileName.Checked = My.Settings.DrawFileName
            nudDrawStringSize.Value = My.Settings.DrawStringSize
            nudDrawStringMargin.Value = My.Settings.DrawStringMargin

            ' Forced with ignoreFlg because flgLoad is still False. Setting tbxPics rebuilds
            ' cbxPics and selects the maximum, so the saved PrintPics is applied afterwards.
            ' tbxPics2 is computed next because CalcPics2 reads the cbxPics selection.
            tbxPics_Change(True)
            cbxPics.SelectedItem = Settings.PrintPics
            tbxPics2_Change(True)
            ' Clamps the saved double-print count to the computed maximum: saved 6 with a maximum
            ' of 4 selects 4.
            If Settings.PrintPics2 > CInt(tbxPics2.Text) Then
                cbxPics2.SelectedItem = CInt(tbxPics2.Text)
            Else
                cbxPics2.SelectedItem = Settings.PrintPics2
            End If

            ' When multi printing is not enabled, the double-print tab and group are marked with ※
            ' and the explanatory label is shown.
            If Not My.Forms.MainForm.MultiEnabled() Then
                TabPage2.Text = "ダブルプリント ※"
                gpbAmount2.Text = "ダブルプリントの枚数 ※"
                lblDblPrint.Visible = True
            End If


            If My.Settings.FreeVersion Then
                SetFreeVersion()
            End If
            flgLoad = True

        Catch ex As Exception
            ' An exception leaves flgLoad False, so later control changes stop recalculating the
            ' counts.
            My.Forms.MainForm.StatusMessage(ex.Message, True)
        End Try

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If IsNothing(SizeSelector1.SelectedSizeSet) Then
            MsgBox("用紙サイズを選択してください。", MsgBoxStyle.Exclamation, My.Forms.MainForm.AppTitle)
            Return
        ElseIf CInt(cbxPics.SelectedItem) = 0 Then
            MsgBox("証明写真の枚数が1枚以上になるように設定してください。", MsgBoxStyle.Exclamation, My.Forms.MainForm.AppTitle)
            Return
        ElseIf IsNothing(SizeSelector2.SelectedSizeSet) AndAlso cbxPics2.SelectedItem <> 0 Then
            MsgBox("ダブルプリント用の写真サイズを選択してください。", MsgBoxStyle.Exclamation, My.Forms.MainForm.AppTitle)
            Return
        End If

        Settings.PrintSizeSet = SizeSelector1.SelectedSizeSet
        Settings.PhotoSizeSet2 = SizeSelector2.SelectedSizeSet

        Settings.PrintPics = cbxPics.SelectedItem
        Settings.PrintPics2 = cbxPics2.SelectedItem
        Settings.PrintDirection = rbnRoll.Checked
        Settings.ExtraSpace = nudExtraSpace.Value
        Settings.PeriodSpaceX = nudPeriodSpaceX.Value
        Settings.PeriodSpaceY = nudPeriodSpaceY.Value

        ' Only the Settings-held values depend on chkSaveDefault; margins and drawing options
        ' below always go to My.Settings.
        If chkSaveDefault.Checked Then
            CommonMethods.SaveDefault(Settings)
        End If
        My.Settings.MarginTop = nudMarginTop.Value
        My.Settings.MarginLeft = nudMarginLeft.Value

        My.Settings.DrawLines = cbxDrawLines.Checked
        My.Settings.DrawPhotoSize = cbxDrawPrintSize.Checked
        My.Settings.DrawFileName = chkDrawFileName.Checked
        My.Settings.DrawStringSize = nudDrawStringSize.Value
        My.Settings.DrawStringMargin = nudDrawStringMargin.Value

        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Writes 0 unless Settings and both sizes exist and the form is loaded or the call is forced.
    ''' Through tbxPics2_TextChanged, a 0 leaves cbxPics2 offering only 0.
    ''' </summary>
    Private Sub tbxPics2_Change(Optional ignoreFlg As Boolean = False)
        If Not IsNothing(Settings) Then
            If Not IsNothing(SizeSelector1.SelectedSizeSet) Then
                If Not IsNothing(SizeSelector2.SelectedSizeSet) Then
                    If flgLoad OrElse ignoreFlg Then
                        ' The chosen main count from cbxPics is passed in, so the double-print
                        ' maximum changes with that selection.
                        tbxPics2.Text = CommonMethods.CalcPics2(SizeSelector1.SelectedSizeSet.Size, Settings.PhotoSizeSet.Size, cbxPics.SelectedItem, SizeSelector2.SelectedSizeSet.Size, New Point(nudMarginLeft.Value, nudMarginTop.Value), nudExtraSpace.Value, nudPeriodSpaceX.Value, nudPeriodSpaceY.Value, rbnRoll.Checked).ToString
                        Return
                    End If
                End If
            End If
        End If
        tbxPics2.Text = 0
    End Sub

    Private Sub tbxPics_Change(Optional ignoreFlg As Boolean = False)
        If Not IsNothing(Settings) Then
            If Not IsNothing(SizeSelector1.SelectedSizeSet) Then
                If flgLoad OrElse ignoreFlg Then
                    tbxPics.Text = CommonMethods.CalcPics(SizeSelector1.SelectedSizeSet.Size, Settings.PhotoSizeSet.Size, New Point(nudMarginLeft.Value, nudMarginTop.Value), nudExtraSpace.Value, nudPeriodSpaceX.Value, nudPeriodSpaceY.Value, rbnRoll.Checked).ToString
                    Return
                End If
            End If
        End If
        tbxPics.Text = 0
    End Sub

    ''' <summary>
    ''' Deselecting a size fires this with nothing selected; the counts then keep their last values.
    ''' </summary>
    Private Sub SizeSelector1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles SizeSelector1.ItemSelectionChanged
        If IsNothing(SizeSelector1.SelectedSizeSet) Then
            Exit Sub
        End If
        tbxPics_Change()
        tbxPics2_Change()
    End Sub

    ''' <summary>
    ''' The double-print count group is usable only while a second size is selected.
    ''' </summary>
    Private Sub SizeSelector2_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles SizeSelector2.ItemSelectionChanged
        If Not IsNothing(SizeSelector2.SelectedSizeSet) Then
            gpbAmount2.Enabled = True
            tbxPics_Change()
            tbxPics2_Change()
        Else
            gpbAmount2.Enabled = False
            Return
        End If
    End Sub

    Private Sub rbnNone_CheckedChanged(sender As Object, e As EventArgs) Handles rbnNone.CheckedChanged
        tbxPics_Change()
        tbxPics2_Change()
    End Sub

    Private Sub rbnRoll_CheckedChanged(sender As Object, e As EventArgs) Handles rbnRoll.CheckedChanged
        tbxPics_Change()
        tbxPics2_Change()
    End Sub

    Private Sub nudExtraSpace_ValueChanged(sender As Object, e As EventArgs) Handles nudExtraSpace.ValueChanged
        ' Only tbxPics is recalculated here; tbxPics2 follows through tbxPics_TextChanged, and
        ' only if that text changes. The draw-lines option is offered only when extra space is
        ' zero.
        tbxPics_Change()
        If nudExtraSpace.Value = 0 Then
            cbxDrawLines.Visible = True
        Else
            cbxDrawLines.Visible = False
        End If
    End Sub

    Private Sub nudPeriodSpaceX_ValueChanged(sender As Object, e As EventArgs) Handles nudPeriodSpaceX.ValueChanged
        tbxPics_Change()
        tbxPics2_Change()
    End Sub

    Private Sub nudPeriodSpaceY_ValueChanged(sender As Object, e As EventArgs) Handles nudPeriodSpaceY.ValueChanged
        tbxPics_Change()
        tbxPics2_Change()
    End Sub

    Private Sub nudMarginTop_ValueChanged(sender As Object, e As EventArgs) Handles nudMarginTop.ValueChanged
        tbxPics_Change()
        tbxPics2_Change()
    End Sub

    Private Sub nudMarginLeft_ValueChanged(sender As Object, e As EventArgs) Handles nudMarginLeft.ValueChanged
        tbxPics_Change()
        tbxPics2_Change()
    End Sub

    ''' <summary>
    ''' Rebuilds cbxPics2 from the new maximum down to 0 and keeps the earlier choice if it still
    ''' fits. For example, a previous choice of 3 with a new maximum of 2 selects 2. An empty prior
    ''' selection converts to 0.
    ''' </summary>
    Private Sub tbxPics2_TextChanged(sender As Object, e As EventArgs) Handles tbxPics2.TextChanged
        Dim _selected As Integer = cbxPics2.SelectedItem
        cbxPics2.Items.Clear()
        For i As Integer = tbxPics2.Text To 0 Step -1
            cbxPics2.Items.Add(i)
        Next

        If _selected > CInt(tbxPics2.Text) Then
            cbxPics2.SelectedItem = CInt(tbxPics2.Text)
        Else
            cbxPics2.SelectedItem = _selected
        End If
    End Sub

    ''' <summary>
    ''' Lists the maximum down to 1, or only 0 when nothing fits, and always reselects the maximum,
    ''' so a smaller earlier choice is lost. It then recalculates the double-print maximum, which
    ''' depends on the main count.
    ''' </summary>
    Private Sub tbxPics_TextChanged(sender As Object, e As EventArgs) Handles tbxPics.TextChanged
        cbxPics.Items.Clear()
        If Not CInt(tbxPics.Text) = 0 Then

            For i As Integer = tbxPics.Text To 1 Step -1
                cbxPics.Items.Add(i)
            Next
        Else
            cbxPics.Items.Add(0)
        End If

        cbxPics.SelectedItem = CInt(tbxPics.Text)
        tbxPics2_Change()
    End Sub

    ''' <summary>
    ''' A different main count changes the space left for double prints, so the double-print maximum
    ''' is recalculated.
    ''' </summary>
    Private Sub cbxPics_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxPics.SelectedIndexChanged
        tbxPics2_Change()
    End Sub
End Class
