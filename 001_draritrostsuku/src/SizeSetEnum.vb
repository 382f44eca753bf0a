''' <summary>
''' SizeSelectorが扱うサイズの種類
''' </summary>
Public Enum SizeSetEnum
    ''' <summary>写真サイズ</summary>
    PhotoSize = 0
    ''' <summary>用紙サイズ</summary>
    PrintSize = 1
End Enum
