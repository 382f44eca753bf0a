''' <summary>
''' Accepts a name for saving a photo, returning OK only when the name box holds text and otherwise
''' warning and refocusing it.
''' </summary>
Public Class PhotoBoxAddForm
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Only an exactly empty name is rejected, so a name of spaces passes.
        If txtName.Text = "" Then
            MessageBox.Show("保存する写真の名前を入力してください。", MainForm.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtName.Focus()
        Else
            ' Setting DialogResult closes a modal form and hands OK back to the ShowDialog caller.
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
