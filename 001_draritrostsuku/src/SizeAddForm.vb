' Adds a named size to either the photo-size list or the print-size list, chosen by the
' constructor's mode. The chosen list is loaded when the form loads, and the whole list is saved
' back once OK passes its checks.
Imports System.Windows.Forms
Imports draritro.cmnlib

Public Class SizeAddForm

  Private _size As SizeSetCollection
  ''' <summary>
  ''' The mode picks both the heading text and which load/save pair is used.
  ''' </summary>
  Private _mode As SizeSetEnum

  Public Sub New(Mode As SizeSetEnum)
    InitializeComponent()
    _mode = Mode
  End Sub

  Private Sub SizeAddForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Try


      If (_mode = SizeSetEnum.PhotoSize) Then
        Me.Label6.Text = "写真サイズの追加"
        _size = CommonMethods.LoadPhotoSize()
      Else
        Me.Label6.Text = "用紙サイズの追加"
        _size = CommonMethods.LoadPrintSize()
      End If

      Me.Text = MainForm.AppTitle & " - " & Me.Label6.Text

    Catch ex As Exception
      Throw
    End Try
  End Sub

  Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

    If (txtName.Text = "") Then
      MessageBox.Show("サイズ名称を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Return
    End If
    ' An entry whose name is already found in the list is refused.
    If (_size.IndexOf(txtName.Text) <> -1) Then
      MessageBox.Show("同じ名称のサイズが既に登録されています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Return
    End If

    _size.Add(New SizeSet(txtName.Text, nudHeight.Value, nudWidth.Value))

    If (_mode = SizeSetEnum.PhotoSize) Then
      CommonMethods.SavePhotoSize(_size)
    Else
      CommonMethods.SavePrintSize(_size)
    End If
    ' Setting this closes the modal dialog; the earlier returns leave it open for correction.
    Me.DialogResult = DialogResult.OK

  End Sub
End Class
