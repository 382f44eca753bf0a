''' <summary>
''' 処理に失敗したときのエラー内容を表示する。
''' </summary>
Public Class ExceptionForm

    ''' <summary>
    ''' Set these before the form is shown; the load handler copies them into the text boxes once
    ''' and does not read them again.
    ''' </summary>
    Public Property Msg As String
    Public Property Trace As String
    Public Property InnerException As Exception

    Private Sub ExceptionForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "エラー - " & MainForm.AppTitle
        txtMessage.Text = Msg
        txtTrace.Text = Trace
        ' The inner exception's full text is appended after a blank line.
        If Not IsNothing(InnerException) Then
            txtTrace.Text &= vbCrLf & vbCrLf & "≪内部例外≫" & vbCrLf & InnerException.ToString
        End If
    End Sub
End Class
