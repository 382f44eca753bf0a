' Shows the photos held in a PhotoBox as thumbnail icons in a ListView, grouped and sorted by
' added month, taken month or size setting, or by name alone, and lets the user pick one, view or
' edit its name, taken date and memo, or delete it. Load builds the image list from each photo's
' thumbnail.jpg, keyed by photo ID, then fills the list and the info panel, and only then sets
' flgOpen so the radio handlers do not rebuild during setup. selectedData holds the picked entry,
' found in box.Items by the ID kept in SubItems(0).Name, and RefreshListView reselects it by ID
' after each rebuild. flgEdit switches the info panel between read-only and editing through
' ChangeMode. Edits and deletions change the box and are written out with
' CommonMethods.SavePhotoBox, while OK and Close only set DialogResult, asking first if an edit is
' pending.
Option Explicit On

Imports System.IO
Imports draritro.cmnlib

Public Class PhotoBoxForm
    ''' <summary>
    ''' How the list is grouped; None sorts by name and gives items no group.
    ''' </summary>
    Private Enum GroupMode
        None
        TakenDate
        AddedDate
        Size
    End Enum

    ''' <summary>
    ''' Must be set before the form loads, since Load reads box.Items.
    ''' </summary>
    Private _box As PhotoBox
    Property box() As PhotoBox
        Get
            Return Me._box
        End Get
        Set(ByVal value As PhotoBox)
            Me._box = value
        End Set
    End Property
    ''' <summary>
    ''' One comparer is reused; RefreshListView sets its Order and Mode each time before sorting
    ''' box.Items in place.
    ''' </summary>
    Private sorter As New PhotoBoxDataComparer()
    Private mode As GroupMode = GroupMode.AddedDate
    ''' <summary>
    ''' False until Load ends, so CheckedChanged events raised while the form is set up do not
    ''' rebuild the list.
    ''' </summary>
    Private flgOpen As Boolean
    ''' <summary>
    ''' True while the info panel is editable; OK, double-click and Close ask before they discard an
    ''' edit.
    ''' </summary>
    Private flgEdit As Boolean
    Private selectedData As PhotoBoxData

    ''' <summary>
    ''' The image list comes first so the ImageKey set on each item in RefreshListView finds its
    ''' thumbnail.
    ''' </summary>
    Private Sub PhotoBoxForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        CreateImageList()
        RefreshListView()
        RefreshInfo()
        flgOpen = True
    End Sub


    Private Sub CreateImageList()
        ' Each photo has a folder named by its ID; a photo whose folder or thumbnail.jpg is
        ' missing gets no image here.
        Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\stsuku"
        Dim width As Integer = 120
        Dim height As Integer = 120
        Dim padding As Integer = 10

        Me.ImageList1.ColorDepth = ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New Size(width, height)
        Me.ListView1.LargeImageList = Me.ImageList1

        For Each data As PhotoBoxData In Me.box.Items()

            If Directory.Exists(path & "\" & data.ID) AndAlso File.Exists(path & "\" & data.ID & "\thumbnail.jpg") Then
                Dim bmp As System.Drawing.Image
                ' The image needs its stream until it is disposed, so bmp is disposed and the
                ' stream closed below to free thumbnail.jpg. FileStream maps the "\" path.
                Dim fs As New FileStream(path & "\" & data.ID & "\thumbnail.jpg", FileMode.Open, FileAccess.Read)
                bmp = System.Drawing.Image.FromStream(fs)
                Dim thumb As System.Drawing.Image
                thumb = createThumbnail(bmp, width, height, padding)
                ' thumb is not disposed: the ImageList may build its own copy from it only when the
                ' list is first drawn (Mono does).
                Me.ImageList1.Images.Add(data.ID, thumb)
                bmp.Dispose()
                fs.Close()
            End If
        Next

    End Sub
    ''' <summary>
    ''' Fits the image inside w by h less the padding on every side, keeping its aspect ratio,
    ''' centred on white; for a 400x200 image at 120x120 with padding 10, scalew = 100/400 = 0.25
    ''' and scaleh = 100/200 = 0.5, so scale is 0.25, the drawn size is 100x50 and it is drawn at
    ''' (10, 35). A smaller image is scaled up: 50x50 gets scale 2 and is drawn at 100x100.
    ''' </summary>
    Public Function createThumbnail(image As System.Drawing.Image, w As Integer, h As Integer, padding As Integer) As System.Drawing.Image
        Dim thumbnail As New Bitmap(w, h)
        Dim g As Graphics = Graphics.FromImage(thumbnail)
        g.FillRectangle(Brushes.White, 0, 0, w, h)
        'paddingを考慮し、はみ出ない最大の大きさを求める
        Dim scalew As Double = (w - padding * 2) / image.Width
        Dim scaleh As Double = (h - padding * 2) / image.Height
        Dim scale As Double = Math.Min(scalew, scaleh)
        '求めた大きさを利用して描写する位置を算出する
        Dim x As Integer = CInt(image.Width * scale)
        Dim y As Integer = CInt(image.Height * scale)
        ' Integer division centres the drawing; an odd leftover pixel goes to the right or bottom
        ' edge.
        g.DrawImage(image, (w - x) \ 2, (h - y) \ 2, x, y)
        g.Dispose()
        Return thumbnail
    End Function
    Private Sub RefreshListView()
        ' The selection from before the rebuild is read once here and decides which new item is
        ' reselected by ID.
        Dim slctData As PhotoBoxData = Me.selectedData

        ' The old items go first: Mono's ListView lays the icons out again on each Groups.Add and
        ' divides by zero while items still refer to the cleared groups.
        Me.ListView1.Items.Clear()
        Me.ListView1.Groups.Clear()
        Select Case Me.mode
            Case GroupMode.AddedDate

                Me.sorter.Order = SortOrder.Descending
                Me.sorter.Mode = PhotoBoxDataComparer.ComparerMode.AddedDate
                Me.box.Items().Sort(Me.sorter)
                For Each data As PhotoBoxData In Me.box.Items
                    ' Comparing with Nothing tests for the default Date, so undated photos add no
                    ' group; the descending sort makes groups appear newest month first, and every
                    ' photo from one month shares that month's "yyyy/MM" key.
                    If Date.Compare(data.AddedDate, Nothing) <> 0 AndAlso IsNothing(Me.ListView1.Groups(Format(data.AddedDate, "yyyy/MM"))) Then
                        Me.ListView1.Groups.Add(Format(data.AddedDate, "yyyy/MM"), Format(data.AddedDate, "追加日：yyyy/MM"))
                    End If
                Next
                ' The unset-date group is always added last, even when empty; an unset date
                ' formats to the same key as Date.MinValue, so undated items land in it in the
                ' loop below.
                Me.ListView1.Groups.Add(Format(Date.MinValue, "yyyy/MM"), "追加日：(未登録)")

            Case GroupMode.TakenDate

                Me.sorter.Order = SortOrder.Descending
                Me.sorter.Mode = PhotoBoxDataComparer.ComparerMode.TakenDate
                Me.box.Items().Sort(Me.sorter)
                For Each data As PhotoBoxData In Me.box.Items
                    If Date.Compare(data.TakenDate, Nothing) <> 0 AndAlso IsNothing(Me.ListView1.Groups(Format(data.TakenDate, "yyyy/MM"))) Then
                        Me.ListView1.Groups.Add(Format(data.TakenDate, "yyyy/MM"), Format(data.TakenDate, "撮影日：yyyy/MM"))
                    End If
                Next
                Me.ListView1.Groups.Add(Format(Date.MinValue, "yyyy/MM"), "撮影日：(未登録)")

            Case GroupMode.Size

                Me.sorter.Order = SortOrder.Ascending
                Me.sorter.Mode = PhotoBoxDataComparer.ComparerMode.Size
                Me.box.Items().Sort(Me.sorter)
                For Each data As PhotoBoxData In Me.box.Items
                    ' The size setting's string form is both key and header, so groups follow the
                    ' order in which the sorted items first show each setting.
                    If IsNothing(Me.ListView1.Groups(data.Settings.PhotoSizeSet.ToString)) Then
                        Me.ListView1.Groups.Add(data.Settings.PhotoSizeSet.ToString, data.Settings.PhotoSizeSet.ToString)
                    End If
                Next

            ' None sorts by name only; no groups are made and the loop below leaves Group unset.
            Case Else
                Me.sorter.Order = SortOrder.Ascending
                Me.sorter.Mode = PhotoBoxDataComparer.ComparerMode.Name
                Me.box.Items().Sort(Me.sorter)
        End Select

        Me.ListView1.Clear()
        For Each data As PhotoBoxData In Me.box.Items()
            Dim lvi As New ListViewItem()
            lvi.Name = data.ID
            ' The lookups read SubItems(0).Name, which is the item's Name on .NET but not on Mono.
            lvi.SubItems(0).Name = data.ID
            lvi.Text = data.Name
            lvi.ImageKey = data.ID
            ' Each lookup uses the same key format as the group it was built for, so every item
            ' finds its group.
            Select Case mode
                Case GroupMode.AddedDate
                    lvi.Group = Me.ListView1.Groups(Format(data.AddedDate, "yyyy/MM"))
                    lvi.Text = data.Name & vbCrLf & Format(data.AddedDate, "(追加日：yyyy/MM/dd)")
                Case GroupMode.TakenDate
                    lvi.Group = Me.ListView1.Groups(Format(data.TakenDate, "yyyy/MM"))
                    lvi.Text = data.Name & vbCrLf & Format(data.TakenDate, "(撮影日：yyyy/MM/dd)")
                Case GroupMode.Size
                    lvi.Group = Me.ListView1.Groups(data.Settings.PhotoSizeSet.ToString)
            End Select

            If Not (IsNothing(slctData)) AndAlso slctData.ID = data.ID Then
                lvi.Selected = True
            End If

            Me.ListView1.Items.Add(lvi)
        Next

        ' With nothing to choose, OK is turned off.
        If Me.ListView1.Items.Count = 0 Then
            Me.btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the modal dialog; a pending edit is dropped only once the user
    ''' confirms.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Me.ListView1.SelectedItems.Count = 0 Then
            MessageBox.Show("写真を選択してください。", MainForm.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Me.flgEdit Then
            If MessageBox.Show("写真情報の編集中です。" & vbCrLf &
                               "変更内容を破棄して、写真を読み込んでもよろしいですか？", MainForm.AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = vbCancel Then
                Exit Sub
            End If
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Delete key does the same as the delete link: the entry leaves the box, its photo data is
    ''' deleted, the box is saved, and selection and edit state are reset before the panel and list
    ''' are rebuilt.
    ''' </summary>
    Private Sub ListView1_KeyUp(sender As Object, e As KeyEventArgs) Handles ListView1.KeyUp
        If e.KeyCode.Equals(Keys.Delete) AndAlso Me.ListView1.SelectedItems.Count > 0 Then
            ' The ID in SubItems(0).Name, set in RefreshListView, is the key into box.Items.
            Dim selData As PhotoBoxData = Me.box.Items(Me.ListView1.SelectedItems(0).SubItems(0).Name)
            If MessageBox.Show("「" & selData.Name & "」を削除してもよろしいですか？", MainForm.AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.OK Then

                Me.box.Remove(selData)
                CommonMethods.DeletePhotoData(selData)
                CommonMethods.SavePhotoBox(Me.box)
                MessageBox.Show("「" & selData.Name & "」を削除しました。", MainForm.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Me.selectedData = Nothing
                Me.flgEdit = False

                RefreshInfo()
                RefreshListView()

            End If
        End If
    End Sub

    ''' <summary>
    ''' A left double-click on a selected item acts like OK, with the same check for a pending edit.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseDoubleClick
        If Me.ListView1.SelectedItems.Count > 0 AndAlso e.Button = MouseButtons.Left Then

            If Me.ListView1.SelectedItems.Count = 0 Then
                MessageBox.Show("写真を選択してください。", MainForm.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If Me.flgEdit Then
                If MessageBox.Show("写真情報の編集中です。" & vbCrLf &
                               "変更内容を破棄して、写真を読み込んでもよろしいですか？", MainForm.AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = vbCancel Then
                    Exit Sub
                End If
            End If
            Me.DialogResult = DialogResult.OK

        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the button losing its check as well as on the one gaining it, so
    ''' each handler acts only when checked and a switch rebuilds the list once.
    ''' </summary>
    Private Sub rdbAddedDate_CheckedChanged(sender As Object, e As EventArgs) Handles rdbAddedDate.CheckedChanged
        If Me.flgOpen AndAlso Me.rdbAddedDate.Checked Then
            Me.mode = GroupMode.AddedDate
            RefreshListView()
        End If
    End Sub

    Private Sub rdbTakenDate_CheckedChanged(sender As Object, e As EventArgs) Handles rdbTakenDate.CheckedChanged
        If Me.flgOpen AndAlso Me.rdbTakenDate.Checked Then
            Me.mode = GroupMode.TakenDate
            RefreshListView()
        End If
    End Sub

    Private Sub rdbSize_CheckedChanged(sender As Object, e As EventArgs) Handles rdbSize.CheckedChanged
        If Me.flgOpen AndAlso Me.rdbSize.Checked Then
            Me.mode = GroupMode.Size
            RefreshListView()
        End If
    End Sub

    Private Sub rdbNone_CheckedChanged(sender As Object, e As EventArgs) Handles rdbNone.CheckedChanged
        If Me.flgOpen AndAlso Me.rdbNone.Checked Then
            Me.mode = GroupMode.None
            RefreshListView()
        End If
    End Sub

    ''' <summary>
    ''' Any change of selection leaves edit mode; ChangeMode turns off the list while editing, so
    ''' the user cannot move the selection mid-edit.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        If Me.ListView1.SelectedItems.Count > 0 Then
            Me.selectedData = Me.box.Items(Me.ListView1.SelectedItems(0).SubItems(0).Name)
        Else
            Me.selectedData = Nothing
        End If
        flgEdit = False
        RefreshInfo()
    End Sub

    ''' <summary>
    ''' Reads the entry again from the box by ID, so the panel shows the box's current values;
    ''' ChangeMode runs first and the fields are set after it.
    ''' </summary>
    Private Sub RefreshInfo()
        Dim item As PhotoBoxData = Nothing
        If Not IsNothing(Me.selectedData) Then
            item = Me.box.Items(Me.selectedData.ID)
        End If
        ChangeMode()

        If IsNothing(item) Then
            Me.txtName.Clear()
            Me.txtTakenDate.Clear()
            Me.txtMemo.Clear()
            Me.txtAddedDate.Clear()
            Me.txtSize.Clear()
            ' This overrides ChangeMode, which showed the link; with nothing selected there is
            ' nothing to delete.
            Me.lnkDelete.Visible = False
            Me.btnEdit.Enabled = False
        Else
            Me.txtName.Text = item.Name
            ' An unset TakenDate (the default Date value) is below the picker's range, so today is
            ' offered instead, as when the photo is added.
            If item.TakenDate = New Date Then
                Me.dtpTakenDate.Value = Now
            Else
                Me.dtpTakenDate.Value = item.TakenDate
            End If
            Me.txtTakenDate.Text = item.TakenDate.ToLongDateString
            Me.txtMemo.Text = item.Memo
            Me.txtAddedDate.Text = item.AddedDate.ToLongDateString
            Me.txtSize.Text = item.Settings.PhotoSizeSet.ToString
            Me.lnkDelete.Visible = True
            Me.btnEdit.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Edit mode swaps the read-only date text for the date picker and turns off the list so the
    ''' selection stays fixed.
    ''' </summary>
    Private Sub ChangeMode()
        If Me.flgEdit Then
            Me.txtName.ReadOnly = False
            Me.dtpTakenDate.Visible = True
            Me.txtTakenDate.Visible = False
            Me.txtMemo.ReadOnly = False
            Me.btnEdit.Visible = False
            Me.lnkDelete.Visible = False
            Me.btnEditAccept.Visible = True
            Me.btnEditCancel.Visible = True
            Me.ListView1.Enabled = False
        Else
            Me.txtName.ReadOnly = True
            Me.dtpTakenDate.Visible = False
            Me.txtTakenDate.Visible = True
            Me.txtMemo.ReadOnly = True
            Me.btnEdit.Visible = True
            Me.lnkDelete.Visible = True
            Me.btnEditAccept.Visible = False
            Me.btnEditCancel.Visible = False
            Me.ListView1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' btnEdit is enabled only while RefreshInfo shows an entry.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Me.flgEdit = True
        ChangeMode()
        Me.txtName.Focus()
    End Sub

    Private Sub lnkDelete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        ' Reads the first selected item; the link is shown only when RefreshInfo has an entry to
        ' show.
        Dim selData As PhotoBoxData = Me.box.Items(Me.ListView1.SelectedItems(0).SubItems(0).Name)
        If MessageBox.Show("「" & selData.Name & "」を削除してもよろしいですか？", MainForm.AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.OK Then

            Me.box.Remove(selData)
            CommonMethods.DeletePhotoData(selData)
            CommonMethods.SavePhotoBox(Me.box)
            MessageBox.Show("「" & selData.Name & "」を削除しました。", MainForm.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Me.selectedData = Nothing
            Me.flgEdit = False

            RefreshInfo()
            RefreshListView()

        End If
    End Sub

    ''' <summary>
    ''' Reloading from the box throws away whatever was typed into the fields.
    ''' </summary>
    Private Sub btnEditCancel_Click(sender As Object, e As EventArgs) Handles btnEditCancel.Click
        Me.flgEdit = False
        RefreshInfo()
    End Sub

    ''' <summary>
    ''' An empty name is refused and focus goes back to the name box.
    ''' </summary>
    Private Sub btnEditAccept_Click(sender As Object, e As EventArgs) Handles btnEditAccept.Click
        If Me.txtName.Text = "" Then
            MessageBox.Show("保存する写真の名前を入力してください。", MainForm.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.txtName.Focus()
            Exit Sub
        End If
        Dim selData As PhotoBoxData = Me.box.Items(Me.ListView1.SelectedItems(0).SubItems(0).Name)
        ' The entry is taken out before its fields change and added back after, so the box holds
        ' it again with the new values.
        Me.box.Remove(selData)
        selData.Name = Me.txtName.Text
        ' The picker's value is always stored, so a photo with no taken date gets the picker's
        ' default of today once an edit is accepted.
        selData.TakenDate = Me.dtpTakenDate.Value
        selData.Memo = Me.txtMemo.Text
        Me.box.Add(selData)
        ' The photo's own data is written, then the box, so both hold the new values.
        CommonMethods.CreatePhotoData(selData, True)
        CommonMethods.SavePhotoBox(Me.box)
        Me.flgEdit = False

        RefreshListView()
    End Sub

    ''' <summary>
    ''' Close returns Cancel, asking first if an edit would be lost.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        If Me.flgEdit Then
            If MessageBox.Show("写真情報の編集中です。" & vbCrLf &
                               "変更内容を破棄してもよろしいですか？", MainForm.AppTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = vbCancel Then
                Exit Sub
            End If
        End If
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
