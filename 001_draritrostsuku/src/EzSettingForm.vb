''' <summary>
''' かんたん設定。写真のファイルと写真サイズを選ぶ。
''' </summary>
Public Class EzSettingForm

    Private _settings As Settings
    ''' <summary>
    ''' Holds the constructor's file name until a file is confirmed in the dialog.
    ''' </summary>
    Private _openFileName As String

    Public Sub New(ByVal settings As Settings, ByVal fileName As String, ByVal image As Bitmap)
        InitializeComponent()
        _settings = settings
        _openFileName = fileName
        txtFileName.Text = fileName
        pbxImage.Image = image
    End Sub

    ''' <summary>開く写真のファイル。選び直さなければ渡されたファイル名のまま</summary>
    Public ReadOnly Property OpenFileName As String
        Get
            Return _openFileName
        End Get
    End Property

    Private Sub EzSettingForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "かんたん設定 - " & MainForm.AppTitle
        ' The size selector starts on the size set named in the settings given to the constructor.
        SizeSelector1.LoadSizeSet(_settings.PhotoSizeSet.Name)
    End Sub

    Private Sub btnFile_Click(sender As Object, e As EventArgs) Handles btnFile.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The path is kept even if the picture below fails to load, so OpenFileName still
            ' returns it.
            _openFileName = OpenFileDialog1.FileName
            txtFileName.Text = _openFileName
            ' A file that is no picture shows none; on OK, FileOpen reports it as it does any other.
            Try
                Using fs As New IO.FileStream(_openFileName, IO.FileMode.Open, IO.FileAccess.Read)
                    pbxImage.Image = New Bitmap(fs)
                End Using
            Catch ex As Exception
                pbxImage.Image = Nothing
            End Try
        End If
    End Sub
End Class
