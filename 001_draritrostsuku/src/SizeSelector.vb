''' <summary>
''' A user control that lists named sizes (name, height, width) from the photo-size store or the
''' print-size store, depending on Mode, and lets the user add, edit and delete them. Add and edit
''' open a dialog, then call LoadSizeSet, which refills the list from the store, sorts it and
''' reselects the row by name. Delete removes the entry by name through CommonMethods, saves,
''' reloads and reselects by the old index. Selection changes decide the context menu, whether
''' editing is enabled, and are passed on through the public ItemSelectionChanged event.
''' </summary>
Public Class SizeSelector
    Private appSettings As Settings
    Private listViewItemSorter As ListViewItemComparer
    Private _Mode As SizeSetEnum = SizeSetEnum.PhotoSize
    Public ReadOnly Property SelectedSizeSet As SizeSet
        Get
            If ListView1.SelectedItems.Count = 1 Then
                ' The cells are read in the order name, height, width, which is the order the
                ' SizeSet constructor takes.
                Return New SizeSet(ListView1.SelectedItems.Item(0).SubItems(0).Text, ListView1.SelectedItems.Item(0).SubItems(1).Text, ListView1.SelectedItems.Item(0).SubItems(2).Text)
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property SelectedIndex As Integer
        Get
            If ListView1.SelectedItems.Count = 1 Then
                Return ListView1.SelectedItems.Item(0).Index
            Else
                Return -1
            End If
        End Get
    End Property
    Public Property Mode As SizeSetEnum
        Get
            Return _Mode
        End Get
        Set(ByVal value As SizeSetEnum)
            _Mode = value
        End Set
    End Property
    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        listViewItemSorter = New ListViewItemComparer()
        ' Column 0 is compared as text and columns 1 and 2 as integers, so "100" sorts after "20"
        ' rather than before it.
        listViewItemSorter.ColumnModes = New ListViewItemComparer.ComparerMode() _
            {ListViewItemComparer.ComparerMode.String,
             ListViewItemComparer.ComparerMode.Integer,
             ListViewItemComparer.ComparerMode.Integer}
        ListView1.ListViewItemSorter = listViewItemSorter
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If ComponentModel.LicenseManager.UsageMode <> ComponentModel.LicenseUsageMode.Designtime Then
            appSettings = New Settings
        End If
    End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        listViewItemSorter.Column = e.Column
        ListView1.Sort()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim frm As New SizeAddForm(Mode)
        frm.ShowDialog()
        ' The dialog result is not checked, so the name left in the text box is always used to
        ' reselect a row after the reload.
        LoadSizeSet(frm.txtName.Text)
        frm.Dispose()
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Dim frm As New SizeEditForm(Mode)
        ' Each use of SelectedSizeSet builds a new SizeSet from the currently selected row.
        frm.txtName.Text = SelectedSizeSet.Name
        frm.nudHeight.Value = SelectedSizeSet.Height
        frm.nudWidth.Value = SelectedSizeSet.Width

        frm.ShowDialog()
        LoadSizeSet(frm.txtName.Text)
        frm.Dispose()
    End Sub

    Public Sub LoadSizeSet(Optional ByVal Name As String = "")
        ' Mono's ListView sorts and keeps a selection only once it has a handle, which a list on a
        ' tab page not shown yet lacks.
        Dim handle As IntPtr = ListView1.Handle
        Dim SizeSetCollection As SizeSetCollection
        If Mode = SizeSetEnum.PhotoSize Then
            SizeSetCollection = CommonMethods.LoadPhotoSize()
        Else
            SizeSetCollection = CommonMethods.LoadPrintSize()
        End If
        ListView1.Items.Clear()
        Dim SizeSet As SizeSet
        For Each SizeSet In SizeSetCollection.Items.ToArray()
            ListView1.Items.Add(New ListViewItem(New String() {SizeSet.Name, CStr(SizeSet.Height), CStr(SizeSet.Width)}))

        Next
        ' Three sorts run in turn: by name, then width, then height. The last sort decides the
        ' final order by height, and the earlier sorts affect equal heights only insofar as
        ' ListView.Sort keeps the existing order.
        listViewItemSorter.Column = 0
        listViewItemSorter.Order = SortOrder.Ascending
        ListView1.Sort()
        listViewItemSorter.Column = 2
        listViewItemSorter.Order = SortOrder.Ascending
        ListView1.Sort()
        listViewItemSorter.Column = 1
        listViewItemSorter.Order = SortOrder.Ascending
        ListView1.Sort()
        SetContextMenu()
        ' The item named Name is selected; failing that (an empty Name from a cancelled dialog),
        ' the first item whose text begins with Name, taken in the sorted order just built.
        Dim found As ListViewItem = If(ListView1.FindItemWithText(Name, False, 0, False), ListView1.FindItemWithText(Name))
        If Not IsNothing(found) Then
            SelectSize(found.Index)
        End If
    End Sub
    ''' <summary>
    ''' An index past the end is clamped to the last item. For example, with 4 items, idx 4 becomes
    ''' 3. An empty list is left as it is.
    ''' </summary>
    Private Sub SelectSize(ByVal idx As Integer)

        If ListView1.Items.Count <> 0 Then
            If ListView1.Items.Count <= idx Then
                idx = ListView1.Items.Count - 1
            End If
            ListView1.Items(idx).Selected = True
            ListView1.Items(idx).Focused = True
            ListView1.EnsureVisible(idx)
        End If
    End Sub

    Private Sub 削除DToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除DToolStripMenuItem.Click
        If Not IsNothing(SelectedSizeSet) Then
            If MessageBox.Show("「" + SelectedSizeSet.Name + "」を削除してもよろしいですか？", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
                ' The index is taken before the reload because LoadSizeSet clears the list.
                ' Selecting the same index afterwards picks the row that followed the deleted one,
                ' or the new last row if the last row was deleted.
                Dim idx As Integer = SelectedIndex
                If Mode = SizeSetEnum.PhotoSize Then
                    Dim SizeSetCollection = CommonMethods.LoadPhotoSize()
                    SizeSetCollection.RemoveName(SelectedSizeSet.Name)
                    CommonMethods.SavePhotoSize(SizeSetCollection)
                Else
                    Dim SizeSetCollection = CommonMethods.LoadPrintSize()
                    SizeSetCollection.RemoveName(SelectedSizeSet.Name)
                    CommonMethods.SavePrintSize(SizeSetCollection)
                End If
                LoadSizeSet()
                SelectSize(idx)
            End If
        End If
    End Sub

    Private Sub 編集ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 編集ToolStripMenuItem.Click
        btnEdit.PerformClick()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        btnAdd.PerformClick()
    End Sub

    Private Sub ListView1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseDoubleClick
        If ListView1.SelectedItems.Count = 1 Then
            btnEdit.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Raised with the inner ListView as sender, after the context menu has been updated.
    ''' </summary>
    Public Event ItemSelectionChanged(ByVal sender As Object, ByVal e As ListViewItemSelectionChangedEventArgs)

    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        SetContextMenu()
        RaiseEvent ItemSelectionChanged(sender, e)
    End Sub
    Private Sub SetContextMenu()
        ' Only a single selection gets ContextMenuStrip1 and an enabled edit button. No selection,
        ' or several, get ContextMenuStrip2 instead.
        If ListView1.SelectedItems.Count = 1 Then
            btnEdit.Enabled = True
            ListView1.ContextMenuStrip = ContextMenuStrip1
        Else
            btnEdit.Enabled = False
            ListView1.ContextMenuStrip = ContextMenuStrip2
        End If

    End Sub

End Class
Public Class SizeSet
    Inherits draritro.cmnlib.SizeSetBase

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' The parameters are untyped and converted with CStr and CInt, so numeric text from list cells
    ''' is accepted. Note that the base class receives Size(width, height), the reverse of this
    ''' parameter order.
    ''' </summary>
    Public Sub New(ByVal NewName, ByVal NewHeight, ByVal NewWidth)
        MyBase.New(CStr(NewName), New Drawing.Size(CInt(NewWidth), CInt(NewHeight)))
    End Sub
End Class
''' <summary>
''' A concrete collection type for the base collection, returned by LoadPhotoSize and LoadPrintSize
''' and used here for RemoveName and saving.
''' </summary>
Public Class SizeSetCollection
    Inherits draritro.cmnlib.SizeSetCollectionBase

    Public Sub New()
        MyBase.New()
    End Sub
End Class
