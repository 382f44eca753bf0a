Public Class StartTests

    <Fact>
    Public Sub StartShowsFreeEditionWithNewTabAndPrompt()
        Ui.Run(Sub()
                   Dim form = Ui.StartMainForm()
                   Assert.Same(form, Global.draritro.stsuku.My.MyProject.Forms.MainForm)
                   Assert.Equal("証明写真をつくろう！  フリー版", form.Text)
                   Assert.True(form.btnUpgrade.Visible)
                   Assert.Equal("New Tab", form.TabControl.SelectedTab.Text)
                   Assert.IsType(Of MainCanvas)(form.TabControl.SelectedTab.Controls(0))
                   Assert.StartsWith("ファイルを開いてください。", form.tslInfo.Text)
                   form.Close()
               End Sub)
    End Sub
End Class
