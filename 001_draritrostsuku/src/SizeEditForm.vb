Imports draritro.cmnlib

''' <summary>
''' SizeSelectorで選択したサイズを編集する。呼び出し側が txtName、nudHeight、nudWidth に値を入れてから表示する。
''' </summary>
Public Class SizeEditForm

    Private _size As SizeSetCollection
    Private _mode As SizeSetEnum
    Private _orgName As String

    Public Sub New(Mode As SizeSetEnum)
        InitializeComponent()
        _mode = Mode
    End Sub

    Private Sub SizeEditForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If (_mode = SizeSetEnum.PhotoSize) Then
            Me.Label6.Text = "写真サイズの編集"
            _size = CommonMethods.LoadPhotoSize()
        Else
            Me.Label6.Text = "用紙サイズの編集"
            _size = CommonMethods.LoadPrintSize()
        End If
        ' The name preset by the caller identifies the size that OK replaces.
        _orgName = txtName.Text

        Me.Text = MainForm.AppTitle & " - " & Me.Label6.Text
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        If (txtName.Text = "") Then
            MessageBox.Show("サイズ名称を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Keeping the name is allowed; taking another size's name is not.
        If (txtName.Text <> _orgName AndAlso _size.IndexOf(txtName.Text) <> -1) Then
            MessageBox.Show("同じ名称のサイズが既に登録されています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' The edited size takes the place of the original in the list.
        Dim idx As Integer = _size.IndexOf(_orgName)
        If idx = -1 Then
            _size.Add(New SizeSet(txtName.Text, nudHeight.Value, nudWidth.Value))
        Else
            _size.Items(idx) = New SizeSet(txtName.Text, nudHeight.Value, nudWidth.Value)
        End If

        If (_mode = SizeSetEnum.PhotoSize) Then
            CommonMethods.SavePhotoSize(_size)
        Else
            CommonMethods.SavePrintSize(_size)
        End If
        Me.DialogResult = DialogResult.OK

    End Sub
End Class
