''' <summary>
''' Prints MainForm's document on request and zooms the preview control by the percent chosen in the
''' scale box. Load sets the title, starts the zoom at 100% and shows the sample label only when
''' printing is not enabled. Printing must first pass MainForm's trial check, and the form closes
''' whether or not printing fails.
''' </summary>
Public Class PrintPrevForm

    Private Sub PrintPrevForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = MainForm.AppTitle & " - 印刷のプレビュー"

            cbxScale.Text = "100%"

            If MainForm.PrintEnabled = True Then
                lblSample.Visible = False
            Else
                lblSample.Visible = True
            End If
        Catch ex As Exception
            MainForm.StatusMessage(ex.Message, True)
        End Try
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        If MainForm.TrialCountUpCheck = False Then Exit Sub
        Try
            ' Mono's preview control leaves its preview controller on the document: Mono's default one prints.
            MainForm.PrintDocument1.PrintController = New Printing.StandardPrintController()
            MainForm.PrintDocument1.Print()
            MainForm.TrialCountUp()
            MainForm.SetSavedFlg()
        Catch ex As Exception
            MainForm.StatusMessage(ex.Message, True)
        Finally
            Me.Close()
        End Try
    End Sub

    Private Sub cbxScale_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxScale.SelectedIndexChanged
        ' Strips the percent sign and divides by 100, so "150%" gives a zoom of 1.5.
        PrintPreviewControl1.Zoom = CDbl(cbxScale.Text.Replace("%", "")) / 100
    End Sub

End Class
