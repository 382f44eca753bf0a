Imports System.Drawing.Printing
Imports System.IO

''' <summary>
''' Printing through the PDF printer that stands in for a real one, and the layout rules it
''' rests on. Unlicensed here, so prints carry the SAMPLE stamp.
''' </summary>
Public Class PrintTests

    <Fact>
    Public Sub PrintDialogCountsAndPrintsPhotosInRowsToPdf()
        Ui.Run(Sub()
                   Dim folder = PdfFolder(), before = PdfFiles(folder)
                   Dim s = Global.draritro.stsuku.My.MySettings.Default
                   Dim saved = {s.PrinterName, s.PaperName}, wasFree = s.FreeVersion, textSize = s.DrawStringSize
                   Dim form = Ui.StartMainForm()
                   form.FileOpen({Ui.MakePhoto(900, 1200)})
                   Dim counts As String = Nothing, boxes = 0, pages = 0, limit = Now.AddSeconds(30)
                   AddHandler form.PrintDocument1.PrintPage, Sub() pages += 1
                   Dim timer As New Windows.Forms.Timer With {.Interval = 100}
                   AddHandler timer.Tick, Sub()
                       ' Any box here is a fault; answered so that the test ends.
                       For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso TypeOf f IsNot PrintSettingForm).ToList()
                           boxes += 1 : box.DialogResult = DialogResult.OK
                       Next
                       Dim dlg = Application.OpenForms.OfType(Of PrintSettingForm).FirstOrDefault()
                       If dlg Is Nothing OrElse (pages = 0 AndAlso Now < limit) Then Return
                       ' Once its preview has drawn the page the dialog is used, then closed if it stays.
                       If counts IsNot Nothing OrElse pages = 0 Then dlg.Close() : Return
                       counts = dlg.txtPrintName.Text & " " & dlg.txtPaperSize.Text & " " & dlg.tbxPics.Text
                       dlg.cbxPics.SelectedItem = 10
                       dlg.btnUpdate.PerformClick()
                       ' Start position and text size changed after 更新 are taken by OK as well.
                       dlg.nudOffset.Value = 3
                       dlg.nudDrawStringSize.Value = 12
                       ' Printing waits outside the tick, so that the timer still answers boxes.
                       dlg.BeginInvoke(New MethodInvoker(AddressOf dlg.btnOK.PerformClick))
                   End Sub
                   Try
                       s.PrinterName = "PDF" : s.PaperName = "A4"
                       ' Print entries show in the normal edition.
                       Ui.Answer(Sub() form.btnUpgrade.PerformClick(), DialogResult.Yes, DialogResult.OK)
                       timer.Start()
                       form.btnPrint.PerformClick()
                       counts &= " " & s.DrawStringSize
                   Finally
                       timer.Dispose()
                       s.PrinterName = saved(0) : s.PaperName = saved(1) : s.FreeVersion = wasFree : s.DrawStringSize = textSize
                   End Try
                   ' A4 (209.8 x 296.9 mm), 30 x 40 mm photos, margins and spacing 1 mm: 6 per row, 7 rows; text size 12.
                   Assert.Equal("PDF A4 42 12", counts)
                   Assert.Equal(0, boxes)
                   Dim pdf = NewPdf(folder, before)
                   Try
                       ' 10 photos from the third slot on, each stamped in red.
                       Using page = Render(pdf)
                           Assert.Equal("..RRRR/RRRR../......", Slots(page, 100 / 25.4F, 6, 3))
                       End Using
                   Finally
                       File.Delete(pdf)
                   End Try
                   Ui.Answer(AddressOf form.Close, DialogResult.Yes)
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintPrevFormPreviewsAndPrints()
        Ui.Run(Sub()
                   Dim folder = PdfFolder(), before = PdfFiles(folder)
                   Dim form = Ui.StartMainForm()
                   form.FileOpen({Ui.MakePhoto(600, 800)})
                   Dim prev As New PrintPrevForm()
                   ' Its designer sets no document: a caller does.
                   prev.PrintPreviewControl1.Document = form.PrintDocument1
                   Dim pages = 0
                   AddHandler form.PrintDocument1.PrintPage, Sub() pages += 1
                   prev.Show()
                   Dim limit = Now.AddSeconds(20)
                   Do While pages = 0 AndAlso Now < limit
                       Application.DoEvents() : Threading.Thread.Sleep(20)
                   Loop
                   Assert.Equal(1, pages)
                   Assert.Equal(form.AppTitle & " - 印刷のプレビュー", prev.Text)
                   Assert.True(prev.lblSample.Visible)
                   prev.btnPrint.PerformClick()
                   Assert.True(prev.IsDisposed)
                   File.Delete(NewPdf(folder, before))
                   Ui.Answer(AddressOf form.Close, DialogResult.Yes)
               End Sub)
    End Sub

    <Fact>
    Public Sub CalcPicsCountsWhatFitsInRows()
        ' CalcPics' own example: 89 x 127 sheet, 30 x 24 photo, nothing else: 2 per row, 5 rows.
        Assert.Equal(10, CommonMethods.CalcPics(New SizeF(89, 127), New Size(30, 24), PointF.Empty, 0, 0, 0, False))
        ' Landscape: rows run along the height.
        Assert.Equal(10, CommonMethods.CalcPics(New SizeF(127, 89), New Size(30, 24), PointF.Empty, 0, 0, 0, True))
        ' 100 x 127, three 35 x 45 first: one 24 x 30 fills the gap at the end of row 1, two follow the
        ' third 35 x 45 in row 2, four fill row 3.
        Assert.Equal(7, CommonMethods.CalcPics2(New SizeF(100, 127), New Size(35, 45), 3, New Size(24, 30), PointF.Empty, 0, 0, 0, False))
        ' A photo wider than the sheet fits in no row, also as the second size after two 30 x 24.
        Assert.Equal(0, CommonMethods.CalcPics(New SizeF(89, 127), New Size(100, 24), PointF.Empty, 0, 0, 0, False))
        Assert.Equal(0, CommonMethods.CalcPics2(New SizeF(89, 127), New Size(30, 24), 2, New Size(100, 24), PointF.Empty, 0, 0, 0, False))
    End Sub

    <Fact>
    Public Sub DrawImageRefusesSmallPaperLeavesOffsetSlotsBlankAndStampsSample()
        Ui.Run(Sub()
                   Dim form = Ui.StartMainForm()
                   form.FileOpen({Ui.MakePhoto(600, 800)})
                   Dim canvas = Ui.Canvas(form)
                   canvas.Settings.PhotoSizeSet2 = CType(CommonMethods.InitPhotoSize().Items(1), SizeSet)
                   canvas.Settings.PrintPics = 4 : canvas.Settings.PrintPics2 = 1 : canvas.Settings.ExtraSpace = 0
                   canvas.Settings.PeriodSpaceX = 1 : canvas.Settings.PeriodSpaceY = 1
                   Using bmp As New Bitmap(325, 635)
                       bmp.SetResolution(127, 127)
                       Using g = Graphics.FromImage(bmp)
                           Dim tooSmall = Assert.Throws(Of BusinessException)(Sub() canvas.DrawImage(g, New RectangleF(0, 0, 65, 40), 1, 1))
                           Assert.Equal("印刷可能領域が狭すぎます。もう少し大きい用紙を指定してください。", tooSmall.Message)
                           canvas.DrawImage(g, New RectangleF(0, 0, 65, 127), 1, 1, True, False, 3)
                       End Using
                       ' Slots 1 and 2 blank, two 30 x 40 in red, then the 24 x 30 double print in blue.
                       Assert.Equal("../RR/B.", Slots(bmp, 5, 2, 3))
                   End Using
                   Ui.Answer(AddressOf form.Close, DialogResult.Yes)
               End Sub)
    End Sub

    ''' <summary>
    ''' The PDF printer's output folder. Without a printer Mono's preview control blocks on "No
    ''' printers are installed.", so a test stops here first.
    ''' </summary>
    Private Shared Function PdfFolder() As String
        Assert.Contains("PDF", PrinterSettings.InstalledPrinters.Cast(Of String))
        ' cups-pdf writes to ~/PDF of the user in the system's user list, not of $HOME.
        Dim home = File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(f) f(0) = Environment.UserName)(5)
        Return Path.Combine(home, "PDF")
    End Function

    Private Shared Function PdfFiles(folder As String) As String()
        Return If(Directory.Exists(folder), Directory.GetFiles(folder, "*.pdf"), New String() {})
    End Function

    Private Shared Function NewPdf(folder As String, before As String()) As String
        Dim limit = Now.AddSeconds(60)
        Do
            Dim pdf = PdfFiles(folder).Except(before).FirstOrDefault()
            If pdf IsNot Nothing AndAlso File.ReadAllText(pdf).TrimEnd().EndsWith("%%EOF") Then Return pdf
            Assert.True(Now < limit, "no PDF in " & folder)
            Threading.Thread.Sleep(200)
        Loop
    End Function

    Private Shared Function Render(pdf As String) As Bitmap
        Dim png = Path.Combine(Path.GetTempPath(), Path.GetFileNameWithoutExtension(pdf))
        Process.Start(New ProcessStartInfo("pdftoppm", "-r 100 -png -singlefile """ & pdf & """ """ & png & """") With {.UseShellExecute = False}).WaitForExit(60000)
        Dim page As New Bitmap(New MemoryStream(File.ReadAllBytes(png & ".png")))
        File.Delete(png & ".png")
        Return page
    End Function

    ''' <summary>
    ''' One letter per 30 x 40 mm slot, 31 and 41 mm apart from a 1 mm margin, rows split by "/":
    ''' "." blank, "R" a photo with a red stamp, "B" with a blue one, "P" without.
    ''' </summary>
    Private Shared Function Slots(page As Bitmap, pxPerMm As Single, cols As Integer, rows As Integer) As String
        Dim text As New Text.StringBuilder
        For r = 0 To rows - 1
            If r > 0 Then text.Append("/")
            For c = 0 To cols - 1
                Dim filled = 0, red = 0, blue = 0, all = 0
                For y = CInt((1 + r * 41 + 1.5F) * pxPerMm) To CInt((1 + r * 41 + 28) * pxPerMm) Step 2
                    For x = CInt((1 + c * 31 + 1.5F) * pxPerMm) To CInt((1 + c * 31 + 22) * pxPerMm) Step 2
                        Dim p = page.GetPixel(x, y)
                        all += 1
                        If CInt(p.R) + p.G + p.B < 700 Then filled += 1
                        If p.R > 180 AndAlso p.G < 100 AndAlso p.B < 100 Then red += 1
                        If p.B > 180 AndAlso p.R < 100 AndAlso p.G < 100 Then blue += 1
                    Next
                Next
                text.Append(If(filled * 2 < all, ".", If(blue > 5, "B", If(red > 5, "R", "P"))))
            Next
        Next
        Return text.ToString()
    End Function
End Class
