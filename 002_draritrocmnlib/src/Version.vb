''' <summary>
''' Holds one version record: a version string, a version number, a download URL and a description,
''' each readable and writable through its property. The two-argument constructor leaves the URL and
''' description as Nothing. The parameterless constructor leaves every field at its default, so the
''' properties must be set afterwards.
''' </summary>
Public Class Version

    Private _version As String
    Private _verNum As Integer
    Private _downloadURL As String
    Private _description As String

    Sub New(ByVal Version As String, ByVal VerNum As Integer)
        Me._version = Version
        Me._verNum = VerNum
    End Sub

    Sub New(ByVal Version As String, ByVal VerNum As Integer, _
            ByVal DownloadURL As String, ByVal Description As String)
        Me._version = Version
        Me._verNum = VerNum
        Me._downloadURL = DownloadURL
        Me._description = Description
    End Sub

    Sub New()
    End Sub

    Public Property Version() As String
        Get
            Return _version
        End Get
        Set(ByVal value As String)
            _version = value
        End Set
    End Property

    ''' <summary>
    ''' The class does not check that VerNum and the Version string agree.
    ''' </summary>
    Public Property VerNum() As Integer
        Get
            Return _verNum
        End Get
        Set(ByVal value As Integer)
            _verNum = value
        End Set
    End Property

    Public Property DownloadURL() As String
        Get
            Return _downloadURL
        End Get
        Set(ByVal value As String)
            _downloadURL = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            _description = value
        End Set
    End Property
End Class
