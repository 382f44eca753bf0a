''' <summary>
''' ドラッグ状態定数
''' </summary>
Public Enum DragCondition

#Region "Enum"

    ''' <summary>なし</summary>
    None = 0

    ''' <summary>矩形を設定中</summary>
    Creating = 1

    ''' <summary>矩形設定済み</summary>
    Created = 2

    ''' <summary>矩形を移動中</summary>
    Moving = 3

    ''' <summary>矩形を上下に拡大中</summary>
    SizingNorth = 4 'カーソル▲
    SizingSouth = 5 'カーソル▼

    ''' <summary>矩形を左右に拡大中</summary>
    SizingEast = 6 'カーソル▶
    SizingWest = 7 'カーソル◀

    ''' <summary>矩形を斜めに拡大中</summary>
    SizingNE = 8 'カーソル↗
    SizingNW = 9 'カーソル↖
    SizingSE = 10 'カーソル↘
    SizingSW = 11 'カーソル↙

    ''' <summary>顔半分の領域を設定中</summary>
    AutoPassport = 12

    ''' <summary>顔半分の領域を設定中</summary>
    AutoOriginal = 13

    ''' <summary>水平線を設定中</summary>
    TiltModify = 14

    ''' <summary>垂直線を設定中</summary>
    TiltModifyV = 15

#End Region

End Enum
