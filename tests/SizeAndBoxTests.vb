''' <summary>The photo box and the size lists, and the settings kept on disk that they rest on.</summary>
Public Class SizeAndBoxTests
    ''' <summary>
    ''' Per-user application data folder; PrintSize.xml, PhotoSize.xml and DefaultSettings.xml are
    ''' deleted from here, so each test starts from the built-in lists and leaves none of its own
    ''' files behind.
    ''' </summary>
    Private Shared ReadOnly AppDir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "stsuku")
    ''' <summary>
    ''' The photo box keeps one folder per entry here, named by the entry's ID, which is what the
    ''' folder checks further down look for.
    ''' </summary>
    Private Shared ReadOnly BoxDir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "stsuku")

    Private Shared Sub DeleteAppFile(name As String)
        If IO.File.Exists(IO.Path.Combine(AppDir, name)) Then IO.File.Delete(IO.Path.Combine(AppDir, name))
    End Sub

    <Fact>
    Public Sub OutputSettingsPaperListAddEditSortDelete()
        Ui.Run(Sub()
            ' Deleting first makes the paper list start as the five built-in sizes that the saved
            ' list below is compared with.
            DeleteAppFile("PrintSize.xml")
            Dim form = Ui.StartMainForm()
            ' The setting form is modal, so its work runs in this handler and the form is closed
            ' at the end by setting Cancel.
            Ui.Answer(Sub() form.tmiSetting.PerformClick(), Sub(f)
                Dim sel = DirectCast(f, SettingForm).SizeSelector1
                Ui.Answer(Sub() sel.ToolStripMenuItem1.PerformClick(), Sub(a)
                    Dim add = DirectCast(a, SizeAddForm)
                    ' SizeSet and Size keep height and width in opposite order: height 210 and
                    ' width 148 here become Size(148, 210).
                    add.txtName.Text = "A5" : add.nudHeight.Value = 210 : add.nudWidth.Value = 148
                    add.btnOK.PerformClick()
                End Sub)
                ' The added size becomes the selection, so the edit entry below works on A5.
                Assert.Equal("A5", sel.SelectedSizeSet.Name)
                Ui.Answer(Sub() sel.編集ToolStripMenuItem.PerformClick(), Sub(e)
                    Dim edit = DirectCast(e, SizeEditForm)
                    Assert.Equal("A5", edit.txtName.Text)
                    edit.txtName.Text = "A5w" : edit.nudWidth.Value = 160
                    edit.btnOK.PerformClick()
                End Sub)
                ' The setting form is still open, so this read from disk shows that adding and
                ' editing are each saved at once.
                Dim saved = CommonMethods.LoadPrintSize()
                Assert.Equal({"L", "DSC", "KG(はがき)", "DSCW", "2L", "A5w"}, saved.Items.Select(Function(s) s.Name))
                Assert.Equal(New Size(160, 210), saved.Items(5).Size)
                Dim widths = Function() sel.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) CInt(i.SubItems(2).Text)).ToArray()
                Ui.Raise(sel.ListView1, "OnColumnClick", New ColumnClickEventArgs(2))
                ' The first click on column 2 sorts widths ascending, a second click on the same
                ' column reverses it; A5w's 160 falls between 152 and 169.
                Assert.Equal({119, 127, 152, 160, 169, 178}, widths())
                Ui.Raise(sel.ListView1, "OnColumnClick", New ColumnClickEventArgs(2))
                Assert.Equal({178, 169, 160, 152, 127, 119}, widths())
                ' The one confirmation box is answered OK, and the selected A5w leaves both the
                ' saved file and the list, which keeps the five built-in sizes.
                Ui.Answer(Sub() sel.削除DToolStripMenuItem.PerformClick(), DialogResult.OK)
                Assert.Equal(-1, CommonMethods.LoadPrintSize().IndexOf("A5w"))
                Assert.Equal(5, sel.ListView1.Items.Count)
                f.DialogResult = DialogResult.Cancel
            End Sub)
            form.Close()
            DeleteAppFile("PrintSize.xml")
        End Sub)
    End Sub

    <Fact>
    Public Sub SizeNamesEmptyOrTakenByAnotherAreRefused()
        Ui.Run(Sub()
            ' With the file gone the built-in photo list is used, in which パスポート and ビザ are
            ' already taken.
            DeleteAppFile("PhotoSize.xml")
            Dim add As New SizeAddForm(SizeSetEnum.PhotoSize)
            add.Show()
            ' Single checks that exactly one box was shown, here for the empty name.
            Assert.Contains("サイズ名称を入力", Ui.Answer(Sub() add.btnOK.PerformClick(), DialogResult.OK).Single())
            add.txtName.Text = "パスポート"
            Assert.Contains("同じ名称のサイズ", Ui.Answer(Sub() add.btnOK.PerformClick(), DialogResult.OK).Single())
            add.Close()
            ' Neither refusal nor closing the add form wrote the photo list.
            Assert.False(IO.File.Exists(IO.Path.Combine(AppDir, "PhotoSize.xml")))
            Dim edit As New SizeEditForm(SizeSetEnum.PhotoSize)
            edit.txtName.Text = "ビザ"
            edit.Show()
            edit.txtName.Text = "パスポート"
            Assert.Contains("同じ名称のサイズ", Ui.Answer(Sub() edit.btnOK.PerformClick(), DialogResult.OK).Single())
            ' A name taken by another entry is refused, while the entry's own name ビザ is accepted
            ' with the new size.
            edit.txtName.Text = "ビザ" : edit.nudHeight.Value = 55 : edit.nudWidth.Value = 50
            edit.btnOK.PerformClick()
            edit.Close()
            Dim saved = CommonMethods.LoadPhotoSize()
            ' The edit replaced ビザ in place, so the list still has five entries, and Size(50, 55)
            ' is width 50 by height 55.
            Assert.Equal(5, saved.Items.Count)
            Assert.Equal(New Size(50, 55), saved.Items(saved.IndexOf("ビザ")).Size)
            DeleteAppFile("PhotoSize.xml")
        End Sub)
    End Sub

    <Fact>
    Public Sub DefaultSettingsKeepTheirSizesAndFeedTheBoxRatio()
        Ui.Run(Sub()
            ' With SizeSet taking height before width, the licence size 30, 24 loads as Size(24,
            ' 30) and the postcard 102, 152 as Size(152, 102).
            CommonMethods.SaveDefault(New Settings(New SizeSet("パスポート", 45, 35), New SizeSet("運転免許証", 30, 24), New SizeSet("KG(はがき)", 102, 152), 4, 2, 1, 3, 3))
            Try
                Dim loaded = CommonMethods.LoadDefault()
                Assert.IsType(Of SizeSet)(loaded.PhotoSizeSet)
                Assert.Equal("パスポート", loaded.PhotoSizeSet.Name)
                Assert.Equal(New Size(24, 30), loaded.PhotoSize2)
                Assert.Equal(New Size(152, 102), loaded.PrintSize)
                Dim form = Ui.StartMainForm()
                form.FileOpen({Ui.MakePhoto(900, 1200)})
                ' The box on a new photo takes the default photo size's ratio: passport 35 wide by
                ' 45 high gives 35 / 45 ≈ 0.778, inside 0.77 to 0.785.
                Dim r = Ui.Canvas(form).GetPhotoBoxData().Rect
                Assert.InRange(r.Width / r.Height, 0.77, 0.785)
                Ui.Answer(Sub() form.Close(), DialogResult.Yes)
            Finally
                ' Finally removes the saved defaults even when an assertion fails, so later tests
                ' do not start with this passport setting.
                DeleteAppFile("DefaultSettings.xml")
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub PhotoBoxSavedThenReopenedAfterRestartRestoresTheRegion()
        Ui.Run(Sub()
            ' As My.Application does; Mono's ListView lays out groups only with visual styles.
            Application.EnableVisualStyles()
            Dim form = Ui.StartMainForm()
            form.FileOpen({Ui.MakePhoto(600, 800, True)})
            Dim canvas = Ui.Canvas(form)
            ' Move the default box, so that the restored one can only come from the box.
            Dim r0 = canvas.GetPhotoBoxData().Rect
            ' k scales photo pixels to the picture box on the 600 pixel wide photo: with a 300
            ' wide box, k is 0.5 and a box centred at (300, 400) is pressed at (150, 200).
            Dim k = canvas.pbxMain.Width / 600
            Dim x = CInt((r0.X + r0.Width \ 2) * k), y = CInt((r0.Y + r0.Height \ 2) * k)
            ' Pressing inside the box, dragging 15 right and 20 down and releasing moves it.
            Ui.Click(canvas.pbxMain, "OnMouseDown", x, y)
            Ui.Click(canvas.pbxMain, "OnMouseMove", x + 15, y + 20)
            Ui.Click(canvas.pbxMain, "OnMouseUp", x + 15, y + 20)
            Dim r1 = canvas.GetPhotoBoxData().Rect
            Assert.NotEqual(r0, r1)
            ' ID and size text are taken before closing, to find the entry again in the new main
            ' window.
            Dim id = canvas.PhotoBoxData.ID, size = canvas.Settings.PhotoSizeSet.ToString()
            Ui.Answer(Sub() form.tmiBoxSave.PerformClick(), Sub(f)
                Dim dlg = DirectCast(f, PhotoBoxAddForm)
                dlg.txtName.Text = ""
                Assert.Contains("名前を入力", Ui.Answer(Sub() dlg.btnOK.PerformClick(), DialogResult.OK).Single())
                dlg.txtName.Text = "BoxTest" : dlg.txtMemo.Text = "memo"
                dlg.btnOK.PerformClick()
            End Sub)
            form.Close()

            ' A fresh main window stands for a restart, so the region can only come from the saved
            ' entry.
            form = Ui.StartMainForm()
            Ui.Answer(Sub() form.tmiBoxOpen.PerformClick(), Sub(f)
                Dim pf = DirectCast(f, PhotoBoxForm)
                Assert.Equal(120, pf.ImageList1.Images(id).Width)
                ' Grouping by size makes each group header the size's text.
                pf.rdbSize.Checked = True
                Dim item = pf.ListView1.Items(id)
                Assert.Equal(size, item.Group.Header)
                ' Selecting the item fills the memo box from the saved entry.
                item.Selected = True
                Assert.Equal("memo", pf.txtMemo.Text)
                pf.btnOK.PerformClick()
            End Sub)
            canvas = Ui.Canvas(form)
            ' The opened entry gets its own tab, named after the entry.
            Assert.Equal("BoxTest", form.TabControl.SelectedTab.Text)
            Assert.Equal(r1, canvas.GetPhotoBoxData().Rect)
            Assert.Equal(size, canvas.Settings.PhotoSizeSet.ToString())
            Ui.Answer(Sub() form.Close(), DialogResult.Yes)
            ' Removing the entry from the saved list and deleting its data leaves the box as it
            ' was.
            Dim box = CommonMethods.LoadPhotoBox()
            box.Remove(id)
            CommonMethods.SavePhotoBox(box)
            CommonMethods.DeletePhotoData(canvas.PhotoBoxData)
        End Sub)
    End Sub

    <Fact>
    Public Sub PhotoBoxEditRefusesEmptyNameDeleteRemovesFolderAndGoneFoldersAreDropped()
        Ui.Run(Sub()
            Dim box = CommonMethods.LoadPhotoBox()
            ' Keep has no taken date, as in the form's "(未登録)" group.
            Dim keep As New PhotoBoxData With {.Name = "Keep", .Settings = New Settings}
            Dim gone As New PhotoBoxData With {.Name = "Gone", .TakenDate = Now, .Settings = New Settings}
            For Each d In {keep, gone}
                d.Image = New Bitmap(60, 80) : d.Thumbnail = New Bitmap(30, 40)
                CommonMethods.CreatePhotoData(d)
                box.Add(d)
            Next
            CommonMethods.SavePhotoBox(box)
            ' Gone's folder is removed behind the list's back; on reload the entry whose folder is
            ' missing is left out.
            IO.Directory.Delete(IO.Path.Combine(BoxDir, gone.ID), True)
            box = CommonMethods.LoadPhotoBox()
            Assert.Equal(-1, box.IndexOf(gone.ID))
            Dim pf As New PhotoBoxForm With {.box = box}
            pf.Show()
            pf.ListView1.Items(keep.ID).Selected = True
            pf.btnEdit.PerformClick()
            pf.txtName.Text = ""
            ' An empty name is refused with one box; after "Kept" is accepted the change is on
            ' disk at once.
            Assert.Contains("名前を入力", Ui.Answer(Sub() pf.btnEditAccept.PerformClick(), DialogResult.OK).Single())
            pf.txtName.Text = "Kept"
            pf.btnEditAccept.PerformClick()
            Assert.Equal("Kept", CommonMethods.LoadPhotoBox().Items(keep.ID).Name)
            pf.ListView1.Items(keep.ID).Selected = True
            ' Deleting shows two boxes, both answered OK, and removes the entry and its folder.
            Ui.Answer(Sub() Ui.Raise(pf.lnkDelete, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(pf.lnkDelete.Links(0))), DialogResult.OK, DialogResult.OK)
            pf.Close()
            Assert.Equal(-1, CommonMethods.LoadPhotoBox().IndexOf(keep.ID))
            Assert.False(IO.Directory.Exists(IO.Path.Combine(BoxDir, keep.ID)))
        End Sub)
    End Sub
End Class
