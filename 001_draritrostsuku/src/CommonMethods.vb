' Keeps the app's size presets, default settings and photo box on disk as XML, and returns
' built-in presets or new objects when a file is missing. Presets and settings live under the
' user's application-data folder. The photo box lives under the documents folder, as an index file
' plus one folder per photo ID. LoadPhotoBox lists only entries whose folder holds both JPEGs,
' which CreatePhotoData writes. The layout methods count how many photos fit on a sheet by placing
' them row by row.
Imports draritro.cmnlib
Imports System.IO
Imports System.Xml.Serialization
Imports System.Drawing
Imports System.Drawing.Imaging

Public Class CommonMethods
#Region "プリントサイズ"
    ''' <summary>
    ''' Built-in print-size presets, used by LoadPrintSize when no PrintSize.xml exists; a new
    ''' collection is built on each call, so callers can change it freely.
    ''' </summary>
    Public Shared Function InitPrintSize() As SizeSetCollection
        Dim PrintSize As New SizeSetCollection
        PrintSize.Add(New SizeSet("L", 89, 127))
        PrintSize.Add(New SizeSet("DSC", 89, 119))
        PrintSize.Add(New SizeSet("KG(はがき)", 102, 152))
        PrintSize.Add(New SizeSet("DSCW", 127, 169))
        PrintSize.Add(New SizeSet("2L", 127, 178))
        Return PrintSize
    End Function

    ''' <summary>
    ''' Built-in photo-size presets, used by LoadPhotoSize when no PhotoSize.xml exists; like
    ''' InitPrintSize, it builds a fresh collection on each call.
    ''' </summary>
    Public Shared Function InitPhotoSize() As SizeSetCollection
        Dim PhotoSize As New SizeSetCollection
        'すでにあるプリセットを選択して登録
        PhotoSize.Add(New SizeSet("履歴書", 40, 30))
        PhotoSize.Add(New SizeSet("運転免許証", 30, 24))
        PhotoSize.Add(New SizeSet("パスポート", 45, 35))
        PhotoSize.Add(New SizeSet("国際免許証", 50, 40))
        PhotoSize.Add(New SizeSet("ビザ", 50, 50))
        Return PhotoSize
    End Function

    ''' <summary>
    ''' Reads %AppData%\stsuku\PhotoSize.xml, which SavePhotoSize writes; SizeSet is passed as an
    ''' extra type so the collection's items deserialize; a malformed file raises from Deserialize
    ''' instead of falling back to the presets.
    ''' </summary>
    Public Shared Function LoadPhotoSize() As SizeSetCollection
        Dim appPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

        If File.Exists(appPath & "\stsuku\PhotoSize.xml") Then
            'XmlSerializerオブジェクトを作成
            Dim serializer As _
                New XmlSerializer(GetType(SizeSetCollection),
                    New Type() {GetType(SizeSet)})
            'ファイルを開く
            Using fs As New FileStream(appPath & "\stsuku\PhotoSize.xml", FileMode.Open, FileAccess.Read)
                '読み込んで逆シリアル化する
                Dim result As SizeSetCollection = DirectCast(serializer.Deserialize(fs), SizeSetCollection)
                '閉じる
                fs.Close()
                ' Returning from inside Using still disposes the stream.
                Return result
            End Using
        Else
            Return InitPhotoSize()
        End If
    End Function

    ''' <summary>
    ''' Overwrites PhotoSize.xml in full (FileMode.Create truncates), so the saved collection
    ''' replaces every earlier entry.
    ''' </summary>
    Public Shared Sub SavePhotoSize(photoSize As SizeSetCollection)
        Dim appPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        'XmlSerializerオブジェクトを作成
        Dim serializer As _
            New XmlSerializer(GetType(SizeSetCollection),
                New Type() {GetType(SizeSet)})
        ' FileStream does not create missing folders, so the stsuku folder must exist before the
        ' file is opened.
        If Not Directory.Exists(appPath & "\stsuku") Then
            Directory.CreateDirectory(appPath & "\stsuku")
        End If
        'ファイルを開く
        Dim fs As New FileStream(appPath & "\stsuku\PhotoSize.xml", FileMode.Create, FileAccess.Write)

        'シリアル化し、XMLファイルに保存する
        serializer.Serialize(fs, photoSize)
        '閉じる
        fs.Close()
    End Sub

    ''' <summary>
    ''' Same scheme as LoadPhotoSize, for PrintSize.xml, falling back to InitPrintSize.
    ''' </summary>
    Public Shared Function LoadPrintSize() As SizeSetCollection
        Dim appPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

        If File.Exists(appPath & "\stsuku\PrintSize.xml") Then
            'XmlSerializerオブジェクトを作成
            Dim serializer As _
                New XmlSerializer(GetType(SizeSetCollection),
                    New Type() {GetType(SizeSet)})
            'ファイルを開く
            Using fs As New FileStream(appPath & "\stsuku\PrintSize.xml", FileMode.Open, FileAccess.Read)
                '読み込んで逆シリアル化する
                Dim result As SizeSetCollection = DirectCast(serializer.Deserialize(fs), SizeSetCollection)
                '閉じる
                fs.Close()
                Return result
            End Using
        Else
            Return InitPrintSize()
        End If
    End Function

    ''' <summary>
    ''' Same scheme as SavePhotoSize, writing PrintSize.xml read back by LoadPrintSize.
    ''' </summary>
    Public Shared Sub SavePrintSize(PrintSize As SizeSetCollection)
        Dim appPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        'XmlSerializerオブジェクトを作成
        Dim serializer As _
            New XmlSerializer(GetType(SizeSetCollection),
                New Type() {GetType(SizeSet)})
        If Not Directory.Exists(appPath & "\stsuku") Then
            Directory.CreateDirectory(appPath & "\stsuku")
        End If
        'ファイルを開く
        Dim fs As New FileStream(appPath & "\stsuku\PrintSize.xml", FileMode.Create, FileAccess.Write)

        'シリアル化し、XMLファイルに保存する
        serializer.Serialize(fs, PrintSize)
        '閉じる
        fs.Close()
    End Sub
#End Region

#Region "Default"
    ''' <summary>
    ''' Returns a default-constructed Settings when DefaultSettings.xml has not been saved yet.
    ''' </summary>
    Public Shared Function LoadDefault() As Settings
        Dim appPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

        If File.Exists(appPath & "\stsuku\DefaultSettings.xml") Then
            'XmlSerializerオブジェクトを作成
            Dim serializer As _
                New XmlSerializer(GetType(Settings))
            'ファイルを開く
            Using fs As New FileStream(appPath & "\stsuku\DefaultSettings.xml", FileMode.Open, FileAccess.Read)
                '読み込んで逆シリアル化する
                Dim result As Settings = DirectCast(serializer.Deserialize(fs), Settings)
                '閉じる
                fs.Close()
                Return result
            End Using
        Else
            Return New Settings
        End If
    End Function

    Public Shared Sub SaveDefault(settings As Settings)
        Dim appPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        'XmlSerializerオブジェクトを作成
        Dim serializer As _
            New XmlSerializer(GetType(Settings))
        If Not Directory.Exists(appPath & "\stsuku") Then
            Directory.CreateDirectory(appPath & "\stsuku")
        End If
        'ファイルを開く
        Dim fs As New FileStream(appPath & "\stsuku\DefaultSettings.xml", FileMode.Create, FileAccess.Write)

        'シリアル化し、XMLファイルに保存する
        serializer.Serialize(fs, settings)
        '閉じる
        fs.Close()
    End Sub
