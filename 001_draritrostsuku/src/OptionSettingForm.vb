''' <summary>
''' Options dialog: on load it copies each My.Settings value into its control, and the OK handler
''' copies the controls back into My.Settings and sets DialogResult to OK so the modal caller can
''' act. The quality slider and number box mirror each other, and the fixed-size checkbox enables or
''' disables its number box.
''' </summary>
Public Class OptionSettingForm

    Private Sub OptionSettingForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = "オプション設定 - " & MainForm.AppTitle
        ' Any exception, such as a stored value outside a NumericUpDown's Minimum–Maximum range,
        ' is swallowed, so controls after the failing line keep their designer values.
        Try
            cbxFnameIchi.SelectedItem = My.Settings.FnameIchi
            tbxFnameText.Text = My.Settings.FnameText
            cbxExif.Checked = My.Settings.CopyExif

            nudDpi.Value = My.Settings.DPI
            nudFixedSize.Value = My.Settings.FixedSize
            cbxFixedSize.Checked = My.Settings.FixedSizeFlag
            nudQuality.Value = My.Settings.OutputQuality
            If My.Settings.OutputSetting = True Then
                rdbOutput.Checked = True
            Else
                rdbOutput2.Checked = True
            End If
            If My.Settings.MovingLimit = True Then
                rdbMovingLimit.Checked = True
            Else
                rdbNoMovingLimit.Checked = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Settingプロパティに反映

        If rdbOutput.Checked = True Then
            My.Settings.OutputSetting = True
        Else
            My.Settings.OutputSetting = False
        End If
        My.Settings.FnameIchi = CStr(cbxFnameIchi.SelectedItem)
        My.Settings.FnameText = tbxFnameText.Text
        My.Settings.CopyExif = cbxExif.Checked

        My.Settings.DPI = CInt(nudDpi.Value)
        My.Settings.FixedSize = CInt(nudFixedSize.Value)
        My.Settings.FixedSizeFlag = cbxFixedSize.Checked
        My.Settings.OutputQuality = CInt(nudQuality.Value)
        My.Settings.MovingLimit = rdbMovingLimit.Checked

        ' Assigning DialogResult closes the dialog when it is shown with ShowDialog; this method
        ' does not call My.Settings.Save.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cbxFixedSize_CheckedChanged(sender As Object, e As EventArgs) Handles cbxFixedSize.CheckedChanged
        nudFixedSize.Enabled = cbxFixedSize.Checked
    End Sub

    Private Sub tkbQuality_Scroll(sender As Object, e As EventArgs) Handles tkbQuality.Scroll
        nudQuality.Value = tkbQuality.Value
    End Sub

    Private Sub nudQuality_ValueChanged(sender As Object, e As EventArgs) Handles nudQuality.ValueChanged
        ' These two handlers feed each other, but the chain stops because the number box raises
        ' ValueChanged only when its value actually differs, and setting the slider's Value does
        ' not raise Scroll. Moving the slider to 80 sets the box to 80, which writes 80 back to
        ' the slider.
        tkbQuality.Value = CInt(nudQuality.Value)
    End Sub
End Class
