' Handles the main window's file output, printing, status bar, registration file, update check and
' tab management, always working on the MainCanvas that is the first control of the selected tab
' page. Saving runs GetOutputBitmap to render the canvas at a computed resolution, then
' GetAddedExtraBitmap when a border percentage is set (which may call GetFixedSizeBitmap), then
' copies image property items and encodes as BMP or JPEG. Each stage disposes the bitmap it
' replaces, so callers hold only the latest one. The update check starts an asynchronous download
' guarded by a 30-second timer, and either DownloadFileCompleted or Timer_Tick ends it. TabPageAdd
' keeps the rule that every tab holds exactly one canvas at index 0.
Imports System.IO
Imports System.Xml.Serialization
Imports System.Net
Imports System.Threading
Imports System.Drawing.Printing
Imports draritro.cmnlib

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "フィールド"

#End Region

#Region "イベントハンドラ"

    Private Sub Main_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter

        ' Only file-list drags are accepted, shown with the copy cursor; any other data is refused
        ' so Main_DragDrop receives only file paths.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub Main_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop

        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        ' The drop usually comes from another window, so the form is brought to the front before
        ' any dialog or file load.
        Me.Activate()

        ' One path goes to the single-file overload; several paths first need the user's OK and
        ' then go to the array overload.
        If files.Count = 1 Then
            Me.FileOpen(files(0))
        Else
            If MsgBox("複数のファイルが選択されています。" & vbCrLf & "すべてのファイルを開きますが、よろしいですか？", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, AppTitle) = MsgBoxResult.Ok Then
                Me.FileOpen(files)
            End If

        End If

    End Sub

#End Region

#Region "メソッド"

