''' <summary>
''' 設定の基本クラス
''' </summary>
Public Class SettingsBase

    ''' <summary>
    ''' PhotoSize and PhotoRatio both read through this field, so it must not be Nothing when they
    ''' are used.
    ''' </summary>
    Private _photoSizeSet As SizeSetBase

    Public Sub New(ByVal photoSizeSet As SizeSetBase)
        Me._photoSizeSet = photoSizeSet
    End Sub

    ''' <summary>写真サイズ</summary>
    Public Property PhotoSizeSet() As SizeSetBase
        Get
            Return _photoSizeSet
        End Get
        Set(ByVal value As SizeSetBase)
            _photoSizeSet = value
        End Set
    End Property

    ''' <summary>写真サイズ（mm）</summary>
    Public ReadOnly Property PhotoSize() As Size
        Get
            Return _photoSizeSet.Size
        End Get
    End Property

    ''' <summary>写真の縦横比（幅÷高さ）。35×45mm なら 0.777…</summary>
    Public ReadOnly Property PhotoRatio() As Double
        Get
            ' Both operands are Integer, but VB's / always gives a Double, so 35 / 45 is not
            ' truncated to 0; a height of 0 gives Infinity or NaN rather than an exception.
            Return _photoSizeSet.Width / _photoSizeSet.Height
        End Get
    End Property

End Class
