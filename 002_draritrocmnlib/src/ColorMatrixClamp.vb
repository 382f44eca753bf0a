Option Strict On

Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Friend Module ColorMatrixClamp

    ''' <summary>
    ''' Sets to 0 each colour channel of result that matrix takes below 0 from the same pixel of
    ''' source (both the same size). GDI+ clamps every channel to 0-255; libgdiplus (Mono) clamps at
    ''' 255 only and keeps a negative result's low byte, so darkening turned black into light grey.
    ''' </summary>
    Friend Sub ClampBelowZero(source As Bitmap, result As Bitmap, matrix As Single()())
        Dim rect As New Rectangle(0, 0, result.Width, result.Height)
        Dim src As BitmapData = source.LockBits(rect, ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        Dim dst As BitmapData = result.LockBits(rect, ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        Dim s(src.Stride * rect.Height - 1) As Byte, d(s.Length - 1) As Byte
        Marshal.Copy(src.Scan0, s, 0, s.Length)
        Marshal.Copy(dst.Scan0, d, 0, d.Length)
        ' A pixel's bytes are B, G, R, A; the matrix rows are R, G, B, A, then the offsets.
        Dim index As Integer() = {2, 1, 0, 3}
        For i As Integer = 0 To s.Length - 4 Step 4
            For c As Integer = 0 To 2
                Dim v As Single = matrix(4)(c)
                For row As Integer = 0 To 3
                    v += matrix(row)(c) * s(i + index(row)) / 255.0F
                Next
                If v < 0 Then d(i + index(c)) = 0
            Next
        Next
        Marshal.Copy(d, 0, dst.Scan0, d.Length)
        source.UnlockBits(src)
        result.UnlockBits(dst)
    End Sub

End Module