#Region "ファイル系"

    ''' <summary>
    ''' Returns True only when a file was written; it returns False on cancel or on any exception,
    ''' which is reported in an ExceptionForm.
    ''' </summary>
    Public Function FileSave() As Boolean

        '上書きしない場合の保存処理
        Dim FileName As String = CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).PhotoBoxData.OriginalFileName
        Try

            ' The dialog starts in the source image's folder unless OutputSetting is off and an
            ' earlier save recorded outputFolder, in which case that folder wins.
            Me.SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(FileName)
            If (Not My.Settings.OutputSetting) AndAlso outputFolder <> "" Then
                Me.SaveFileDialog1.InitialDirectory = outputFolder
            End If

            Dim ext As String '拡張子
            ' Only the extension ".bmp", in any case, selects BMP output; every other source type is
            ' offered as JPEG.
            Select Case Path.GetExtension(FileName).ToLower
                Case ".bmp"
                    Me.SaveFileDialog1.FilterIndex = 2
                    ext = ".bmp"
                Case Else
                    Me.SaveFileDialog1.FilterIndex = 1
                    ext = ".jpg"
            End Select

            '設定したファイル名を追加
            If My.Settings.FnameIchi = "後に" Then
                ' With FnameIchi "後に" the configured text becomes a suffix, otherwise a prefix:
                ' for "IMG_01.jpg" and text "_p" this gives "IMG_01_p.jpg" or "_pIMG_01.jpg".
                Me.SaveFileDialog1.FileName = Path.GetFileNameWithoutExtension(FileName) & My.Settings.FnameText & ext
            Else
                Me.SaveFileDialog1.FileName = My.Settings.FnameText & Path.GetFileNameWithoutExtension(FileName) & ext
            End If

            ' Both a cancelled dialog and an empty file name end the save without writing and
            ' return False.
            If Me.SaveFileDialog1.ShowDialog <> DialogResult.Cancel And Me.SaveFileDialog1.FileName <> "" Then

                Me.Cursor = Cursors.AppStarting

                Dim canvas As MainCanvas = CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas)
                ' Rendering comes first, then the optional border and size limit; each later step
                ' disposes the bitmap it receives, so only the final bmp needs disposing here.
                Dim bmp As Bitmap = GetOutputBitmap()

                If My.Settings.ExtraPercentage <> 0 Then
                    bmp = GetAddedExtraBitmap(bmp)
                End If

                Dim pi As Imaging.PropertyItem
                ' Property items are copied only when the canvas has some and CopyExif is on;
                ' items with Id 20507 are skipped and all others are set on the output bitmap.
                If Not IsNothing(canvas.PropertyItems) AndAlso My.Settings.CopyExif = True Then
                    For Each pi In canvas.PropertyItems
                        If pi.Id <> 20507 Then
                            CommonMethods.SetPropertyItem(bmp, pi)
                        End If
                    Next
                End If
                ' The format follows the filter the user chose in the dialog, not the extension
                ' typed in the name: filter 2 writes BMP, anything else writes JPEG with
                ' parameters built from OutputQuality.
                Select Case Me.SaveFileDialog1.FilterIndex
                    Case 2
                        bmp.Save(Me.SaveFileDialog1.FileName, Imaging.ImageFormat.Bmp)
                    Case Else
                        bmp.Save(Me.SaveFileDialog1.FileName, CommonMethods.GetImageCodecInfo("image/jpeg"), CommonMethods.GetEncoderParameters(My.Settings.OutputQuality))
                End Select
                bmp.Dispose()
                ' Marking the canvas as saved happens only after a successful write.
                canvas.SavedFlg = True
                canvas = Nothing
                StatusMessage("ファイルに出力しました：" & Me.SaveFileDialog1.FileName)
            Else
                Return False
            End If
            ' outputFolder is stored only after a successful save, which makes it the starting
            ' folder for the next save.
            outputFolder = Path.GetDirectoryName(Me.SaveFileDialog1.FileName)
            Return True

        Catch ex As Exception
            Dim ef As New ExceptionForm
            ef.Msg = ex.Message
            ef.Trace = ex.StackTrace
            ef.InnerException = ex.InnerException
            ef.ShowDialog()
            StatusMessage("ファイルの出力に失敗しました：" & Me.SaveFileDialog1.FileName, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    '上書き
    Private Function FileSaveOverwrite() As Boolean
        ' Runs the same rendering pipeline as FileSave but writes over the canvas's original file,
        ' choosing BMP only for a ".bmp" extension.
        Dim FileName As String = CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).PhotoBoxData.OriginalFileName
        Try
            ' DefaultButton2 makes Cancel the default, so pressing Enter does not overwrite the
            ' source file.
            If MsgBox("読み込んだファイルに上書き保存します。" & vbCrLf & "本当によろしいですか？", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2, AppTitle) = MsgBoxResult.Ok Then
                Me.Cursor = Cursors.AppStarting
                Dim canvas As MainCanvas = CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas)
                Dim bmp As Bitmap = GetOutputBitmap()

                If My.Settings.ExtraPercentage <> 0 Then
                    bmp = GetAddedExtraBitmap(bmp)
                End If

                Dim pi As Imaging.PropertyItem
                If Not IsNothing(canvas.PropertyItems) AndAlso My.Settings.CopyExif = True Then
                    For Each pi In canvas.PropertyItems
                        If pi.Id <> 20507 Then
                            CommonMethods.SetPropertyItem(bmp, pi)
                        End If
                    Next
                End If
                Select Case IO.Path.GetExtension(FileName).ToLower
                    Case ".bmp"
                        bmp.Save(FileName, Imaging.ImageFormat.Bmp)
                    Case Else
                        bmp.Save(FileName, CommonMethods.GetImageCodecInfo("image/jpeg"), CommonMethods.GetEncoderParameters(My.Settings.OutputQuality))
                End Select
                bmp.Dispose()
                canvas.SavedFlg = True
                canvas = Nothing
                StatusMessage("ファイルに出力しました：" & FileName)
            End If
            Return True
        Catch ex As Exception
            ' Unlike FileSave, a failure here is reported only in the status bar, with a beep.
            StatusMessage("ファイルの出力に失敗しました：" & FileName, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    '出力用ビットマップを得る
    Private Function GetOutputBitmap() As Bitmap

        ' Renders the selected canvas into a new bitmap sized from its print size in millimetres
        ' at the chosen dpi; the caller owns and must dispose the result.
        Dim canvas As MainCanvas = CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas)

        Dim gra As Graphics = Nothing
        Dim bmp As Bitmap
        Dim dpi As Integer = My.Settings.DPI

        Try
            '固定サイズ
            If My.Settings.FixedSizeFlag Then
                ' In fixed-size mode the dpi is chosen so the longer print side gets FixedSize
                ' pixels, capped at the DPI setting: FixedSize 1600 on a 127 by 89 mm print gives
                ' 1600/127*25.4 = 320 dpi, which becomes 300 when DPI is 300.
                dpi = CInt(My.Settings.FixedSize / IIf(canvas.Settings.PrintSize.Width > canvas.Settings.PrintSize.Height, canvas.Settings.PrintSize.Width, canvas.Settings.PrintSize.Height) * 25.4!)
                If dpi > My.Settings.DPI Then
                    dpi = My.Settings.DPI
                End If
            End If

            ' PrintDirection False keeps width by height; True swaps them. At 300 dpi a 127 by 89
            ' mm print becomes 1500 by 1051 pixels (89/25.4*300 = 1051.2, rounded).
            If canvas.Settings.PrintDirection = False Then  '横
                bmp = New Bitmap(CInt(canvas.Settings.PrintSize.Width / 25.4! * dpi), CInt(canvas.Settings.PrintSize.Height / 25.4! * dpi))
                ' Setting the resolution to the same dpi makes the bitmap's physical size match
                ' the millimetre rectangle handed to DrawImage.
                bmp.SetResolution(dpi, dpi)
                gra = Graphics.FromImage(bmp)
                canvas.DrawImage(gra, New RectangleF(0, 0, canvas.Settings.PrintSize.Width, canvas.Settings.PrintSize.Height), My.Settings.MarginLeft, My.Settings.MarginTop, False, False, 1)
            Else    '縦
                bmp = New Bitmap(CInt(canvas.Settings.PrintSize.Height / 25.4! * dpi), CInt(canvas.Settings.PrintSize.Width / 25.4! * dpi))
                bmp.SetResolution(dpi, dpi)
                gra = Graphics.FromImage(bmp)
                canvas.DrawImage(gra, New RectangleF(0, 0, canvas.Settings.PrintSize.Height, canvas.Settings.PrintSize.Width), My.Settings.MarginLeft, My.Settings.MarginTop, False, False, 1)
            End If

            Return bmp

        Catch ex As Exception
            Throw
        Finally
            ' The Graphics is released whether rendering succeeds or throws; the bitmap is
            ' returned to the caller and is not disposed here.
            If Not IsNothing(gra) Then
                gra.Dispose()
            End If
        End Try
    End Function

    '出力用ビットマップに枠を追加
    Private Function GetAddedExtraBitmap(ByVal bmp As Bitmap) As Bitmap
        Dim canvas As MainCanvas = CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas)

        ' The canvas grows by ExtraPercentage on every side: with 10 percent, 1500 by 1051 becomes
        ' 1800 by 1261 (1051*1.2 = 1261.2, rounded).
        Dim extraBmp As New Bitmap(CInt(bmp.Width * ((My.Settings.ExtraPercentage * 2 + 100) / 100)), CInt(bmp.Height * ((My.Settings.ExtraPercentage * 2 + 100) / 100)))
        Dim gra As Graphics = Graphics.FromImage(extraBmp)
        gra.Clear(Color.White)
        Dim sPen As New Pen(Color.Red, 8)
        ' The original sits at an offset of ExtraPercentage of its own size (150, 105 in the
        ' example) on a white background, and an 8-pixel red rectangle is drawn over its bounds.
        gra.DrawImage(bmp, CInt(bmp.Width * (My.Settings.ExtraPercentage / 100)), CInt(bmp.Height * (My.Settings.ExtraPercentage / 100)), bmp.Width, bmp.Height)
        gra.DrawRectangle(sPen, CInt(bmp.Width * (My.Settings.ExtraPercentage / 100)), CInt(bmp.Height * (My.Settings.ExtraPercentage / 100)), bmp.Width, bmp.Height)
        gra.Dispose()
        sPen.Dispose()
        ' The bordered copy replaces bmp in the callers, so bmp is released here.
        bmp.Dispose()

        ' The border enlarges the pixel size past what GetOutputBitmap picked for FixedSize, so
        ' the limit is applied again here; when ExtraPercentage is 0 this step never runs.
        If My.Settings.FixedSizeFlag Then
            extraBmp = GetFixedSizeBitmap(extraBmp)
        End If

        Return extraBmp
    End Function

    '出力用ビットマップに固定サイズを適用
    Private Function GetFixedSizeBitmap(ByVal bmp As Bitmap) As Bitmap
        Dim canvas As MainCanvas = CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas)
        Dim gra As Graphics = Nothing
        Try
            ' A bitmap that already fits is returned as the same instance and is not disposed, so
            ' the caller keeps ownership of it.
            If bmp.Width <= My.Settings.FixedSize AndAlso
               bmp.Height <= My.Settings.FixedSize Then

                '指定のサイズ範囲内なら何もしない
                Return bmp

            End If

            Dim w As Integer
            Dim h As Integer

            ' The longer side becomes FixedSize and the other keeps the aspect ratio: 1800 by 1261
            ' with FixedSize 1600 gives 1600 by 1121 (1600/1800*1261 = 1120.9, rounded).
            If bmp.Width > bmp.Height Then
                w = My.Settings.FixedSize
                h = CInt(My.Settings.FixedSize / bmp.Width * bmp.Height)
            Else
                w = CInt(My.Settings.FixedSize / bmp.Height * bmp.Width)
                h = My.Settings.FixedSize
            End If

            Dim fixedBmp As New Bitmap(w, h)

            gra = Graphics.FromImage(fixedBmp)
            gra.InterpolationMode = Drawing2D.InterpolationMode.High
            gra.DrawImage(bmp, 0, 0, fixedBmp.Width, fixedBmp.Height)
            ' The scaled copy replaces bmp in the caller, so bmp is released here.
            bmp.Dispose()
            Return fixedBmp

        Catch ex As Exception
            Throw
        Finally
            If Not IsNothing(gra) Then
                gra.Dispose()
            End If
        End Try
    End Function
