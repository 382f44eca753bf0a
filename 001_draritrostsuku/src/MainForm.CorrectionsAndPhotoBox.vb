' Handles the tab-close, image-filter, settings, preview-layout and photo-box actions of the main
' window. Every action works on the MainCanvas that is the first control of the selected tab page,
' so whichever tab is selected decides which image is changed. The filters draw the current image
' through a GDI+ ColorMatrix into a new bitmap, pass it to the canvas's SetImage with a
' description of the change, and then call RefreshPreview. The photo-box actions load the whole
' PhotoBox through CommonMethods, change it, save it back and mark the canvas as saved.
' flgAllTabRemove is shared between the single-tab and close-all paths so that only one
' confirmation is shown.
Imports draritro.cmnlib

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "フォーム変数"
#End Region

#Region "ファイルメニュー"
    ''' <summary>
    ''' Closes the selected tab, detaching its canvas and releasing the canvas image first. The form
    ''' always keeps at least one tab page.
    ''' </summary>
    Private Sub TabPageRemove()
        If TabControl.TabPages.Count < 1 Then Return
        ' The tab to the left of the one being closed is selected next. For example, closing index
        ' 2 selects 1, and closing index 0 gives -1, which becomes 0.
        Dim idx As Integer = TabControl.SelectedIndex - 1
        If idx = -1 Then idx = 0
        ' AndAlso short-circuits, so the question is only asked for an unsaved canvas outside a
        ' close-all run. Answering No leaves everything untouched.
        If DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).SavedFlg = False AndAlso
           flgAllTabRemove = False AndAlso
           MsgBox("タブを閉じてもよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, AppTitle) = MsgBoxResult.No Then
            Return
        End If

        ' Detaches every canvas event wired to this form, so a removed canvas can no longer call
        ' back into the form's handlers.
        RemoveHandler DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).DragEnter, AddressOf Main_DragEnter
        RemoveHandler DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).DragDrop, AddressOf Main_DragDrop
        RemoveHandler DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).ImageSetted, AddressOf MainCanvas_ImageSetted
        RemoveHandler DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).UndoEnableChanged, AddressOf MainCanvas_UndoEnableChanged
        RemoveHandler DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).RedoEnableChanged, AddressOf MainCanvas_RedoEnableChanged
        RemoveHandler DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).SelectedRegionCreated, AddressOf MainCanvas_SelectedRegionCreated
        RemoveHandler DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).StatusMessage, AddressOf MainCanvas_StatusMessage
        DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).ImageRelease()

        TabControl.TabPages.Remove(TabControl.SelectedTab)
        TabControl.SelectedIndex = idx

        ' When the last page is gone, a fresh empty tab is added and the preview and
        ' image-dependent UI are reset. Later code that reads Controls(0) of the selected tab
        ' relies on this.
        If TabControl.TabPages.Count = 0 Then
            TabPageAdd()
            picPreview.Image = Nothing
            MainCanvas_ImageUnSetted()
            StatusMessage("ファイルを開いてください。（エクスプローラーからドラッグ＆ドロップでも開くことができます）", False)
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Asks once, then sets flgAllTabRemove so TabPageRemove skips its per-tab question even for
    ''' unsaved canvases. The loop removes tabs until one is left. The final call removes that last
    ''' one, which makes TabPageRemove add a blank tab. The flag is reset afterwards so later single
    ''' closes ask again.
    ''' </summary>
    Private Sub すべてのタブを閉じるToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles すべてのタブを閉じるToolStripMenuItem.Click
        If MsgBox("すべてのタブを閉じてもよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, AppTitle) = MsgBoxResult.No Then
            Return
        End If
        flgAllTabRemove = True
        While TabControl.TabCount > 1
            TabPageRemove()
        End While
        TabPageRemove()
        flgAllTabRemove = False
    End Sub

    ''' <summary>
    ''' Opens a modal brightness/contrast dialog on the current image. Only OK replaces the canvas
    ''' image and refreshes the preview, and Cancel changes nothing.
    ''' </summary>
    Private Sub 明度コントラストToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 明度コントラストToolStripMenuItem.Click
        Dim frm As New BrightenForm(DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).Image)

        frm.ShowDialog()
        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).SetImage(frm.GetImage, "明るさ・コントラストの変更")
            DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).RefreshPreview()
        End If

    End Sub

    ''' <summary>
    ''' Works like the brightness dialog, but uses the color-tone form and its own change
    ''' description.
    ''' </summary>
    Private Sub 色調補正ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 色調補正ToolStripMenuItem.Click
        Dim frm As New ColorForm(DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).Image)

        frm.ShowDialog()
        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).SetImage(frm.GetImage, "色あいの変更")
            DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).RefreshPreview()
        End If

    End Sub

    ''' <summary>
    ''' Each output channel becomes 0.333 × (R + G + B), so all three channels come out equal and
    ''' the result is gray. For example, pure red (255, 0, 0) becomes about (85, 85, 85).
    ''' </summary>
    Private Sub モノクロ化ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles モノクロ化ToolStripMenuItem.Click

        Dim orgbitmap As Bitmap = DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).Image
        ' The result is drawn into a new bitmap of the same size, so the original image object is
        ' never painted over.
        Dim destbitmap As New Bitmap(orgbitmap.Width, orgbitmap.Height)

        Dim dg As Graphics = System.Drawing.Graphics.FromImage(destbitmap)
        Dim ia As New System.Drawing.Imaging.ImageAttributes()
        Dim cm As New System.Drawing.Imaging.ColorMatrix()
        cm.Matrix00 = 0.333
        cm.Matrix01 = 0.333
        cm.Matrix02 = 0.333
        cm.Matrix10 = 0.333
        cm.Matrix11 = 0.333
        cm.Matrix12 = 0.333
        cm.Matrix20 = 0.333
        cm.Matrix21 = 0.333
        cm.Matrix22 = 0.333
        ' Matrix33 passes alpha through unchanged. Matrix44 is the homogeneous term that a
        ' ColorMatrix needs for the transform to apply.
        cm.Matrix33 = 1
        cm.Matrix44 = 1
        ia.SetColorMatrix(cm)
        ' The source rectangle and the destination rectangle are both the full image size, so
        ' pixels map 1:1 with no scaling.
        dg.DrawImage(orgbitmap,
         New Rectangle(New Point, orgbitmap.Size),
         0, 0, orgbitmap.Width, orgbitmap. _
         Height, GraphicsUnit.Pixel, ia)
        ' The Graphics object is disposed before the bitmap goes to the canvas, so drawing on it
        ' is finished by then.
        dg.Dispose() : ia.Dispose()

        DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).SetImage(destbitmap, "モノクロ化")
        DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).RefreshPreview()
    End Sub

    ''' <summary>
    ''' Each row is an input channel and each column an output channel, so output R = 0.393R +
    ''' 0.769G + 0.189B. White (1, 1, 1) gives R 1.351 and G 1.203, both clamped to 255, and B
    ''' 0.937, about 239, which is a warm tint.
    ''' </summary>
    Private Sub セピア化ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles セピア化ToolStripMenuItem.Click
        Dim orgbitmap As Bitmap = DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).Image
        Dim destbitmap As New Bitmap(orgbitmap.Width, orgbitmap.Height)

        Dim dg As Graphics = System.Drawing.Graphics.FromImage(destbitmap)
        Dim ia As New System.Drawing.Imaging.ImageAttributes()
        Dim cm As New System.Drawing.Imaging.ColorMatrix()
        cm.Matrix00 = 0.393
        cm.Matrix01 = 0.349
        cm.Matrix02 = 0.272
        cm.Matrix10 = 0.769
        cm.Matrix11 = 0.686
        cm.Matrix12 = 0.534
        cm.Matrix20 = 0.189
        cm.Matrix21 = 0.168
        cm.Matrix22 = 0.131
        cm.Matrix33 = 1
        cm.Matrix44 = 1
        ia.SetColorMatrix(cm)
        dg.DrawImage(orgbitmap,
           New Rectangle(New Point, orgbitmap.Size),
           0, 0, orgbitmap.Width, orgbitmap.
           Height, GraphicsUnit.Pixel, ia)
        dg.Dispose() : ia.Dispose()

        DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).SetImage(destbitmap, "セピア化")
        DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).RefreshPreview()
    End Sub

    ''' <summary>
    ''' The -1 diagonal combined with the row-4 offsets of 1 computes 1 − c for each color channel.
    ''' A value of 51 (0.2) becomes 204 (0.8), and alpha is kept.
    ''' </summary>
    Private Sub ネガポジ変換ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ネガポジ変換ToolStripMenuItem.Click
        Dim orgbitmap As Bitmap = DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).Image
        Dim destbitmap As New Bitmap(orgbitmap.Width, orgbitmap.Height)

        Dim dg As Graphics = System.Drawing.Graphics.FromImage(destbitmap)
        Dim ia As New System.Drawing.Imaging.ImageAttributes()
        Dim cm As New System.Drawing.Imaging.ColorMatrix()
        cm.Matrix00 = -1
        cm.Matrix11 = -1
        cm.Matrix22 = -1
        cm.Matrix33 = 1
        cm.Matrix40 = 1
        cm.Matrix41 = 1
        cm.Matrix42 = 1
        cm.Matrix44 = 1
        ia.SetColorMatrix(cm)
        dg.DrawImage(orgbitmap,
           New Rectangle(New Point, orgbitmap.Size),
           0, 0, orgbitmap.Width, orgbitmap.
           Height, GraphicsUnit.Pixel, ia)
        dg.Dispose() : ia.Dispose()

        DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).SetImage(destbitmap, "ネガ/ポジ 変換")
        DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).RefreshPreview()
    End Sub
#Region "UI"
    ''' <summary>
    ''' Edits the output settings of the current canvas. Only on OK are the new settings stored,
    ''' after which UpdateInfo re-fits the splitter to the photo ratio.
    ''' </summary>
    Private Sub SettingFormOpen()
        With DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas)
            Dim frm As New SettingForm(.Settings, "出力設定")
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                .Settings = frm.Settings
                UpdateInfo()
            End If
        End With
    End Sub
    ''' <summary>
    ''' On OK, opens the file chosen in the dialog if it differs from the one passed in. A selected
    ''' size is applied only when it differs from the current one, so PhotoSizeChange is not run
    ''' when nothing changed. The settings are then saved as the defaults whether or not anything
    ''' changed.
    ''' </summary>
    Private Sub EzSettingFormOpen(Optional FileName As String = "")
        With DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas)
            Dim frm As New EzSettingForm(.Settings, FileName, .Image)

            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If frm.OpenFileName <> FileName Then
                    FileOpen(frm.OpenFileName)
                End If

                Dim selectedSize As SizeSet = frm.SizeSelector1.SelectedSizeSet
                If Not IsNothing(selectedSize) Then
                    If .Settings.PhotoSizeSet.Size <> selectedSize.Size Then
                        .Settings.PhotoSizeSet = selectedSize
                        .PhotoSizeChange()
                    End If
                End If

                CommonMethods.SaveDefault(.Settings)
                UpdateInfo()
            End If
        End With
    End Sub
    Private Sub OptionSettingFormOpen()
        Dim frm As New OptionSettingForm

        frm.ShowDialog()

    End Sub
    ''' <summary>
    ''' Both resize events only re-assign the preview image from the current canvas.
    ''' </summary>
    Private Sub picPreview_SizeChanged(sender As Object, e As EventArgs)
        SetPreviewImage()
    End Sub
    Private Sub MainForm_SizeChanged(sender As Object, e As EventArgs)
        SetPreviewImage()
    End Sub
    Private Sub SetPreviewImage()
        If Not IsNothing(TabControl.SelectedTab.Controls(0)) Then
            picPreview.Image = DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).PreviewImage
        End If
    End Sub
    ''' <summary>
    ''' The splitter is placed so that the preview area below Panel1 is picPreview.Width /
    ''' PhotoRatio tall. For example, Panel1 height 100, width 300 and ratio 0.75 give 100 + 400 =
    ''' 500.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs)
        If IsNothing(TabControl.SelectedTab.Controls(0)) Then Return
        SplitContainer2.SplitterDistance = (Panel1.Height + CInt(picPreview.Width / DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).Settings.PhotoRatio))
    End Sub
    ''' <summary>
    ''' Uses the same splitter formula as the splitter-moved handler.
    ''' </summary>
    Private Sub UpdateInfo()
        If IsNothing(TabControl.SelectedTab.Controls(0)) Then Return
        With DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas)
            ' Any exception from the calculation or the assignment, such as a distance the
            ' container rejects, is ignored and the splitter keeps its previous position.
            Try
                SplitContainer2.SplitterDistance = (Panel1.Height + CInt(picPreview.Width / .Settings.PhotoRatio))
            Catch ex As Exception
            End Try
        End With
    End Sub
    ''' <summary>
    ''' The toolbar buttons only trigger the matching menu items, so each action's logic lives in
    ''' one handler.
    ''' </summary>
    Private Sub btnEzSetting_Click(sender As Object, e As EventArgs) Handles btnEzSetting.Click
        tmiEzSetting.PerformClick()
    End Sub

    Private Sub btnAutoPassport_Click(sender As Object, e As EventArgs) Handles btnAutoPassport.Click
        tmiAutoPassport.PerformClick()
    End Sub
    Private Sub btnAutoOriginal_Click(sender As Object, e As EventArgs) Handles btnAutoOriginal.Click
        tmiAutoOriginal.PerformClick()
    End Sub
    ''' <summary>
    ''' The settings dialog reopens after each failed FileSave, with the newly entered settings
    ''' applied first. The loop ends when saving succeeds or the dialog is cancelled.
    ''' </summary>
    Private Sub btnFileSave_Click(sender As Object, e As EventArgs) Handles btnFileSave.Click
        Dim frm As New SettingForm(DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).Settings, "ファイルの保存")
        While frm.ShowDialog() = Windows.Forms.DialogResult.OK
            DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).Settings = frm.Settings
            If FileSave() Then Exit While
        End While
    End Sub
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Printing needs a finished selection region on the canvas. In any other drag state, only
        ' a warning is shown.
        If DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).DragCondition = DragCondition.Created Then
            ShowPrintPreview()
        Else
            MessageBox.Show("証明写真として印刷する範囲を選択してください。", _appTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    Private Sub btnUpgrade_Click(sender As Object, e As EventArgs) Handles btnUpgrade.Click
        If MessageBox.Show("フリー版から、オプション機能を追加可能な通常版に変更しますか？" & vbCrLf, "通常版にアップグレード", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ' Clears the free-version flag in the user settings and then switches the UI to the
            ' general version.
            My.Settings.FreeVersion = False
            SetGeneralVersion()
            MessageBox.Show("通常版に変更しました。", _appTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' If an entry with the canvas's ID exists, Yes overwrites it under the same ID without asking
    ''' for name or memo, Cancel stops, and No falls through to the add path. The full-size image
    ''' and a thumbnail at 280 are taken just before saving so they match the current edit.
    ''' </summary>
    Private Sub tmiBoxSave_Click(sender As Object, e As EventArgs) Handles tmiBoxSave.Click
        Dim box As PhotoBox = CommonMethods.LoadPhotoBox
        Dim data As PhotoBoxData = DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).GetPhotoBoxData

        If box.IndexOf(data.ID) <> -1 Then
            Select Case MessageBox.Show("同じ画像が登録されています。" & vbCrLf & "証明写真BOXのデータを上書きしますか？", _appTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.No
                Case Windows.Forms.DialogResult.Yes
                    data.Image = DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).FullSizeImage
                    data.Thumbnail = DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).thumbnail(280)
                    CommonMethods.CreatePhotoData(data, False)
                    box.Remove(data.ID)
                    box.Add(data)
                    CommonMethods.SavePhotoBox(box)
                    DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).SavedFlg = True
                    StatusMessage("証明写真BOXのデータを更新しました。：" & data.Name, False)
                    Return
                Case Windows.Forms.DialogResult.Cancel
                    StatusMessage("証明写真BOXへの保存をキャンセルしました。", False)
                    Return
            End Select
        End If

        data.Image = DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).FullSizeImage
        data.Thumbnail = DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).thumbnail(280)

        Dim dlg As New PhotoBoxAddForm
        dlg.pbxThumbnail.Image = data.Thumbnail
        dlg.txtName.Text = data.Name
        ' A default Date means no taken date has been set, so the dialog starts at the current
        ' time.
        If data.TakenDate = New Date Then
            dlg.dtpTakenDate.Value = Now
        Else
            dlg.dtpTakenDate.Value = data.TakenDate
        End If
        dlg.txtMemo.Text = data.Memo
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            data.Name = dlg.txtName.Text
            data.TakenDate = dlg.dtpTakenDate.Value
            data.Memo = dlg.txtMemo.Text
            ' Only reached when No was chosen for an existing ID. The copy gets a new GUID so it
            ' does not collide with the existing entry. The canvas keeps that ID so that later
            ' saves target the new entry.
            If box.IndexOf(data.ID) <> -1 Then
                data.ID = Guid.NewGuid.ToString
                DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).PhotoBoxData.ID = data.ID
            End If
            ' The photo data is created before the entry is added to the box and the box is
            ' written back.
            CommonMethods.CreatePhotoData(data, False)
            box.Add(data)
            CommonMethods.SavePhotoBox(box)
            DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).SavedFlg = True
            StatusMessage("証明写真BOXにデータを追加しました。：" & data.Name, False)
            Return
        End If
        StatusMessage("証明写真BOXへの保存をキャンセルしました。", False)
    End Sub

    ''' <summary>
    ''' With an empty box, only an explanation of how to use the photo box is shown and no dialog is
    ''' opened.
    ''' </summary>
    Private Sub tmiBoxOpen_Click(sender As Object, e As EventArgs) Handles tmiBoxOpen.Click
        Dim box As PhotoBox = CommonMethods.LoadPhotoBox
        If box.Items.Count = 0 Then
            MessageBox.Show("加工した証明写真を保存しておくことで、同じ証明写真を再作成できます。" &
                            vbCrLf & vbCrLf & "≪写真を保存する≫" &
                            vbCrLf & "　メイン画面の左側にある「証明写真BOX」－「保存」ボタンをクリックするか、メニューから「ファイル」－「証明写真BOXに保存」を選択します。" &
                            vbCrLf & vbCrLf & "≪BOXから写真を開く≫" &
                            vbCrLf & "　証明写真BOXを開いて、読み込む写真を選択します。" &
                            vbCrLf & vbCrLf & "(このメッセージは、まだ1枚も登録されていない場合に表示されます。)",
                            "証明写真BOXについて",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
            Return
        End If
        With New PhotoBoxForm
            .box = box

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The Name of the first sub-item of the first selected list item is the key into
                ' box.Items. OK is assumed to come with at least one selected row.
                Dim data As PhotoBoxData = box.Items(.ListView1.SelectedItems.Item(0).SubItems.Item(0).Name)
                ' The stored image is read from Documents\stsuku\<ID>\image.jpg, so the entry's ID
                ' also names its folder.
                Dim fname As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\stsuku\" & data.ID & "\image.jpg"

                ' The image and its box data are loaded into the current tab, which is then titled
                ' with the entry name.
                DirectCast(TabControl.SelectedTab.Controls(0), MainCanvas).SetImage(fname, data)
                TabControl.SelectedTab.Text = data.Name

                UpdateInfo()
                StatusMessage("証明写真BOXから読み込みました：" & data.Name, False)
            End If
        End With
    End Sub


    Private Sub btnBoxOpen_Click(sender As Object, e As EventArgs) Handles btnBoxOpen.Click
        tmiBoxOpen.PerformClick()
    End Sub

    Private Sub btnBoxSave_Click(sender As Object, e As EventArgs) Handles btnBoxSave.Click
        tmiBoxSave.PerformClick()
    End Sub
#End Region

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
