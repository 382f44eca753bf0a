''' <summary>
''' On load, sets the window title and fills both numeric boxes from saved settings.
''' </summary>
Public Class AutoTrimForm
    Private Sub AutoTrimForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "オートトリミング 比率設定 - " & MainForm.AppTitle
        nudTop.Value = My.Settings.AutoTop
        nudFace.Value = My.Settings.AutoFace
    End Sub
End Class