#End Region

#Region "印刷"

    '印刷ボタンクリック
    Private Sub tmiPrint_Click(sender As Object, e As EventArgs) Handles tmiPrint.Click
        ' Both print menu entries forward to btnPrint, so printing follows a single click path.
        Me.btnPrint.PerformClick()
    End Sub

    '印刷ボタンクリック
    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        Me.btnPrint.PerformClick()
    End Sub

    '印刷プレビュー
    Private Sub ShowPrintPreview()

        ' These four layout values are saved before the settings dialog, which can change them on
        ' the shared Settings object.
        Dim defPrintPics As Integer = CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).Settings.PrintPics
        Dim defPrintPics2 As Integer = CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).Settings.PrintPics2
        Dim defPeriodSpaceX As Integer = CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).Settings.PeriodSpaceX
        Dim defPeriodSpaceY As Integer = CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).Settings.PeriodSpaceY

        Try
            With CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas)
                ' The dialog receives the canvas's own Settings instance and the shared
                ' PrintDocument1.
                Dim pf As New PrintSettingForm(.Settings, Me.PrintDocument1)
                pf.ShowDialog()
            End With

        Catch ex As Exception
            StatusMessage(ex.Message, True)
            Throw
        Finally
            'キャンセルされた場合は元に戻す
            CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).Settings.PrintPics = defPrintPics
            CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).Settings.PrintPics2 = defPrintPics2
            CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).Settings.PeriodSpaceX = defPeriodSpaceX
            CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).Settings.PeriodSpaceY = defPeriodSpaceY
        End Try
    End Sub

    '印刷ページ
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Try
            ' Hard margins are in hundredths of an inch, and x/10*2.54 turns them into
            ' millimetres; the same conversion is applied to the printable area.
            Dim ppvs As PageSettings = Me.PrintDocument1.DefaultPageSettings
            Dim area As RectangleF = CommonMethods.GetPrintableArea(ppvs)

            Dim rtf As RectangleF

            ' Preview graphics start at the physical page corner, so the draw rectangle is shifted
            ' by the hard margins; printer graphics already start at the printable corner, so the
            ' rectangle starts at 0,0.
            If Me.PrintDocument1.PrintController.IsPreview Then
                ' In landscape the printable area's width and height are swapped before they are
                ' converted.
                If ppvs.Landscape = False Then
                    rtf = New RectangleF((ppvs.HardMarginX / 10 * 2.54!), (ppvs.HardMarginY / 10 * 2.54!), (area.Width / 10 * 2.54!), (area.Height / 10 * 2.54!))
                Else
                    rtf = New RectangleF((ppvs.HardMarginX / 10 * 2.54!), (ppvs.HardMarginY / 10 * 2.54!), (area.Height / 10 * 2.54!), (area.Width / 10 * 2.54!))
                End If
            Else
                If ppvs.Landscape = False Then
                    rtf = New RectangleF(0, 0, (area.Width / 10 * 2.54!), (area.Height / 10 * 2.54!))
                Else
                    rtf = New RectangleF(0, 0, (area.Height / 10 * 2.54!), (area.Width / 10 * 2.54!))
                End If
            End If
            ' Subtracting the hard margin makes the configured margins count from the paper edge:
            ' a HardMarginX of 25 is 6.35 mm, so a 10 mm left margin is passed as 3.65.
            CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).DrawImage(e.Graphics, rtf, (My.Settings.PrintMarginLeft - (ppvs.HardMarginX / 10 * 2.54!)), (My.Settings.PrintMarginTop - (ppvs.HardMarginY / 10 * 2.54!)), True, Me.PrintDocument1.PrintController.IsPreview, Me.PrintOffSet)

        Catch ex As BusinessException
            StatusMessage(ex.Message, True)
            e.Cancel = True
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, AppTitle)
        Catch ex As Exception
            e.Cancel = True
            Throw
        End Try
    End Sub
