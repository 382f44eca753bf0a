' Lets the user shift an image's red, green and blue channels with paired track bars and numeric
' boxes, showing a live quarter-size preview. Each numeric box's ValueChanged handler re-filters
' the unfiltered preview through FilterProcess, and GetImage applies the same offsets to the
' full-size source when read.
Option Strict On

Imports System.Drawing.Imaging

Public Class ColorForm
    Private _sourceImage As Bitmap
    ''' <summary>
    ''' Each read renders a new full-size Bitmap from the current numeric values, so the caller owns
    ''' every result.
    ''' </summary>
    Public ReadOnly Property GetImage As Bitmap
        Get
            Return FilterProcess(_sourceImage, Convert.ToSingle(nudRed.Value), Convert.ToSingle(nudGreen.Value), Convert.ToSingle(nudBlue.Value))
        End Get
    End Property

    Public Sub New(SourceImage As Bitmap)

        InitializeComponent()

        _sourceImage = SourceImage
        ' Integer rounding of the quarter size: a 1002-pixel width gives 250.5, which CInt rounds
        ' to even, 250.
        Dim convrtImg As New Bitmap(CInt(_sourceImage.Width / 4), CInt(_sourceImage.Height / 4))
        Dim g As Graphics = Graphics.FromImage(convrtImg)
        g.DrawImage(_sourceImage, New RectangleF(0, 0, convrtImg.Width, convrtImg.Height))
        g.Dispose()

        ' Both boxes start with the same Bitmap, which is why the handlers compare before
        ' disposing.
        pbxAfter.Image = convrtImg
        pbxBefore.Image = convrtImg

    End Sub

    ''' <summary>
    ''' Setting a TrackBar's Value in code does not raise Scroll, so the two-way sync between track
    ''' bar and numeric box does not loop.
    ''' </summary>
    Private Sub tkbRed_Scroll(sender As Object, e As EventArgs) Handles tkbRed.Scroll
        nudRed.Value = tkbRed.Value
    End Sub

    Private Sub nudRed_ValueChanged(sender As Object, e As EventArgs) Handles nudRed.ValueChanged
        tkbRed.Value = CInt(nudRed.Value)
        ' The replaced preview is let go, unless it is the unfiltered one pbxBefore shows.
        Dim old As Image = pbxAfter.Image
        ' Filtering always starts from pbxBefore's unfiltered preview, so offsets replace earlier
        ' ones instead of stacking.
        pbxAfter.Image = FilterProcess(CType(pbxBefore.Image, Bitmap), CSng(nudRed.Value), CSng(nudGreen.Value), CSng(nudBlue.Value))
        If old IsNot pbxBefore.Image Then old.Dispose()
    End Sub

    Private Sub tkbBlue_Scroll(sender As Object, e As EventArgs) Handles tkbBlue.Scroll
        nudBlue.Value = tkbBlue.Value
    End Sub

    Private Sub nudBlue_ValueChanged(sender As Object, e As EventArgs) Handles nudBlue.ValueChanged
        tkbBlue.Value = CInt(nudBlue.Value)
        Dim old As Image = pbxAfter.Image
        pbxAfter.Image = FilterProcess(CType(pbxBefore.Image, Bitmap), CSng(nudRed.Value), CSng(nudGreen.Value), CSng(nudBlue.Value))
        If old IsNot pbxBefore.Image Then old.Dispose()
    End Sub

    Private Sub tkbGreen_Scroll(sender As Object, e As EventArgs) Handles tkbGreen.Scroll
        nudGreen.Value = tkbGreen.Value
    End Sub

    Private Sub nudGreen_ValueChanged(sender As Object, e As EventArgs) Handles nudGreen.ValueChanged
        tkbGreen.Value = CInt(nudGreen.Value)
        Dim old As Image = pbxAfter.Image
        pbxAfter.Image = FilterProcess(CType(pbxBefore.Image, Bitmap), CSng(nudRed.Value), CSng(nudGreen.Value), CSng(nudBlue.Value))
        If old IsNot pbxBefore.Image Then old.Dispose()
    End Sub

    Private Function FilterProcess(image As Bitmap, red As Single, green As Single, blue As Single) As Bitmap
        Dim resultImg As New Bitmap(image.Width, image.Height)

        ' The fifth row adds a constant to each normalized channel: red=51 adds 0.2, so a red of
        ' 100 becomes 151.
        Dim np As Single()() = New Single(4)() {New Single() {1, 0, 0, 0, 0}, New Single() {0, 1, 0, 0, 0}, New Single() {0, 0, 1, 0, 0},
            New Single() {0, 0, 0, 1, 0}, New Single() {red / 255, green / 255, blue / 255, 0, 1}}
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

    ''' <summary>
    ''' Each numeric box that changes raises ValueChanged, so the preview can be rebuilt up to three
    ''' times.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        tkbRed.Value = 0
        nudRed.Value = 0
        tkbGreen.Value = 0
        nudGreen.Value = 0
        tkbBlue.Value = 0
        nudBlue.Value = 0
    End Sub

End Class
