''' <summary>
''' 名前付きのサイズ（単位：mm）
''' </summary>
Public Class SizeSetBase

    Private _name As String
    Private _size As Size

    ''' <summary>
    ''' The parameterless form leaves the name Nothing and the size 0×0 until the properties are
    ''' set.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal name As String, ByVal size As Size)
        Me._name = name
        Me._size = size
    End Sub

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    ''' <summary>
    ''' Size is a structure, so the getter hands out a copy: changing Width on the returned value
    ''' leaves this object unchanged, and only assigning a whole Size updates it.
    ''' </summary>
    Public Property Size() As Size
        Get
            Return _size
        End Get
        Set(ByVal value As Size)
            _size = value
        End Set
    End Property

    Public ReadOnly Property Height() As Integer
        Get
            Return _size.Height
        End Get
    End Property

    Public ReadOnly Property Width() As Integer
        Get
            Return _size.Width
        End Get
    End Property

    ''' <summary>例：「パスポート (縦45mm×横35mm)」</summary>
    Public Overrides Function ToString() As String
        ' A Nothing name joins as an empty string under &, so an unnamed size still formats
        ' without an error.
        Return _name & " (縦" & _size.Height & "mm×横" & _size.Width & "mm)"
    End Function

End Class