#End Region

#Region "ステータス"

    Public Sub SetSavedFlg()
        CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).SavedFlg = True
    End Sub

    ''' <summary>
    ''' The status strip shows one line, so line breaks are removed; error messages add a beep.
    ''' </summary>
    Public Sub StatusMessage(ByVal str As String, Optional ByVal isError As Boolean = False)
        If isError = True Then
            Beep()
        End If

        Me.tslInfo.Text = str.Replace(vbCrLf, "")
    End Sub

    ''' <summary>
    ''' Receives StatusMessage events raised by each canvas, which TabPageAdd wires up.
    ''' </summary>
    Private Sub MainCanvas_StatusMessage(ByVal msg As String)
        StatusMessage(msg)
    End Sub
#End Region

#Region "登録情報・バージョン"

    ''' <summary>
    ''' Reads RegistInfo.xml from the stsuku folder under common application data; a missing file
    ''' gives a new default RegistInfo instead of an error.
    ''' </summary>
    Public Function LoadRegist() As RegistInfo
        Dim RegistFileFullPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)

        '登録情報ファイルの読込
        If File.Exists(RegistFileFullPath & "\stsuku\RegistInfo.xml") = True Then
            Dim RegistInfoReader As XmlSerializer = New XmlSerializer(GetType(RegistInfo))
            Dim SR As System.IO.FileStream = New FileStream(RegistFileFullPath & "\stsuku\RegistInfo.xml", FileMode.Open, FileAccess.Read)
            Dim Setting As RegistInfo = CType(RegistInfoReader.Deserialize(SR), RegistInfo)
            SR.Close()
            Return Setting
        Else
            Return New RegistInfo
        End If
    End Function

    Public Sub SaveRegist(ByVal RegistInfo As RegistInfo)
        Dim RegistFileFullPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)

        Dim RegistInfoWriter As XmlSerializer = New XmlSerializer(GetType(RegistInfo))

        If Not Directory.Exists(RegistFileFullPath & "\stsuku") Then
            Directory.CreateDirectory(RegistFileFullPath & "\stsuku")
        End If

        ' FileMode.Create replaces any existing registration file completely.
        Dim SW As FileStream = New FileStream(RegistFileFullPath & "\stsuku\RegistInfo.xml", FileMode.Create, FileAccess.Write)
        RegistInfoWriter.Serialize(SW, RegistInfo)
        SW.Close()
    End Sub

    ''' <summary>
    ''' _isStartUp is kept in IsStartUp so DownloadFileCompleted can hold back messages during the
    ''' startup check.
    ''' </summary>
    Private Sub VersionCheck(_isStartUp As Boolean)

        Me.IsStartUp = _isStartUp
        Dim RegistFileFullPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)

        If Not Directory.Exists(RegistFileFullPath & "\stsuku") Then
            Directory.CreateDirectory(RegistFileFullPath & "\stsuku")
        End If

        Try
            ' One WebClient is created and reused, and its completion handler is attached only
            ' once, so repeated checks do not stack handlers.
            If IsNothing(Me.wc) Then
                Me.wc = New WebClient()
                AddHandler Me.wc.DownloadFileCompleted,
                    New System.ComponentModel.AsyncCompletedEventHandler(AddressOf DownloadFileCompleted)
            End If

            ' The timer acts as a 30-second timeout: if DownloadFileCompleted has not stopped it
            ' by then, Timer_Tick reports the failure.
            Me.timer.Interval = 30000  '30秒
            Me.timer.Enabled = True
            Me.timer.Start()

            ' The download runs in the background and saves version_stsuku.xml next to the
            ' registration file; the result arrives in DownloadFileCompleted.
            Me.wc.DownloadFileAsync(New Uri(My.Settings.VersionURL), RegistFileFullPath & "\stsuku\version_stsuku.xml")

        Catch ex As Exception
            Throw New Exception("最新バージョンの情報をダウンロードできませんでした。")
        End Try
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        Me.timer.Stop()
        Me.timer.Enabled = False
        MsgBox("最新バージョンの情報をダウンロードできませんでした。", MsgBoxStyle.Exclamation, AppTitle)
    End Sub

    Private Sub DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        Me.timer.Stop()
        Me.timer.Enabled = False
        Dim RegistFileFullPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)

        If Not Directory.Exists(RegistFileFullPath & "\stsuku") Then
            Directory.CreateDirectory(RegistFileFullPath & "\stsuku")
        End If

        ' A download error shows a message only for a check the user started.
        If (Not e.Error Is Nothing) Then
            If IsStartUp = False Then
                MsgBox("最新バージョンの情報をダウンロードできませんでした。", MsgBoxStyle.Exclamation, AppTitle)
            End If
        Else
            Dim SR As System.IO.FileStream = Nothing
            Dim versionInfo As Version
            Try
                ' When no version file is present the current version is used, so the comparison
                ' below finds nothing newer.
                If File.Exists(RegistFileFullPath & "\stsuku\version_stsuku.xml") = True Then
                    Dim VersionInfoReader As XmlSerializer = New XmlSerializer(GetType(Version))
                    SR = New FileStream(RegistFileFullPath & "\stsuku\version_stsuku.xml", FileMode.Open, FileAccess.Read)
                    versionInfo = CType(VersionInfoReader.Deserialize(SR), Version)
                Else
                    versionInfo = Me.Version
                End If
            Catch ex As Exception
                MsgBox("最新バージョンの情報をダウンロードできませんでした。", MsgBoxStyle.Exclamation, AppTitle)
                Exit Sub
            Finally
                If Not IsNothing(SR) Then
                    SR.Close()
                End If
            End Try

            ' "Up to date" is shown only for a user-started check; a newer VerNum is offered in
            ' either mode, with the change description added when one is present.
            If (Me.IsStartUp = False And Me.Version.VerNum >= versionInfo.VerNum) Then
                MsgBox("現在、最新のバージョンを利用しています。" & vbCrLf & vbCrLf & "現在のバージョン： " + Me.Version.Version, MsgBoxStyle.Information, AppTitle)
            ElseIf Me.Version.VerNum < versionInfo.VerNum Then
                If MsgBox("最新バージョンが利用できます。今すぐダウンロードしますか？" & vbCrLf & vbCrLf _
                          & "現在のバージョン： " + Me.Version.Version & vbCrLf & "最新のバージョン： " + versionInfo.Version _
                          + IIf(Not IsNothing(versionInfo.Description), vbCrLf & vbCrLf & "≪主な変更内容≫" + versionInfo.Description, ""), MsgBoxStyle.Question + MsgBoxStyle.YesNo, AppTitle) = MsgBoxResult.Yes Then
                    Dim downloadUri As Uri = Nothing
                    ' The downloaded DownloadURL is opened only if it is an absolute http or https
                    ' URI; otherwise the configured My.Settings.URL page is opened.
                    If versionInfo.DownloadURL <> "" AndAlso Uri.TryCreate(versionInfo.DownloadURL, UriKind.Absolute, downloadUri) _
                       AndAlso (downloadUri.Scheme = Uri.UriSchemeHttp OrElse downloadUri.Scheme = Uri.UriSchemeHttps) Then
                        System.Diagnostics.Process.Start(downloadUri.AbsoluteUri)
                    Else
                        System.Diagnostics.Process.Start(My.Settings.URL)
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "タブ"

    Private Sub MainPanel_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles MainPanel.MouseDoubleClick
        TabPageAdd()
    End Sub

    Private Sub TabControl_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TabControl.MouseDoubleClick
        ' The tab is removed only when the double-click lands on the header of the selected tab,
        ' not on other parts of the strip.
        If TabControl.GetTabRect(TabControl.SelectedIndex).Contains(e.X, e.Y) Then
            TabPageRemove()
        End If
    End Sub

    Private Sub TabControl_SizeChanged(sender As Object, e As EventArgs)
        If Not IsNothing(Me.TabControl.SelectedTab) Then
            ' Only the selected canvas is resized, since it is the one that is shown.
            CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).AdjustSize()
        End If
    End Sub

    Private Sub TabControl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl.SelectedIndexChanged
        If Not IsNothing(Me.TabControl.SelectedTab) AndAlso Not IsNothing(Me.tcbScale.SelectedItem) Then
            ' A scale entry containing "%" sets a fixed zoom, so "150%" gives an ImageScale of 1.5
            ' with auto sizing off; any other entry switches to auto sizing and refits.
            If Me.tcbScale.SelectedItem.ToString.IndexOf("%") <> -1 Then
                CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).ImageScale = CDec((CInt(Me.tcbScale.SelectedItem.Replace("%", "")) / 100))
                CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).AutoSizing = False
            Else
                CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).AutoSizing = True
                CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).AdjustSize()
            End If

            ' Toolbar toggles, undo/redo buttons and MovingLimit are synced to the newly selected
            ' canvas, because each tab keeps its own state.
            Me.tsbHCenter.Checked = CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).DrawHCenter
            Me.tsbVCenter.Checked = CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).DrawVCenter

            MainCanvas_RedoEnableChanged()
            MainCanvas_UndoEnableChanged()

            CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).MovingLimit = My.Settings.MovingLimit

            ' Image-dependent UI is turned on or off by whether this canvas has an image loaded,
            ' and the status bar shows either its photo size setting or a hint to open a file.
            If CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).ImageFlg = True Then
                MainCanvas_ImageSetted()
                StatusMessage(CType(Me.TabControl.SelectedTab.Controls(0), MainCanvas).Settings.PhotoSizeSet.ToString())
            Else
                MainCanvas_ImageUnSetted()
                StatusMessage("ファイルを開いてください。（エクスプローラーからドラッグ＆ドロップでも開くことができます）")
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        TabPageAdd()
    End Sub

    Private Sub 選択中のタブを削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 選択中のタブを削除ToolStripMenuItem.Click
        TabPageRemove()
    End Sub

    Private Sub TabPageAdd()

        Dim tpg As New System.Windows.Forms.TabPage
        ' Names follow the current tab count, so adding to a form with two tabs gives "Tab2".
        tpg.Name = "Tab" + Me.TabControl.TabCount.ToString
        tpg.Text = "New Tab"
        Dim mc As New MainCanvas()
        ' Each new canvas starts from the stored default settings and shares the form's preview
        ' PictureBox.
        mc.Settings = CommonMethods.LoadDefault()
        mc.PreviewPictureBox = Me.picPreview
        mc.MovingLimit = My.Settings.MovingLimit
        mc.Dock = System.Windows.Forms.DockStyle.Fill

        ' The new canvas takes the zoom currently chosen in the scale combo, using the same rule
        ' as TabControl_SelectedIndexChanged.
        If Me.tcbScale.SelectedItem.ToString.IndexOf("%") <> -1 Then
            mc.ImageScale = CDec((CInt(Me.tcbScale.SelectedItem.Replace("%", "")) / 100))
            mc.AutoSizing = False
        Else
            mc.AutoSizing = True
        End If

        mc.SwitchCenterLines(My.Settings.CenterLineH, My.Settings.CenterLineV)

        ' Drops onto the canvas use the form's drag handlers, and canvas events are routed to the
        ' form so toolbar and status bar follow the selected tab.
        AddHandler mc.DragEnter, AddressOf Main_DragEnter
        AddHandler mc.DragDrop, AddressOf Main_DragDrop
        AddHandler mc.ImageSetted, AddressOf MainCanvas_ImageSetted
        AddHandler mc.UndoEnableChanged, AddressOf MainCanvas_UndoEnableChanged
        AddHandler mc.RedoEnableChanged, AddressOf MainCanvas_RedoEnableChanged
        AddHandler mc.SelectedRegionCreated, AddressOf MainCanvas_SelectedRegionCreated
        AddHandler mc.StatusMessage, AddressOf MainCanvas_StatusMessage

        ' The canvas must be the tab's first control, since every other method reaches it through
        ' Controls(0).
        tpg.Controls.Add(mc)
        Me.TabControl.TabPages.Add(tpg)
        Me.TabControl.SelectedTab = tpg

        ' The preview is cleared because the new tab has no image yet.
        If Not IsNothing(Me.picPreview.Image) Then
            Me.picPreview.Image = Nothing
        End If

        ' Once a tab exists, the remove-tab menu item is enabled.
        Me.選択中のタブを削除ToolStripMenuItem.Enabled = True

    End Sub

#End Region

#End Region

End Class
