''' <summary>
''' 利用者に伝えるメッセージを持つ業務例外
''' </summary>
Public Class BusinessException
    Inherits Exception

    ''' <summary>
    ''' The message is passed unchanged to the base Exception, so Message returns it as given.
    ''' </summary>
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class
