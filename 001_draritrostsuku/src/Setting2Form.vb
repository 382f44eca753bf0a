''' <summary>
''' デジタルプリントの余裕設定。保存する画像の周囲に付ける白い枠を、各辺の割合(%)で指定する。
''' </summary>
Public Class Setting2Form

    ''' <summary>
    ''' The box starts at the stored percentage, and only the OK handler below writes a new value
    ''' back to the settings.
    ''' </summary>
    Private Sub Setting2Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "デジタルプリントの余裕設定 - " & MainForm.AppTitle
        nudExtraPercentage.Value = My.Settings.ExtraPercentage
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' CInt rounds a fractional box value to the nearest whole percent, and setting
        ' DialogResult closes the dialog when it is shown modally.
        My.Settings.ExtraPercentage = CInt(nudExtraPercentage.Value)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
