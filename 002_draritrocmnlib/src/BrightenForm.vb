Option Strict On

Imports System.Drawing.Imaging

Public Class BrightenForm
    Private _sourceImage As Bitmap
    Public ReadOnly Property GetImage As Bitmap
        Get
            ' Like ColorForm, the filter is applied to the full-size source on every read.
            Return FilterProcess(_sourceImage, Convert.ToSingle(nudBrightness.Value), Convert.ToSingle(nudContrast.Value))
        End Get
    End Property

    Public Sub New(SourceImage As Bitmap)

        InitializeComponent()

        _sourceImage = SourceImage
        ' The preview is a quarter of the source size, as in ColorForm.
        Dim convrtImg As New Bitmap(CInt(_sourceImage.Width / 4), CInt(_sourceImage.Height / 4))
        Dim g As Graphics = Graphics.FromImage(convrtImg)
        g.DrawImage(_sourceImage, New RectangleF(0, 0, convrtImg.Width, convrtImg.Height))
        g.Dispose()

        pbxAfter.Image = convrtImg
        ' pbxBefore keeps the unfiltered preview, and every change filters from it.
        pbxBefore.Image = convrtImg

    End Sub

    Private Sub tkbBrightness_Scroll(sender As Object, e As EventArgs) Handles tkbBrightness.Scroll
        nudBrightness.Value = tkbBrightness.Value
    End Sub

    Private Sub nudBrightness_ValueChanged(sender As Object, e As EventArgs) Handles nudBrightness.ValueChanged
        tkbBrightness.Value = CInt(nudBrightness.Value)
        ' The replaced preview is let go, unless it is the unfiltered one pbxBefore shows.
        Dim old As Image = pbxAfter.Image
        pbxAfter.Image = FilterProcess(CType(pbxBefore.Image, Bitmap), CSng(nudBrightness.Value), CSng(nudContrast.Value))
        If old IsNot pbxBefore.Image Then old.Dispose()
    End Sub

    Private Sub tkbContrast_Scroll(sender As Object, e As EventArgs) Handles tkbContrast.Scroll
        nudContrast.Value = tkbContrast.Value
    End Sub

    Private Sub nudContrast_ValueChanged(sender As Object, e As EventArgs) Handles nudContrast.ValueChanged
        tkbContrast.Value = CInt(nudContrast.Value)
        Dim old As Image = pbxAfter.Image
        pbxAfter.Image = FilterProcess(CType(pbxBefore.Image, Bitmap), CSng(nudBrightness.Value), CSng(nudContrast.Value))
        If old IsNot pbxBefore.Image Then old.Dispose()
    End Sub

    Private Function FilterProcess(image As Bitmap, brightness As Single, contrast As Single) As Bitmap
        Dim resultImg As New Bitmap(image.Width, image.Height)

        ' Contrast scales each channel about the middle grey 0.5 by (100 + contrast) / 100, and
        ' brightness adds brightness / 255. For example, contrast 100 doubles the distance from
        ' grey, so 0.6 becomes 0.7, and brightness 51 then lifts it by 0.2.
        Dim scale As Single = (100 + contrast) / 100
        Dim offset As Single = (1 - scale) / 2 + brightness / 255
        Dim np As Single()() = New Single(4)() {New Single() {scale, 0, 0, 0, 0}, New Single() {0, scale, 0, 0, 0}, New Single() {0, 0, scale, 0, 0},
            New Single() {0, 0, 0, 1, 0}, New Single() {offset, offset, offset, 0, 1}}
        Dim cm As New ColorMatrix(np)
        Dim ia As New ImageAttributes()
        ia.SetColorMatrix(cm, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)

        Dim g As Graphics = Graphics.FromImage(resultImg)
        g.DrawImage(image, New Rectangle(0, 0, resultImg.Width, resultImg.Height), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel, ia)
        g.Dispose()
        ia.Dispose()
        ' libgdiplus (Mono) wraps a channel that falls below 0, where GDI+ stops it at 0.
        ClampBelowZero(image, resultImg, np)

        Return resultImg
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        tkbBrightness.Value = 0
        nudBrightness.Value = 0
        tkbContrast.Value = 0
        nudContrast.Value = 0
    End Sub

End Class
