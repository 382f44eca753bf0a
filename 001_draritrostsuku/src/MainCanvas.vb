' A photo-cropping canvas built on MainCanvasBase: it shows a scaled copy of an image and lets the
' user mark a crop box. The box is set by dragging, by three clicks (face centre, head top, chin)
' in the passport and auto modes, or by two clicks for tilt correction, and becomes thumbnails, a
' full copy or a printed sheet. The box lives in sPoint and ePoint in display pixels; dividing by
' _scale gives image pixels, and SetImage and GetPhotoBoxData convert between it and the Rect of a
' PhotoBoxData. Mouse handling is a state machine over cond and clickCond. DrawImage reads photo
' sizes, copy counts, spacings and margin from Settings and lays out copies in millimetres in two
' passes that share one placement rule: cut lines first, photos second.
Imports draritro.cmnlib
Imports System.Drawing.Imaging

Public Class MainCanvas
    Inherits MainCanvasBase


    ''' <summary>
    ''' Settings read by the crop, paint and print code here; it stays Nothing until the Settings
    ''' property is assigned, as MainCanvas_Load and SetImage do.
    ''' </summary>
    Protected _localsettings As Settings
    Public Property Settings As Settings
        Get
            Return _localsettings
        End Get
        Set(ByVal value As Settings)
            ' The setter also stores the value in _settings, so code reading that field sees the
            ' same Settings as this class.
            _localsettings = value
            _settings = value
        End Set
    End Property

    ''' <summary>
    ''' Record for the loaded image: file name, display name, taken date, and the crop box kept in
    ''' image pixels with the settings used for it.
    ''' </summary>
    Private _PhotoBoxData As PhotoBoxData
    Public Property PhotoBoxData As PhotoBoxData
        Get
            Return _PhotoBoxData
        End Get
        Set(ByVal value As PhotoBoxData)
            _PhotoBoxData = value
        End Set
    End Property
    ''' <summary>
    ''' Converts the display box to image pixels by dividing by _scale and stores it with the
    ''' current Settings in PhotoBoxData, which must already be set (SetImage does this). Example:
    ''' _scale 0.5, sPoint (50,100) and ePoint (200,300) give Rect (100,200,300,400).
    ''' </summary>
    Public Function GetPhotoBoxData() As PhotoBoxData
        '選択範囲の特定
        PhotoBoxData.Rect = New Rectangle(CInt(sPoint.X / _scale), CInt(sPoint.Y / _scale), CInt((ePoint.X - sPoint.X) / _scale), CInt((ePoint.Y - sPoint.Y) / _scale))
        PhotoBoxData.Settings = Settings
        Return PhotoBoxData
    End Function

    ''' <summary>
    ''' Loads the image through the base class, then either restores a saved record or starts a new
    ''' one. The base load runs first, so the restored box uses the _scale in effect after it. A
    ''' saved Rect is in image pixels, so multiplying by _scale gives the display box, the inverse
    ''' of GetPhotoBoxData: with _scale 0.5, Rect (100,200,300,400) gives sPoint (50,100) and ePoint
    ''' (200,300).
    ''' </summary>
    Public Overloads Sub SetImage(ByVal Filename As String, ByVal newPhotoBoxData As PhotoBoxData)
        MyBase.SetImage(Filename)
        '選択範囲の初期設定

        If Not IsNothing(newPhotoBoxData) Then
            PhotoBoxData = newPhotoBoxData
            ' Saved settings replace the current ones only when the record carries them; otherwise
            ' the Settings already in use stay.
            If Not IsNothing(newPhotoBoxData.Settings) Then
                Settings = newPhotoBoxData.Settings
            End If
            '選択範囲の設定
            sPoint = New Point(CInt(newPhotoBoxData.Rect.Left * _scale), CInt(newPhotoBoxData.Rect.Top * _scale))
            ePoint = New Point(CInt(newPhotoBoxData.Rect.Right * _scale), CInt(newPhotoBoxData.Rect.Bottom * _scale))

            ' This path repaints the box and refreshes the preview before returning; the
            ' new-record path below does neither and leaves sPoint and ePoint unchanged.
            pbxMain.Invalidate()

            MyBase.RefreshPreview()

            Return

        End If

        ' Without a saved record a fresh one gets the full path, the file name without extension
        ' as its Name, and the taken date; Rect and Settings are not set here and are left for
        ' GetPhotoBoxData to fill.
        PhotoBoxData = New PhotoBoxData
        PhotoBoxData.OriginalFileName = Filename
        PhotoBoxData.Name = System.IO.Path.GetFileNameWithoutExtension(Filename)

        PhotoBoxData.TakenDate = GetTakenDate()

    End Sub

    ''' <summary>
    ''' Returns the taken date from the image metadata: the first property item with tag 0x9003
    ''' (EXIF DateTimeOriginal) and type 2 (ASCII) is decoded and parsed. With no such item the
    ''' result is the default DateTime value.
    ''' </summary>
    Private Function GetTakenDate() As DateTime

        Dim takenDate As DateTime
        For Each item As PropertyItem In PropertyItems

            If item.Id = &H9003 And item.Type = 2 Then
                '項目番号36867が該当の日付項目

                Dim dateTakenString As String = System.Text.Encoding.ASCII.GetString(item.Value).Trim(ChrW(0))
                ' The Trim above removes the NUL characters that EXIF ASCII values carry.
                ' ParseExact with a Nothing provider uses the current culture, and text not in the
                ' yyyy:MM:dd HH:mm:ss form throws FormatException, which propagates out of
                ' SetImage.
                takenDate = DateTime.ParseExact(dateTakenString, "yyyy:MM:dd HH:mm:ss", Nothing)
                Exit For

            End If

        Next

        Return takenDate
    End Function

    ''' <summary>
    ''' Crops the selection from the full-resolution image and scales it so its longer side is
    ''' maxSize pixels, keeping the aspect ratio. It needs a selection (cond not None), and the
    ''' caller owns and must dispose the returned Bitmap.
    ''' </summary>
    Public Function thumbnail(Optional maxSize As Integer = 280) As Bitmap
        Dim g As Graphics = Nothing, g2 As Graphics = Nothing
        Try
            If cond = DragCondition.None Then
                Throw New BusinessException("選択範囲が選択されていない可能性があります。" & vbCrLf & "もう一度、範囲を選択してみてください。")
            End If

            ' Same display-to-image conversion as GetPhotoBoxData; a zero width or height makes
            ' the Bitmap constructor below throw ArgumentException.
            Dim r As New Rectangle(CInt(sPoint.X / _scale), CInt(sPoint.Y / _scale), CInt((ePoint.X - sPoint.X) / _scale), CInt((ePoint.Y - sPoint.Y) / _scale))

            Dim nbmp As New Bitmap(r.Width, r.Height)
            g = Graphics.FromImage(nbmp)
            g.DrawImage(_inputBitmap, 0, 0, r, GraphicsUnit.Pixel)
            g.Dispose()

            Dim nbmp2 As Bitmap
            ' Example: a 600x800 crop with maxSize 280 takes the Else branch and becomes
            ' CInt(280*600/800) = 210 by 280. A square crop also takes the Else branch and becomes
            ' maxSize by maxSize.
            If nbmp.Width > nbmp.Height Then
                nbmp2 = New Bitmap(maxSize, CInt((maxSize * nbmp.Height) / nbmp.Width))
            Else
                nbmp2 = New Bitmap(CInt((maxSize * nbmp.Width) / nbmp.Height), maxSize)
            End If
            g2 = Graphics.FromImage(nbmp2)
            g2.DrawImage(nbmp, 0, 0, nbmp2.Width, nbmp2.Height)
            g2.Dispose()
            nbmp.Dispose()

            Return nbmp2

        Catch ex As Exception
            Throw
        Finally
            ' The Finally block releases the Graphics objects when an exception leaves the Try
            ' before their own Dispose calls; the Catch only rethrows.
            If Not IsNothing(g) Then
                g.Dispose()
            End If
            If Not IsNothing(g2) Then
                g2.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns a caller-owned copy of the whole full-resolution image at its own size. Drawing into
    ''' a new Bitmap copies pixels but no metadata, so the property items, except id 20507, are
    ''' copied back through CommonMethods.SetPropertyItem.
    ''' </summary>
    Public Function FullSizeImage() As Bitmap
        Dim g As Graphics = Nothing
        Try
            Dim nbmp As New Bitmap(_inputBitmap.Width, _inputBitmap.Height)
            g = Graphics.FromImage(nbmp)
            g.DrawImage(_inputBitmap, 0, 0, _inputBitmap.Width, _inputBitmap.Height)
            g.Dispose()

            If Not IsNothing(PropertyItems) Then
                For Each item As PropertyItem In PropertyItems
                    If item.Id <> 20507 Then
                        CommonMethods.SetPropertyItem(nbmp, item)
                    End If
                Next
            End If
            Return nbmp

        Catch ex As Exception
            Throw
        Finally
            If Not IsNothing(g) Then
                g.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Renders one print page or its on-screen preview in millimetres: PrintPics copies of the
    ''' size-1 photo and PrintPics2 copies of the size-2 photo, row by row from the top-left of the
    ''' printable area, each with cut lines and an ExtraSpace-mm margin around it. PrintFlag chooses
    ''' corner labels and the red SAMPLE stamp over edge labels. OffSet skips the first OffSet - 1
    ''' positions while keeping their space. Copies that do not fit vertically are dropped without
    ''' an error.
    ''' </summary>
    Public Sub DrawImage(ByVal PrintPageGraphics As Graphics, ByVal PrintableArea As RectangleF, ByVal MarginLeft As Single, ByVal MarginTop As Single, Optional ByVal PrintFlag As Boolean = False, Optional ByVal IsPreview As Boolean = False, Optional ByVal OffSet As Integer = 1)
        Dim g As Graphics = Nothing, pn As Pen = Nothing, nbmp0 As Bitmap = Nothing, nbmp As Bitmap = Nothing, nbmp2 As Bitmap = Nothing

        Try
            ' From here on, coordinates and sizes given to PrintPageGraphics are in millimetres.
            PrintPageGraphics.Clear(Color.White)
            PrintPageGraphics.PageUnit = GraphicsUnit.Millimeter

            If cond = DragCondition.None Then
                Throw New BusinessException("選択範囲が選択されていない可能性があります。" & vbCrLf & "もう一度、範囲を選択してみてください。")
            End If

            '選択範囲の特定
            Dim r As New Rectangle(CInt(sPoint.X / _scale), CInt(sPoint.Y / _scale), CInt((ePoint.X - sPoint.X) / _scale), CInt((ePoint.Y - sPoint.Y) / _scale))

            ' Margin in image pixels: the pixels per mm of the size-1 photo, rounded to a whole
            ' number by CInt before the multiply, times ExtraSpace mm. Example: r.Width 600 and
            ' PhotoSize.Width 30 give 20 px/mm, so ExtraSpace 2 gives 40 px. A width of 615 gives
            ' 20.5, which CInt rounds to 20.
            Dim iExtraSpace As Integer = CInt(r.Width / _localsettings.PhotoSize.Width) * _localsettings.ExtraSpace

            ' Resizing the whole source by the ratio of the two photo heights makes one mm of size
            ' 2 in nbmp0 hold as many pixels as one mm of size 1 in the source. So the same
            ' iExtraSpace fits both crops, as used for r2 below. r2 keeps the vertical framing of
            ' r, takes its width from the size-2 aspect ratio, and is centred on r. Example: size
            ' 1 30x40 mm, size 2 24x30 mm, r = (100,200,600,800) gives dblScale 0.75 and r2 =
            ' (60,150,480,600).
            Dim dblScale As Single = CSng(_localsettings.PhotoSize2.Height / _localsettings.PhotoSize.Height)
            nbmp0 = New Bitmap(CInt(_inputBitmap.Width * dblScale), CInt(_inputBitmap.Height * dblScale))
            g = Graphics.FromImage(nbmp0)
            g.InterpolationMode = Drawing2D.InterpolationMode.High
            g.DrawImage(_inputBitmap, 0, 0, nbmp0.Width, nbmp0.Height)
            g.Dispose()
            Dim r2 As New Rectangle(CInt((r.X + r.Width / 2.0) * dblScale - (r.Height * dblScale * (_localsettings.PhotoSize2.Width / _localsettings.PhotoSize2.Height)) / 2), CInt(r.Y * dblScale), CInt(r.Height * dblScale * (_localsettings.PhotoSize2.Width / _localsettings.PhotoSize2.Height)), CInt(r.Height * dblScale))

            ' Both crops grow by the margin on each side, so the printed cell holds the margin
            ' around the photo. Example: r (100,200,600,800) with 40 px becomes (60,160,680,880).
            r.X -= iExtraSpace : r.Y -= iExtraSpace
            r.Width += (iExtraSpace * 2) : r.Height += (iExtraSpace * 2)

            r2.X -= iExtraSpace : r2.Y -= iExtraSpace
            r2.Width += (iExtraSpace * 2) : r2.Height += (iExtraSpace * 2)

            Dim szMax As Size
            If _localsettings.PrintPics2 = 0 Then
                szMax = New Size(_localsettings.PhotoSize.Width, _localsettings.PhotoSize.Height)
            ElseIf _localsettings.PrintPics = 0 Then
                szMax = New Size(_localsettings.PhotoSize2.Width, _localsettings.PhotoSize2.Height)
            Else
                szMax = New Size(CInt(IIf(_localsettings.PhotoSize2.Width < _localsettings.PhotoSize.Width, _localsettings.PhotoSize.Width, _localsettings.PhotoSize2.Width)), CInt(IIf(_localsettings.PhotoSize2.Height < _localsettings.PhotoSize.Height, _localsettings.PhotoSize.Height, _localsettings.PhotoSize2.Height)))
            End If
            ' A zero from CommonMethods.CalcPics for the size-1 photo with these margins and
            ' spacings stops the page with a message before any photo is drawn.
            If CommonMethods.CalcPics(PrintableArea.Size, _localsettings.PhotoSize, New Point(CInt(MarginLeft), CInt(MarginTop)), _localsettings.ExtraSpace, _localsettings.PeriodSpaceX, _localsettings.PeriodSpaceY, False) = 0 Then
                Throw New BusinessException("印刷可能領域が狭すぎます。もう少し大きい用紙を指定してください。")
            End If

            '写真を切り抜き
            nbmp = New Bitmap(r.Width, r.Height)
            g = Graphics.FromImage(nbmp)
            g.DrawImage(_inputBitmap, 0, 0, r, GraphicsUnit.Pixel)
            g.Dispose()
            ' nbmp2 is made even when PrintPics2 is zero or less, but it is then left blank. The
            ' size-2 branches and the gap-filling test need iPicCount2 < PrintPics2, so a blank
            ' nbmp2 is not placed.
            nbmp2 = New Bitmap(r2.Width, r2.Height)
            If _localsettings.PrintPics2 > 0 Then
                g = Graphics.FromImage(nbmp2)
                g.DrawImage(nbmp0, 0, 0, r2, GraphicsUnit.Pixel)
                g.Dispose()
            End If

            '転写開始
            If Not PrintFlag Then
                ' When PrintFlag is False, the page gets DimGray labels along its edges with the
                ' size name, the file name or both, as the two settings allow.
                If My.Settings.DrawPhotoSize OrElse My.Settings.DrawFileName Then
                    ' PrintSize is passed as page width and height; PrintDirection True swaps
                    ' them.
                    If Not _localsettings.PrintDirection Then
                        DrawEdgeLabels(PrintPageGraphics, _localsettings.PrintSize.Width, _localsettings.PrintSize.Height, CStr(IIf(My.Settings.DrawPhotoSize, _localsettings.PrintSizeSet.ToString, "")), CStr(IIf(My.Settings.DrawFileName, Me.PhotoBoxData.Name, "")))
                    Else
                        DrawEdgeLabels(PrintPageGraphics, _localsettings.PrintSize.Height, _localsettings.PrintSize.Width, CStr(IIf(My.Settings.DrawPhotoSize, _localsettings.PrintSizeSet.ToString, "")), CStr(IIf(My.Settings.DrawFileName, Me.PhotoBoxData.Name, "")))
                    End If
                End If
            End If

            ' When printing, the file name goes in two opposite corners of the printable area
            ' instead.
            If PrintFlag Then
                If My.Settings.DrawFileName Then
                    DrawCornerLabels(PrintPageGraphics, Me.PhotoBoxData.Name, PrintableArea.Top, PrintableArea.Left, PrintableArea.Bottom, PrintableArea.Right)
                End If
            End If

            ' Cell origin: a cell includes the ExtraSpace margin, so subtracting it puts the first
            ' photo's cut edge MarginLeft and MarginTop inside the printable area. Example: Left
            ' 5, MarginLeft 10 and ExtraSpace 2 give x0 13 and the first vertical cut line at 15.
            Dim x0 = PrintableArea.Left - _localsettings.ExtraSpace + MarginLeft
            Dim y0 = PrintableArea.Top - _localsettings.ExtraSpace + MarginTop
            Dim ptFrom As New PointF(0.0, 0.0)
            Dim szOrg As SizeF = New Size(_localsettings.PhotoSize.Width, _localsettings.PhotoSize.Height)
            Dim szOrg2 As SizeF = New Size(_localsettings.PhotoSize2.Width, _localsettings.PhotoSize2.Height)

            ' Cut lines are 0.1 mm wide; blue marks size-1 cells and green marks size-2 cells.
            pn = New Pen(Color.FromArgb(0, 0, 255), 0.1F)

            ' First pass: cut lines only. ptFrom is the offset from x0 and y0, and iMaxHeight is
            ' the tallest cell in the current row. The second pass paints photos over these lines,
            ' so where a photo is opaque only the 2 mm ends outside its cell stay visible.
            Dim iPicCount As Integer = 0, iPicCount2 As Integer = 0
            Dim iMaxHeight As Single = 0
            Dim szNow As SizeF
            ' Size-1 copies come first, then size-2 copies; the loop ends when both counts are met
            ' or a cell would pass the bottom edge.
            While iPicCount < _localsettings.PrintPics OrElse iPicCount2 < _localsettings.PrintPics2
                If iPicCount < _localsettings.PrintPics Then
                    szNow = szOrg
                    pn.Color = Color.FromArgb(0, 0, 255)
                Else
                    szNow = szOrg2
                    pn.Color = Color.FromArgb(0, 127, 0)
                End If
                ' A cell that would pass the right edge starts a new row, unless the gap-filler
                ' rule below places a size-2 copy instead. Example: 90 mm of width, size 1 30x40
                ' mm, size 2 24x30 mm, PeriodSpaceX 2 and MarginLeft equal to ExtraSpace. After
                ' two size-1 copies X is 64; 64+30 is over 90 but 64+24 is within it, so a size-2
                ' copy fills the row.
                If x0 + ptFrom.X - PrintableArea.Left + szNow.Width > PrintableArea.Width Then
                    ' When size 1 is at least as tall as size 2 and wider, a size-2 copy is tried
                    ' in the space left at the end of the row before wrapping, while size-2 copies
                    ' remain. Such a gap filler is counted in iPicCount2.
                    If iPicCount2 < _localsettings.PrintPics2 AndAlso szOrg.Height >= szOrg2.Height AndAlso szOrg.Width > szOrg2.Width Then
                        If x0 + ptFrom.X - PrintableArea.Left + szOrg2.Width <= PrintableArea.Width Then
                            szNow = szOrg2
                            pn.Color = Color.FromArgb(0, 127, 0)
                        Else
                            ' The new row starts below the tallest cell of the finished row plus
                            ' PeriodSpaceY.
                            ptFrom.Y += iMaxHeight + _localsettings.PeriodSpaceY
                            ptFrom.X = 0
                            iMaxHeight = 0
                        End If
                    Else
                        ptFrom.Y += iMaxHeight + _localsettings.PeriodSpaceY
                        ptFrom.X = 0
                        iMaxHeight = 0
                    End If
                End If
                ' A cell that would pass the bottom edge ends the layout; the remaining copies are
                ' not placed on this page.
                If y0 + ptFrom.Y - PrintableArea.Top + szNow.Height > PrintableArea.Height Then
                    Exit While
                End If
                ' OffSet counts positions from 1. With OffSet 3 the first two positions are laid
                ' out but left empty and drawing starts at the third; OffSet 1 draws from the
                ' first.
                If iPicCount + iPicCount2 >= OffSet - 1 Then
                    ' AndAlso binds tighter than OrElse, so lines are drawn when ExtraSpace is
                    ' positive, or when it is zero and the DrawLines setting is on. Each line sits
                    ' on a photo edge, ExtraSpace inside the cell, and runs 2 mm past the cell at
                    ' both ends.
                    If _localsettings.ExtraSpace > 0 OrElse _localsettings.ExtraSpace = 0 AndAlso My.Settings.DrawLines Then
                        '切れ取り線の表示
                        PrintPageGraphics.DrawLine(pn, x0 + ptFrom.X + _localsettings.ExtraSpace, y0 + ptFrom.Y - 2, x0 + ptFrom.X + _localsettings.ExtraSpace, y0 + ptFrom.Y + szNow.Height + (_localsettings.ExtraSpace * 2 + 2))
                        PrintPageGraphics.DrawLine(pn, x0 + ptFrom.X + _localsettings.ExtraSpace + szNow.Width, y0 + ptFrom.Y - 2, x0 + ptFrom.X + _localsettings.ExtraSpace + szNow.Width, y0 + ptFrom.Y + szNow.Height + (_localsettings.ExtraSpace * 2 + 2))
                        PrintPageGraphics.DrawLine(pn, x0 + ptFrom.X - 2, y0 + ptFrom.Y + _localsettings.ExtraSpace, x0 + ptFrom.X + szNow.Width + (_localsettings.ExtraSpace * 2 + 2), y0 + ptFrom.Y + _localsettings.ExtraSpace)
                        PrintPageGraphics.DrawLine(pn, x0 + ptFrom.X - 2, y0 + ptFrom.Y + _localsettings.ExtraSpace + szNow.Height, x0 + ptFrom.X + szNow.Width + (_localsettings.ExtraSpace * 2 + 2), y0 + ptFrom.Y + _localsettings.ExtraSpace + szNow.Height)

                    End If
                End If

                ' The next cell starts the photo width plus PeriodSpaceX to the right. The 2 *
                ' ExtraSpace margin is not added, so with PeriodSpaceX below 2 * ExtraSpace
                ' neighbouring cells overlap and the later photo is drawn over the earlier one's
                ' margin.
                ptFrom.X += szNow.Width + _localsettings.PeriodSpaceX
                If iMaxHeight < szNow.Height Then
                    iMaxHeight = szNow.Height
                End If
                ' A copy counts as size 1 only when its size equals size 1 and size-1 copies
                ' remain. A gap filler, or any copy after the size-1 count is met, counts as size
                ' 2.
                If szNow = szOrg AndAlso iPicCount < _localsettings.PrintPics Then
                    iPicCount += 1
                Else
                    iPicCount2 += 1
                End If
            End While

            ' Second pass: photos. It repeats the first pass's placement decisions step by step,
            ' so each photo lands in the cell its cut lines were drawn for; a change to one loop
            ' must be made to both.
            iPicCount = 0 : iPicCount2 = 0
            ptFrom = New PointF(0.0, 0.0) : iMaxHeight = 0
            Dim nbmpa As Bitmap
            While iPicCount < _localsettings.PrintPics OrElse iPicCount2 < _localsettings.PrintPics2
                If iPicCount < _localsettings.PrintPics Then
                    nbmpa = nbmp
                    szNow = szOrg
                Else
                    nbmpa = nbmp2
                    szNow = szOrg2
                End If
                If x0 + ptFrom.X - PrintableArea.Left + szNow.Width > PrintableArea.Width Then
                    If iPicCount2 < _localsettings.PrintPics2 AndAlso szOrg.Height >= szOrg2.Height AndAlso szOrg.Width > szOrg2.Width Then
                        If x0 + ptFrom.X - PrintableArea.Left + szOrg2.Width <= PrintableArea.Width Then
                            nbmpa = nbmp2
                            szNow = szOrg2
                        Else
                            ptFrom.Y += iMaxHeight + _localsettings.PeriodSpaceY
                            ptFrom.X = 0
                            iMaxHeight = 0
                        End If
                    Else
                        ptFrom.Y += iMaxHeight + _localsettings.PeriodSpaceY
                        ptFrom.X = 0
                        iMaxHeight = 0
                    End If
                End If
                If y0 + ptFrom.Y - PrintableArea.Top + szNow.Height > PrintableArea.Height Then
                    Exit While
                End If

                If iPicCount + iPicCount2 >= OffSet - 1 Then
                    ' The crop, margin included, is stretched to the cell: photo size plus twice
                    ' ExtraSpace in each direction, in mm.
                    PrintPageGraphics.DrawImage(nbmpa, CSng(x0 + ptFrom.X), CSng(y0 + ptFrom.Y), szNow.Width + (_localsettings.ExtraSpace * 2), szNow.Height + (_localsettings.ExtraSpace * 2))

                    ' When printing while MainForm.PrintEnabled() is False, each drawn copy gets a
                    ' red SAMPLE stamp 1 mm inside its photo corner.
                    If PrintFlag AndAlso Not MainForm.PrintEnabled() Then
                        DrawString(PrintPageGraphics, CSng(x0 + ptFrom.X + _localsettings.ExtraSpace), CSng(y0 + ptFrom.Y + _localsettings.ExtraSpace), "SAMPLE")
                    End If

                    ' Size-2 copies get a blue SAMPLE stamp when MainForm.MultiEnabled() is False,
                    ' on screen as well as in print.
                    If nbmpa Is nbmp2 Then
                        If Not MainForm.MultiEnabled() Then
                            DrawStringBlue(PrintPageGraphics, CSng(x0 + ptFrom.X + _localsettings.ExtraSpace), CSng(y0 + ptFrom.Y + _localsettings.ExtraSpace), "SAMPLE")
                        End If
                    End If
                End If

                ptFrom.X += szNow.Width + _localsettings.PeriodSpaceX
                If iMaxHeight < szNow.Height Then
                    iMaxHeight = szNow.Height
                End If
                If szNow = szOrg AndAlso iPicCount < _localsettings.PrintPics Then
                    iPicCount += 1
                Else
                    iPicCount2 += 1
                End If
            End While

        Catch ex As Exception
            Throw
        Finally
            ' The scratch bitmaps, the last Graphics and the pen are released here on success and
            ' on failure; PrintPageGraphics belongs to the caller and is not disposed.
            If Not IsNothing(g) Then
                g.Dispose()
            End If
            If Not IsNothing(pn) Then
                pn.Dispose()
            End If
            If Not IsNothing(nbmp0) Then nbmp0.Dispose()
            If Not IsNothing(nbmp) Then nbmp.Dispose()
            If Not IsNothing(nbmp2) Then nbmp2.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Fills str as a path whose top-left is 1 unit right of and below (x, y), which is 1 mm under
    ''' DrawImage's PageUnit. It is drawn in red unless bsh is given; the font and path are
    ''' disposed, but the brush is not.
    ''' </summary>
    Protected Sub DrawString(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal str As String, Optional ByVal bsh As Brush = Nothing)
        Dim fnt As Font = New Font("Meiryo UI", 10.0F)
        Dim sf As StringFormat = New StringFormat()
        g.MeasureString(str, fnt, 300, sf)
        If bsh Is Nothing Then bsh = Brushes.Red
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        ' libgdiplus (Mono) places text in device pixels whatever PageUnit says; as a path the stamp
        ' lands on its photo. DrawImage draws in mm, so the font's points are turned into mm.
        Dim gp As New Drawing2D.GraphicsPath()
        ' Em size in page units: points / 72 * 25.4 gives mm, so 10 pt becomes about 3.53 mm.
        gp.AddString(str, fnt.FontFamily, fnt.Style, fnt.SizeInPoints / 72.0F * 25.4F, New PointF(x + 1.0F, y + 1.0F), sf)
        g.FillPath(bsh, gp)
        fnt.Dispose()
        gp.Dispose()
    End Sub
    Protected Sub DrawStringBlue(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal str As String)
        Me.DrawString(g, x, y, str, Brushes.Blue)
    End Sub

    ''' <summary>
    ''' ファイル名の追加（謎仕様）
    ''' </summary>
    Protected Sub DrawEdgeLabels(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal sizename As String, ByVal filename As String)

        ' Draws one label twice in DimGray: across the bottom right of the page and down its right
        ' edge. x and y are the page width and height in mm; the text size and the distance from
        ' the page edges come from DrawStringSize and DrawStringMargin.
        Dim sep As String = " - ", strMessage As String, dblsize As Single = 10.0F, dblMargin As Single = 10.0F

        dblsize = My.Settings.DrawStringSize
        dblMargin = My.Settings.DrawStringMargin

        ' The separator is dropped when either part is empty, so a single part prints alone.
        If sizename.Length = 0 OrElse filename.Length = 0 Then
            sep = ""
        End If

        strMessage = sizename & sep & filename

        Dim fnt As Font = New Font("Meiryo UI", dblsize)
        Dim sf As StringFormat = New StringFormat()
        Dim sz As SizeF
        Dim bsh As Brush = Brushes.DimGray
        ' As in DrawString, the text is a path in mm (libgdiplus takes text positions and sizes as
        ' pixels whatever PageUnit says); sz is its drawn size and each label is moved, by a
        ' matrix, so that its drawn top-left corner lands on the point.
        Dim gp As New Drawing2D.GraphicsPath(), b As RectangleF

        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

        gp.AddString(strMessage, fnt.FontFamily, fnt.Style, fnt.SizeInPoints / 72.0F * 25.4F, New PointF(0.0F, 0.0F), sf) : b = gp.GetBounds() : sz = b.Size
        ' The bounds of the drawn path, not the font metrics, place the text. Its right edge ends
        ' sz.Height plus the margin left of the page edge, leaving room for the vertical copy, and
        ' its bottom sits the margin above the bottom. Example: page 210x297, margin 10 and text
        ' 50x4 mm give a box from (146,283) to (196,287).
        gp.Transform(New Drawing2D.Matrix(1, 0, 0, 1, x - sz.Width - sz.Height - dblMargin - b.X, y - sz.Height - dblMargin - b.Y)) : g.FillPath(bsh, gp)

        ' Turned 90° clockwise to read downwards (libgdiplus ignores DirectionVertical in a path).
        gp.Transform(New Drawing2D.Matrix(0, 1, -1, 0, 0, 0)) : b = gp.GetBounds() : sz = b.Size
        ' After the turn the bounds are re-read, and the path is moved so its right edge is the
        ' margin inside the page's right side and its top is the margin below the top. Same
        ' example: the rotated 4x50 box spans (196,10) to (200,60), just right of where the
        ' horizontal label ends at 196.
        gp.Transform(New Drawing2D.Matrix(1, 0, 0, 1, x - sz.Width - dblMargin - b.X, 0.0F + dblMargin - b.Y)) : g.FillPath(bsh, gp)

        fnt.Dispose()
        gp.Dispose()
    End Sub

    ''' <summary>
    ''' 対角にファイル名を表示（新仕様）
    ''' </summary>
    Protected Sub DrawCornerLabels(ByVal g As Graphics, ByVal str As String, ByVal top As Single, ByVal left As Single, ByVal bottom As Single, ByVal right As Single)

        ' Draws str twice in DimGray, the margin inside the top-left and bottom-right corners of
        ' the given rectangle (the printable area, in mm).
        Dim dblsize As Single = 10.0F, dblMargin As Single = 10.0F

        dblsize = My.Settings.DrawStringSize
        dblMargin = My.Settings.DrawStringMargin

        Dim fnt As Font = New Font("Meiryo UI", dblsize)
        Dim sf As StringFormat = New StringFormat()
        Dim sz As SizeF
        Dim bsh As Brush = Brushes.DimGray
        ' A path in mm moved to each corner, as in DrawEdgeLabels.
        Dim gp As New Drawing2D.GraphicsPath(), b As RectangleF

        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

        gp.AddString(str, fnt.FontFamily, fnt.Style, fnt.SizeInPoints / 72.0F * 25.4F, New PointF(0.0F, 0.0F), sf) : b = gp.GetBounds() : sz = b.Size
        ' First copy: the path's bounds are moved to (left + margin, top + margin), then re-read
        ' so the second move is measured from where the path now is.
        gp.Transform(New Drawing2D.Matrix(1, 0, 0, 1, left + dblMargin - b.X, top + dblMargin - b.Y)) : g.FillPath(bsh, gp) : b = gp.GetBounds()
        ' Second copy: its bottom-right lands the margin inside (right, bottom). Example: left 5,
        ' top 5, right 205, bottom 292, margin 10 and text 40x4 mm put the boxes at (15,15) and
        ' (155,278).
        gp.Transform(New Drawing2D.Matrix(1, 0, 0, 1, right - sz.Width - dblMargin - b.X, bottom - sz.Height - dblMargin - b.Y)) : g.FillPath(bsh, gp)

        fnt.Dispose()
        gp.Dispose()

    End Sub

    ''' <summary>
    ''' Finishes mouse actions by state; coordinates are display pixels. Left button: passport and
    ''' auto clicks go Center, Head, Chin, and the chin click computes the box; tilt clicks go
    ''' First, Second; in other states an ongoing move or resize is ended. Right button asks before
    ''' cancelling one of those four modes.
    ''' </summary>
    Private Sub pbxMain_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxMain.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then
            'マウス左押下

            If cond = DragCondition.AutoPassport Then
                'パスポート
                If clickCond = ClickCondition.Center Then
                    '頭頂点

                    MainForm.StatusMessage("[パスポートトリミング] 頭の頂点を決定してください。", False)
                    ' Only X of the first click is kept, as the horizontal centre of the box.
                    xCenter = e.Location.X
                    clickCond = ClickCondition.Head
                    pbxMain.Invalidate()

                ElseIf clickCond = ClickCondition.Head Then
                    'あご頂点

                    MainForm.StatusMessage("[パスポートトリミング] あごの頂点を決定してください。", False)
                    ' Only Y of the second click is kept, as the head top.
                    yHead = e.Location.Y
                    clickCond = ClickCondition.Chin
                    pbxMain.Invalidate()

                ElseIf clickCond = ClickCondition.Chin Then
                    ' A chin click that is not below the head top is ignored, and the state stays
                    ' Chin.
                    If yHead < e.Location.Y Then
                        MainForm.StatusMessage("[パスポートトリミング] パスポートトリミングを適用しました。", False)
                        yChin = e.Location.Y

                        clickCond = ClickCondition.None

                        Dim ChinHeadHeight As Integer = (yChin - yHead)
                        ' The head-to-chin span is taken as 34 of 45 height units, with 4 units of
                        ' space above the head top. Example: span 340 gives photoHeight 450 and
                        ' topSpace 40. With a 35x45 photo the half width is CInt(450/45*35/2) = 175.
                        Dim photoHeight As Integer = CInt(((ChinHeadHeight / 34) * 45))
                        Dim halfWidth As Integer = CInt((((photoHeight / _localsettings.PhotoSize.Height) * _localsettings.PhotoSize.Width)) / 2)
                        Dim topSpace As Integer = CInt(((ChinHeadHeight / 34) * 4))

                        ' The box is centred on xCenter and starts topSpace above the head top.
                        sPoint = New Point(xCenter - halfWidth, yHead - topSpace)
                        ePoint = New Point(xCenter + halfWidth, yHead - topSpace + photoHeight)

                        ' The box is checked against the picture box bounds in display pixels.
                        ' With MovingLimit on, an out-of-bounds box is refused: Undo and RedoClear
                        ' run, cond returns to Created and no SelectedRegionCreated is raised.
                        ' With it off the box is kept and the event is raised after a warning.
                        If sPoint.X < 0 OrElse sPoint.Y < 0 OrElse ePoint.X > pbxMain.Width OrElse ePoint.Y > pbxMain.Height Then
                            If Me.MovingLimit Then
                                MsgBox("選択される範囲が画像の外側にはみ出しているため、パスポートトリミングが適用できませんでした。" & vbCrLf & "頭上や顔の周りに、もう少しスペースがある写真を利用してください。", MsgBoxStyle.Exclamation, MainForm.AppTitle)
                                Undo()
                                ' As after a trial tilt, the refused box is not kept for redo.
                                RedoClear()

                                cond = DragCondition.Created
                                MainForm.StatusMessage("[パスポートトリミング] パスポートトリミングが適用できませんでした。", True)
                            Else
                                MsgBox("パスポートトリミングを適用しましたが、選択範囲が画像の外側にはみ出しています。", MsgBoxStyle.Exclamation, MainForm.AppTitle)

                                cond = DragCondition.Created

                                RaiseEvent SelectedRegionCreated()
                            End If

                        Else

                            cond = DragCondition.Created

                            RaiseEvent SelectedRegionCreated()

                        End If

                        pbxMain.Invalidate()
                    End If
                End If

            ElseIf cond = DragCondition.AutoOriginal Then
                'オート
                If clickCond = ClickCondition.Center Then
                    'オートトリミング

                    MainForm.StatusMessage("[オートトリミング] 頭の頂点を決定してください。", False)
                    ' Auto mode takes the same three clicks as the passport mode; only the
                    ' proportions differ.
                    xCenter = e.Location.X
                    clickCond = ClickCondition.Head
                    pbxMain.Invalidate()

                ElseIf clickCond = ClickCondition.Head Then
                    'オートトリミング

                    MainForm.StatusMessage("[オートトリミング] あごの頂点を決定してください。", False)
                    yHead = e.Location.Y
                    clickCond = ClickCondition.Chin
                    pbxMain.Invalidate()

                ElseIf clickCond = ClickCondition.Chin Then
                    If yHead < e.Location.Y Then
                        MainForm.StatusMessage("[オートトリミング] オートトリミングを適用しました。", False)
                        yChin = e.Location.Y

                        clickCond = ClickCondition.None

                        Dim ChinHeadHeight As Integer = (yChin - yHead)
                        ' Proportions come from settings: the head-to-chin span is AutoFace
                        ' percent of the box height, and the space above the head is AutoTop
                        ' percent. Example: AutoFace 70, AutoTop 10 and span 210 give photoHeight
                        ' 300 and topSpace 30; with a 30x40 photo halfWidth is CInt(112.5) = 112.
                        Dim photoHeight As Integer = CInt(((ChinHeadHeight / My.Settings.AutoFace) * 100))
                        Dim halfWidth As Integer = CInt((((photoHeight / _localsettings.PhotoSize.Height) * _localsettings.PhotoSize.Width)) / 2)
                        Dim topSpace As Integer = CInt(((ChinHeadHeight / My.Settings.AutoFace) * My.Settings.AutoTop))

                        sPoint = New Point(xCenter - halfWidth, yHead - topSpace)
                        ePoint = New Point(xCenter + halfWidth, yHead - topSpace + photoHeight)

                        ' Out-of-bounds boxes are handled as in the passport branch.
                        If sPoint.X < 0 OrElse sPoint.Y < 0 OrElse ePoint.X > pbxMain.Width OrElse ePoint.Y > pbxMain.Height Then
                            If Me.MovingLimit Then
                                MsgBox("選択される範囲が画像の外側にはみ出しているため、オートトリミングが適用できませんでした。" & vbCrLf & "頭上や顔の周りに、もう少しスペースがある写真を利用してください。", MsgBoxStyle.Exclamation, MainForm.AppTitle)
                                Undo()
                                ' As after a trial tilt, the refused box is not kept for redo.
                                RedoClear()

                                cond = DragCondition.Created
                                MainForm.StatusMessage("[オートトリミング] オートトリミングが適用できませんでした。", True)
                            Else
                                MsgBox("オートトリミングを適用しましたが、選択範囲が画像の外側にはみ出しています。", MsgBoxStyle.Exclamation, MainForm.AppTitle)

                                cond = DragCondition.Created

                                RaiseEvent SelectedRegionCreated()
                            End If

                        Else

                            cond = DragCondition.Created

                            RaiseEvent SelectedRegionCreated()

                        End If

                        pbxMain.Invalidate()
                    End If
                End If

            ElseIf cond = DragCondition.TiltModify Then
                '傾き修正
                If clickCond = ClickCondition.First Then
                    '水平傾き制御
                    MainForm.StatusMessage("[傾き補正(水平)] 終点を決定してください。（赤いラインが両眼に対して平行になるように）", False)
                    ' First tilt click: the start point of the reference line.
                    pFirst = e.Location
                    clickCond = ClickCondition.Second
                    pbxMain.Invalidate()

                ElseIf clickCond = ClickCondition.Second Then

                    ' A second click on the same point as the first is ignored, and the state
                    ' stays Second.
                    If pFirst <> e.Location Then
                        '水平傾き制御
                        MainForm.StatusMessage("[傾き補正(水平)] 顔の傾きを補正しました。", False)
                        pSecond = e.Location
                        clickCond = ClickCondition.None
                        cond = DragCondition.Created
                        pbxMain.Invalidate()

                        ' TiltImage gets both points after the state is already back to Created.
                        Me.TiltImage(pFirst, pSecond)


                        ' With tilt correction not enabled the result is a trial: the preview
                        ' shows the tilted image and a message follows, then Undo and RedoClear
                        ' run and the status line is cleared.
                        If MainForm.TiltEnabled = False Then
                            MainForm.picPreview.Image = PreviewImage()

                            MessageBox.Show("[傾き補正(水平)]の適用前に戻ります。", "傾き補正機能（お試し）", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Undo()
                            RedoClear()
                            MainForm.StatusMessage("", False)
                        End If
                    End If

                End If

            ElseIf cond = DragCondition.TiltModifyV Then
                '傾き修正
                If clickCond = ClickCondition.First Then
                    '垂直傾き制御
                    MainForm.StatusMessage("[傾き補正(垂直)] 終点を決定してください。（赤いラインが顔の中心線に平行になるように）", False)
                    ' Vertical tilt follows the same two-click steps as the horizontal one,
                    ' calling TiltImageV instead.
                    pFirst = e.Location
                    clickCond = ClickCondition.Second
                    pbxMain.Invalidate()

                ElseIf clickCond = ClickCondition.Second Then

                    If pFirst <> e.Location Then
                        '垂直傾き制御
                        MainForm.StatusMessage("[傾き補正(垂直)] 顔の傾きを補正しました。", False)
                        pSecond = e.Location
                        clickCond = ClickCondition.None
                        cond = DragCondition.Created
                        pbxMain.Invalidate()

                        Me.TiltImageV(pFirst, pSecond)


                        If MainForm.TiltEnabled = False Then
                            MainForm.picPreview.Image = PreviewImage()

                            MessageBox.Show("[傾き補正(垂直)]の適用前に戻ります。", "傾き補正機能（お試し）", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Undo()
                            RedoClear()
                            MainForm.StatusMessage("", False)
                        End If
                    End If

                End If

            Else

                ' Ends a drag: nothing happens in state None. In any other state the points filled
                ' by GetNewPoints become sPoint and ePoint, cond becomes Created and the preview
                ' is rebuilt.
                Select Case cond
                    Case DragCondition.None
                    Case Else
                        pbxMain.Refresh()
                        Dim g As Graphics = pbxMain.CreateGraphics
                        Dim pn As New Pen(Color.Navy, 1.0F)
                        Dim brdr As New SolidBrush(Color.FromArgb(128, 255, 255, 255))
                        pn.DashStyle = Drawing2D.DashStyle.Dash

                        Dim p As Point, ep As Point
                        GetNewPoints(p, ep)

                        ' Only a move or a resize pushes an undo entry, named for which it was;
                        ' other states end without one.
                        Select Case cond
                            Case DragCondition.Moving
                                cond = DragCondition.Created
                                InsertUndoStack("選択範囲の移動", False, RotateFlipType.RotateNoneFlipNone)
                            Case DragCondition.SizingNE, DragCondition.SizingNW, DragCondition.SizingSE, DragCondition.SizingSW, DragCondition.SizingEast, DragCondition.SizingWest, DragCondition.SizingNorth, DragCondition.SizingSouth
                                cond = DragCondition.Created
                                InsertUndoStack("選択範囲のサイズ変更", False, RotateFlipType.RotateNoneFlipNone)
                        End Select

                        sPoint = p : ePoint = ep
                        cond = DragCondition.Created
                        PreviewPictureBox.Image = PreviewImage()
                        pbxMain.Invalidate()
                        brdr.Dispose() : g.Dispose() : pn.Dispose()

                End Select

            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            'マウス右押下

            If cond = DragCondition.AutoPassport Then
                'パスポート
                If MessageBox.Show("処理を中断してもよろしいですか？", "パスポートトリミング", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                    ' Cancelling resets the click state, returns cond to Created and raises
                    ' SelectedRegionCreated; this handler leaves sPoint and ePoint untouched.
                    MainForm.StatusMessage("[パスポートトリミング] 処理を中断しました。", True)
                    clickCond = ClickCondition.None
                    cond = DragCondition.Created
                    RaiseEvent SelectedRegionCreated()
                    pbxMain.Invalidate()
                End If

            ElseIf cond = DragCondition.AutoOriginal Then
                'オート
                If MessageBox.Show("処理を中断してもよろしいですか？", "オートトリミング", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                    MainForm.StatusMessage("[オートトリミング] 処理を中断しました。", True)
                    clickCond = ClickCondition.None
                    cond = DragCondition.Created
                    RaiseEvent SelectedRegionCreated()
                    pbxMain.Invalidate()
                End If

            ElseIf cond = DragCondition.TiltModify Then
                '水平傾き制御
                If MessageBox.Show("処理を中断してもよろしいですか？", "傾き補正(水平)", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                    MainForm.StatusMessage("[傾き補正(水平)] 処理を中断しました。", True)
                    clickCond = ClickCondition.None
                    cond = DragCondition.Created
                    RaiseEvent SelectedRegionCreated()
                    pbxMain.Invalidate()
                End If

            ElseIf cond = DragCondition.TiltModifyV Then
                '垂直傾き制御
                If MessageBox.Show("処理を中断してもよろしいですか？", "傾き補正(垂直)", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                    MainForm.StatusMessage("[傾き補正(垂直)] 処理を中断しました。", True)
                    clickCond = ClickCondition.None
                    cond = DragCondition.Created
                    RaiseEvent SelectedRegionCreated()
                    pbxMain.Invalidate()
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' SelectedRegionCreated is raised by this class's mouse handling and also relayed from the
    ''' base RegionCreated; SelectedRegionMoved comes only from the base RegionMoved.
    ''' </summary>
    Public Event SelectedRegionCreated()
    Public Event SelectedRegionMoved()

    ''' <summary>
    ''' Paints the reduced image stretched to the display size. When a box exists (cond Created), it
    ''' adds the dimmed surroundings, the box, its margin outline, optional centre lines and eight
    ''' handles. Nothing is painted before an image is loaded.
    ''' </summary>
    Private Sub pbxMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxMain.Paint
        If IsNothing(_inputBitmap) Then Exit Sub

        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.High
        ' _inputMiniBitmap is drawn at _scale times the full image size, so display and full-image
        ' coordinates differ by _scale alone.
        e.Graphics.DrawImage(_inputMiniBitmap, 0, 0, CSng(_scale * _inputBitmap.Width), CSng(_scale * _inputBitmap.Height))

        If cond = DragCondition.Created Then
            Dim pn As New Pen(Color.Navy, CSng(DragLineWidth))
            Dim brdr As New SolidBrush(Color.FromArgb(128, 0, 0, 0))

            '暗い色の枠
            e.Graphics.FillRectangle(brdr, New RectangleF(0, 0, CSng(_inputBitmap.Width * _scale), CSng(sPoint.Y)))
            ' With the band above, four translucent black bands cover the image around the box.
            ' Those below and to the right start one pixel past ePoint, so the box's own right and
            ' bottom edge pixels stay undimmed.
            e.Graphics.FillRectangle(brdr, New RectangleF(0, CSng(ePoint.Y + 1), CSng(_inputBitmap.Width * _scale), CSng(_inputBitmap.Height * _scale - (ePoint.Y + 1))))
            e.Graphics.FillRectangle(brdr, New RectangleF(0, CSng(sPoint.Y), CSng(sPoint.X), CSng(ePoint.Y + 1 - sPoint.Y)))
            e.Graphics.FillRectangle(brdr, New RectangleF(CSng(ePoint.X + 1), CSng(sPoint.Y), CSng(_inputBitmap.Width * _scale - (ePoint.X + 1)), CSng(ePoint.Y + 1 - sPoint.Y)))

            '選択範囲の枠
            pn.DashStyle = Drawing2D.DashStyle.Dash
            e.Graphics.DrawRectangle(pn, sPoint.X, sPoint.Y, ePoint.X - sPoint.X, ePoint.Y - sPoint.Y)

            pn.DashStyle = Drawing2D.DashStyle.Dot
            ' Dotted outline of the print margin: display pixels per mm of photo width, rounded by
            ' CInt, times ExtraSpace, the same rule as iExtraSpace in DrawImage. Example: a 300 px
            ' wide box and PhotoSize.Width 30 give 10 px/mm, so ExtraSpace 2 gives 20 px.
            Dim mini As Integer = CInt((ePoint.X - sPoint.X) / _localsettings.PhotoSize.Width) * _localsettings.ExtraSpace
            e.Graphics.DrawRectangle(pn, sPoint.X - mini, sPoint.Y - mini, ePoint.X - sPoint.X + mini * 2, ePoint.Y - sPoint.Y + mini * 2)

            '中央の目印
            Dim pCenter As New Point(CInt((sPoint.X + ePoint.X) / 2), CInt((sPoint.Y + ePoint.Y) / 2))
            ' _drawHCenter adds the vertical line through the centre X and _drawVCenter the
            ' horizontal line through the centre Y, each spanning the box.
            If _drawHCenter Then e.Graphics.DrawLine(Pens.Red, pCenter.X, sPoint.Y, pCenter.X, ePoint.Y)
            If _drawVCenter Then e.Graphics.DrawLine(Pens.Red, sPoint.X, pCenter.Y, ePoint.X, pCenter.Y)

            'ハンドルの枠
            e.Graphics.FillRectangle(Brushes.White, pCenter.X - DragAreaWidth, sPoint.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)

            ' The handle squares, with the top-middle one filled above, sit on the four corners
            ' and the four edge midpoints; each is DragAreaWidth * 2 + 1 pixels wide and centred
            ' on its point.
            e.Graphics.FillRectangle(Brushes.White, sPoint.X - DragAreaWidth, pCenter.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)
            e.Graphics.FillRectangle(Brushes.White, sPoint.X - DragAreaWidth, sPoint.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)
            e.Graphics.FillRectangle(Brushes.White, sPoint.X - DragAreaWidth, ePoint.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)

            e.Graphics.FillRectangle(Brushes.White, pCenter.X - DragAreaWidth, ePoint.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)

            e.Graphics.FillRectangle(Brushes.White, ePoint.X - DragAreaWidth, pCenter.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)
            e.Graphics.FillRectangle(Brushes.White, ePoint.X - DragAreaWidth, ePoint.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)
            e.Graphics.FillRectangle(Brushes.White, ePoint.X - DragAreaWidth, sPoint.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)

            ' The handles get a 1-pixel solid outline in the box's pen colour.
            pn.DashStyle = Drawing2D.DashStyle.Solid
            pn.Width = 1
            e.Graphics.DrawRectangle(pn, pCenter.X - DragAreaWidth, sPoint.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)

            e.Graphics.DrawRectangle(pn, sPoint.X - DragAreaWidth, pCenter.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)
            e.Graphics.DrawRectangle(pn, sPoint.X - DragAreaWidth, sPoint.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)
            e.Graphics.DrawRectangle(pn, sPoint.X - DragAreaWidth, ePoint.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)

            e.Graphics.DrawRectangle(pn, pCenter.X - DragAreaWidth, ePoint.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)

            e.Graphics.DrawRectangle(pn, ePoint.X - DragAreaWidth, pCenter.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)
            e.Graphics.DrawRectangle(pn, ePoint.X - DragAreaWidth, ePoint.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)
            e.Graphics.DrawRectangle(pn, ePoint.X - DragAreaWidth, sPoint.Y - DragAreaWidth, DragAreaWidth * 2 + 1, DragAreaWidth * 2 + 1)

            brdr.Dispose()
            pn.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Default settings are loaded through the Settings property, so _settings gets them too.
    ''' </summary>
    Protected Sub MainCanvas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings = CommonMethods.LoadDefault()
    End Sub

    ''' <summary>
    ''' The base class's RegionCreated and RegionMoved are passed on as this class's events.
    ''' </summary>
    Private Sub MainCanvas_RegionCreated() Handles MyBase.RegionCreated
        RaiseEvent SelectedRegionCreated()
    End Sub

    Private Sub MainCanvas_RegionMoved() Handles MyBase.RegionMoved
        RaiseEvent SelectedRegionMoved()
    End Sub

End Class
