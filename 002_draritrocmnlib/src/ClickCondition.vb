''' <summary>
''' クリック状態定数
''' </summary>
Public Enum ClickCondition

#Region "Enum"

    ''' <summary>
    ''' なし、設定中
    ''' </summary>
    None = 0

    ''' <summary>
    ''' 中央線上にマウスがある
    ''' </summary>
    Center = 1

    ''' <summary>
    ''' 頭のライン上にマウスがある
    ''' </summary>
    Head = 2

    ''' <summary>
    ''' あご下のライン上にマウスがある
    ''' </summary>
    Chin = 3

    ''' <summary>
    ''' 1つめのポイントをフォーカスしている
    ''' </summary>
    First = 4

    ''' <summary>
    ''' 2つめのポイントをフォーカスしている
    ''' </summary>
    Second = 5

#End Region

End Enum