#End Region

#Region "PhotoBox"
    ''' <summary>
    ''' Reads the photo box index from Documents\stsuku\PhotoBox.xml, a different root from the size
    ''' and settings files.
    ''' </summary>
    Public Shared Function LoadPhotoBox() As PhotoBox
        Dim appPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\stsuku"

        If File.Exists(appPath & "\PhotoBox.xml") Then
            'XmlSerializerオブジェクトを作成
            Dim serializer As _
                New XmlSerializer(GetType(PhotoBox))
            'ファイルを開く
            Using fs As New FileStream(appPath & "\PhotoBox.xml", FileMode.Open, FileAccess.Read)
                '読み込んで逆シリアル化する
                Dim box As PhotoBox = DirectCast(serializer.Deserialize(fs), PhotoBox)
                ' A new PhotoBox is filled, not the deserialized one returned, so entries failing
                ' the checks below drop out; the next SavePhotoBox then writes the shorter list.
                Dim result As New PhotoBox
                '閉じる
                fs.Close()
                ' An entry stays only if the folder named by its ID holds both image.jpg and
                ' thumbnail.jpg; an ID whose folder has only image.jpg is skipped.
                For Each item As PhotoBoxData In box.Items
                    If Not Directory.Exists(appPath & "\" & item.ID) Then Continue For
                    If Not File.Exists(appPath & "\" & item.ID & "\image.jpg") Then Continue For
                    If Not File.Exists(appPath & "\" & item.ID & "\thumbnail.jpg") Then Continue For
                    result.Add(item)
                Next
                Return result
            End Using
        Else
            Return New PhotoBox
        End If
    End Function

    ''' <summary>
    ''' Writes only the index; each photo's JPEGs and PhotoBoxData.xml are written separately by
    ''' CreatePhotoData.
    ''' </summary>
    Public Shared Sub SavePhotoBox(box As PhotoBox)
        Dim appPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\stsuku"
        'XmlSerializerオブジェクトを作成
        Dim serializer As _
            New XmlSerializer(GetType(PhotoBox))
        If Not Directory.Exists(appPath) Then
            Directory.CreateDirectory(appPath)
        End If
        'ファイルを開く
        Dim fs As New FileStream(appPath & "\PhotoBox.xml", FileMode.Create, FileAccess.Write)

        'シリアル化し、XMLファイルに保存する
        serializer.Serialize(fs, box)
        '閉じる
        fs.Close()
    End Sub

    ''' <summary>
    ''' Writes one photo into its own folder named by data.ID. With InfoOnly True, only
    ''' PhotoBoxData.xml is rewritten and any existing JPEGs are kept.
    ''' </summary>
    Public Shared Sub CreatePhotoData(data As PhotoBoxData, Optional InfoOnly As Boolean = False)
        Dim appPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\stsuku\" & data.ID
        'XmlSerializerオブジェクトを作成
        Dim serializer As _
            New XmlSerializer(GetType(PhotoBoxData))
        If Not Directory.Exists(appPath) Then
            Directory.CreateDirectory(appPath)
        End If
        If Not InfoOnly Then
            ' The JPEG files are written through FileStream, which maps the "\" paths the way the
            ' other managed file calls here do (under Mono, GDI+'s Save(path) does not).
            Dim ThumbPath As String = appPath & "\thumbnail.jpg"
            Using ts As New FileStream(ThumbPath, FileMode.Create, FileAccess.Write)
                ' Both JPEGs are encoded at quality 95 with the encoder found by MIME type.
                data.Thumbnail.Save(ts, GetImageCodecInfo("image/jpeg"), GetEncoderParameters(95))
            End Using
            Dim ImagePath As String = appPath & "\image.jpg"
            Using ims As New FileStream(ImagePath, FileMode.Create, FileAccess.Write)
                data.Image.Save(ims, GetImageCodecInfo("image/jpeg"), GetEncoderParameters(95))
            End Using
        End If
        ' Set on the caller's object before serializing, so the object and the XML hold the same
        ' time; this also happens when InfoOnly is True.
        data.AddedDate = DateTime.Now
        ' Opened only now, so a failed JPEG save leaves the previous PhotoBoxData.xml as it was.
        'ファイルを開く
        Dim fs As New FileStream(appPath & "\PhotoBoxData.xml", FileMode.Create, FileAccess.Write)
        'シリアル化し、XMLファイルに保存する
        serializer.Serialize(fs, data)
        '閉じる
        fs.Close()
    End Sub

    ''' <summary>
    ''' Removes the photo's folder and everything in it, but leaves the PhotoBox index alone;
    ''' LoadPhotoBox drops the entry on the next load because its folder is gone.
    ''' </summary>
    Public Shared Sub DeletePhotoData(data As PhotoBoxData)
        Dim appPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\stsuku\" & data.ID
        If Directory.Exists(appPath) Then Directory.Delete(appPath, True)
    End Sub

    ''' <summary>
    ''' Builds a set holding a single Quality parameter; the value is widened to Long because the
    ''' Quality encoder parameter takes a long value.
    ''' </summary>
    Public Shared Function GetEncoderParameters(ByVal quality As Integer) As EncoderParameters
        Dim _EncoderParameters As New EncoderParameters(1)
        Dim _EncoderParam As New EncoderParameter(Encoder.Quality, CLng(quality))
        _EncoderParameters.Param(0) = _EncoderParam

        Return _EncoderParameters
    End Function

    ''' <summary>
    ''' Returns the first installed encoder whose MIME type equals the argument exactly, or Nothing
    ''' when none matches.
    ''' </summary>
    Public Shared Function GetImageCodecInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim infos() As ImageCodecInfo = ImageCodecInfo.GetImageEncoders()
        Dim info As ImageCodecInfo
        For Each info In infos
            If info.MimeType = mimeType Then
                Return info
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Copies one property item (EXIF) onto bmp. libgdiplus (Mono) sets no property item on a bitmap
    ''' it made itself; the image is then written without it.
    ''' </summary>
    Public Shared Sub SetPropertyItem(ByVal bmp As Bitmap, ByVal item As PropertyItem)
        ' Only NotSupportedException is swallowed; any other exception from SetPropertyItem
        ' reaches the caller.
        Try
            bmp.SetPropertyItem(item)
        Catch ex As NotSupportedException
        End Try
    End Sub
#End Region

#Region "印刷"
    ''' <summary>
    ''' The printable area in hundredths of an inch. Mono reports it empty; the whole paper is the
    ''' area then.
    ''' </summary>
    Public Shared Function GetPrintableArea(ByVal pageSettings As Printing.PageSettings) As RectangleF
        If pageSettings.PrintableArea.IsEmpty Then
            Return New RectangleF(0, 0, pageSettings.PaperSize.Width, pageSettings.PaperSize.Height)
        End If
        Return pageSettings.PrintableArea
    End Function
#End Region

#Region "計算High"
    ''' <summary>
    ''' Simulates placing same-size photos left to right in rows and returns how many fit. With
    ''' direction False, rows are limited by printSize.Width and columns by Height; with True, the
    ''' two are swapped. Example: print 100x150, photo 30x40, margin (5,5), spacing 2 and 2,
    ''' direction False: three fit per row (5+64+30=99), rows start at Y 0, 42 and 84, and Y 126
    ''' fails (171&gt;150), giving 9.
    ''' </summary>
    Public Shared Function CalcPics(printSize As SizeF, photoSize As Size,
                                    margin As PointF, extraSpace As Integer,
                                    periodSpaceX As Integer, periodSpaceY As Integer,
                                    direction As Boolean) As Integer
        'direction==false 縦にならべる
        '印刷位置
        Dim baseP As New Point(0, 0)
        '印刷枚数
        Dim SetAmount As Integer = 0
        Dim maxHeight As Single
        ' Any exception during the count returns 0.
        Try
            Do While True
                '改行処理
                If (margin.X + baseP.X + photoSize.Width) > IIf(direction = False, printSize.Width, printSize.Height) Then
                    '改行  次の行へ行く
                    baseP.Y += (maxHeight + periodSpaceY)
                    ' A new row starts at the left edge and below the tallest photo of the
                    ' previous row plus periodSpaceY.
                    baseP.X = 0
                    maxHeight = 0
                End If
                '終了　はみ出た
                If (margin.Y + baseP.Y + photoSize.Height) > IIf(direction = True, printSize.Width, printSize.Height) OrElse (margin.X + baseP.X + photoSize.Width) > IIf(direction = False, printSize.Width, printSize.Height) Then Exit Do
                ' Reaching here means the photo fits at baseP; the width test in the exit check
                ' above stops the loop when a photo is wider than a whole row, since breaking rows
                ' again would never make room.
                baseP.X += (photoSize.Width + periodSpaceX)
                If maxHeight < photoSize.Height Then
                    maxHeight = photoSize.Height
                End If
                SetAmount += 1
            Loop
            Return SetAmount
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same row layout as CalcPics, but the first amount photos use photoSize and the rest use
    ''' photoSize2; only the count of photoSize2 placements is returned.
    ''' </summary>
    Public Shared Function CalcPics2(printSize As SizeF, photoSize As Size,
                                     amount As Integer, photoSize2 As Size,
                                     margin As PointF, extraSpace As Integer,
                                     periodSpaceX As Integer, periodSpaceY As Integer,
                                     direction As Boolean) As Integer
        'direction==false 縦にならべる
        '印刷位置
        Dim baseP As New Point(0, 0)
        '印刷枚数
        Dim SetAmount As Integer = 0
        ' Counts photos placed at photoSize2, whether after the first amount or in a row-end gap.
        Dim SetAmount2 As Integer = 0
        ' tmp is the size tried this step and isSet2 says which counter and advance apply once it
        ' is placed.
        Dim tmp As SizeF
        Dim isSet2 As Boolean
        Dim maxHeight As Single
        Try
            Do While True
                ' The size is chosen again on each pass, so after a gap placement the next photo
                ' goes back to photoSize while fewer than amount have been placed.
                If SetAmount < amount Then
                    tmp = photoSize
                    isSet2 = False
                Else
                    tmp = photoSize2
                    isSet2 = True
                End If
                '改行処理
                If (margin.X + baseP.X + tmp.Width) > IIf(direction = False, printSize.Width, printSize.Height) Then
                    '1個目のみ小さすぎない場合
                    If photoSize.Height >= photoSize2.Height AndAlso
                        photoSize.Width > photoSize2.Width AndAlso
                        (margin.X + baseP.X + photoSize2.Width) <= IIf(direction = False, printSize.Width, printSize.Height) Then
                        ' When photoSize is strictly wider and at least as tall as photoSize2 and
                        ' only photoSize2 fits at the end of the row, it goes there instead of
                        ' breaking the row. Example, print 100x150, no margin or spacing: two
                        ' 40x40 photos reach X=80, and a 20x20 photo then fills 80 to 100.
                        tmp = photoSize2
                        isSet2 = True
                    Else
                        '改行  次の行へ行く
                        baseP.Y += (maxHeight + periodSpaceY)
                        baseP.X = 0
                        ' The next row's height is taken from the photos placed on it.
                        maxHeight = 0
                    End If
                End If
                '終了　はみ出た
                If (margin.Y + baseP.Y + tmp.Height) > IIf(direction = True, printSize.Width, printSize.Height) OrElse (margin.X + baseP.X + tmp.Width) > IIf(direction = False, printSize.Width, printSize.Height) Then Exit Do
                ' The position advances by the size actually placed, and maxHeight keeps the
                ' tallest photo in the current row. Continuing the example with amount 10: rows at
                ' Y 0, 40 and 80 each take two first-size photos and one gap photo. At Y 120 the
                ' 40-high first size overflows (160>150), so the loop ends and returns 3, although
                ' a 20-high photo would still fit.
                If isSet2 = False Then
                    baseP.X += (photoSize.Width + periodSpaceX)
                    If maxHeight < photoSize.Height Then
                        maxHeight = photoSize.Height
                    End If
                    SetAmount += 1
                Else
                    baseP.X += (photoSize2.Width + periodSpaceX)
                    If maxHeight < photoSize2.Height Then
                        maxHeight = photoSize2.Height
                    End If
                    SetAmount2 += 1
                End If
            Loop
            ' SetAmount2 includes the photos placed in row-end gaps, so it can be nonzero even when
            ' fewer than `amount` first-size photos fit.
            Return SetAmount2
        Catch ex As Exception
            Return 0
        End Try
    End Function
#End Region
End Class
