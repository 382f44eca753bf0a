''' <summary>
''' バージョン情報
''' </summary>
Public Class VersionForm

    Private Sub VersionForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "バージョン情報 - " & MainForm.AppTitle
        lblTitle.Text = MainForm.AppTitle
        lblVersion.Text = "Version " & MainForm.Version.Version
        lblCopyright.Text = MainForm.CopyRight
    End Sub
End Class
