''' <summary>
''' Holds the shared state and helpers for ten-character keys: a 35-character alphabet, a base
''' character that selects a 32-character window of it, and the key's fields App, Opt, LimitDate,
''' LimitDays and LimitCount. Both constructors set the base character, either at random or from the
''' caller. Elements reads it on every call, so changing BaseChar changes how every key character
''' maps to a number. Convert10To2 and Convert2To10 turn integers into fixed-width bit strings and
''' back, so each 5-bit group matches one Elements position. LimitDays holds an index into
''' LimitDaysList, and LimitDays2 turns that index into a day count.
''' </summary>
Public Class KeyCommon
    ''' <summary>
    ''' The alphabet is A–N, the ten digits and P–Z: 35 characters, with no O. Elements is cut from
    ''' this order, so reordering it changes the meaning of every key.
    ''' </summary>
    Private Const KEYSTR As String = "ABCDEFGHIJKLMN0123456789PQRSTUVWXYZ"

#Region "プロパティ"

#Region "設定"

    '有効日数の設定(可変長)
    Private _LimitDaysList() As String = New String() _
            {"有効期限と同じ", _
             "登録後  5日", _
             "登録後 10日", _
             "登録後 15日", _
             "登録後 30日", _
             "登録後 60日", _
             "登録後 90日", _
             "無期限"}
    'App(アプリと機能に適用されるべき定数)
    '0:証明写真をつくろう！
    '1:トリミング de 顔写真！
    Private _AppList() As String = New String() _
            {"証明写真をつくろう！", _
             "トリミング de 顔写真！"}
    'Opt(App:0の場合アプリに適用されるべき定数)
    '0 傾き補正機能
    '1 印刷機能
    '2 ダブルプリント機能
    Private _OptList()() As String = New String()() _
            {New String() {"傾き補正機能", "印刷機能", "ダブルプリント機能"}, _
             New String() {"傾き補正機能"}}

    ''' <summary>
    ''' This must be one of KEYSTR's characters, otherwise Elements throws.
    ''' </summary>
    Private _BaseChar As Char
    Private _App As Integer
    Private _Opt As Integer
    Private _LimitDate As DateTime
    ''' <summary>
    ''' This is an index from 0 to 7 into _LimitDaysList, not a number of days.
    ''' </summary>
    Private _LimitDays As Integer
    Private _LimitCount As Integer

#Region "定数設定"

#Region "キーに使用できる文字列"

    ''' <summary>キーの元となる基礎データとして使用できる文字列(32文字)</summary>
    Public ReadOnly Property Elements() As String
        Get
            Dim nStart As Integer
            ' A BaseChar that is not in KEYSTR gives -1 here, and the Substring below then throws.
            nStart = KEYSTR.IndexOf(BaseChar)
            ' The alphabet is written twice so the window can wrap; the highest start, 34, ends at
            ' 66 of 70 characters. Example: BaseChar C (index 2) gives C–N, 0–9 and P–Y, leaving
            ' out A, B and Z, and BaseChar is always Elements(0).
            Return "ABCDEFGHIJKLMN0123456789PQRSTUVWXYZABCDEFGHIJKLMN0123456789PQRSTUVWXYZ".Substring(nStart, 32)
        End Get
    End Property
#End Region

#Region "キーに保存する値"

    ''' <summary>有効日数の設定(可変長)</summary>
    Public ReadOnly Property LimitDaysList() As String()
        Get
            Return _LimitDaysList
        End Get
    End Property

#End Region

#End Region

    ''' <summary>生成基準ID</summary>
    ''' <remarks>生成したキーの種類を決める。</remarks>
    Public Property BaseChar() As Char
        Get
            Return _BaseChar
        End Get
        Set(ByVal Value As Char)
            _BaseChar = Value
        End Set
    End Property

    ''' <summary>
    ''' キーに使用できる文字列 
    ''' </summary>
    Public ReadOnly Property KeyString() As String
        Get
            Return KEYSTR
        End Get
    End Property

    Public ReadOnly Property AppList() As String()
        Get
            Return _AppList
        End Get
    End Property

    Public ReadOnly Property OptList() As String()()
        Get
            Return _OptList
        End Get
    End Property

#End Region

#End Region

#Region "コンストラクタ"

    Public Sub New()
        '初期値としてランダムにひとつ選択する。
        BaseChar = RandomBaseKey()
    End Sub

    Public Sub New(ByVal _BaseChar As Char)
        '指定された値から生成
        Me.BaseChar = _BaseChar
    End Sub

#End Region

#Region "メソッド"

#Region "Utility"

    ''' <summary>使用できる基礎キーをランダムに1つ選択</summary>
    Public Function RandomBaseKey() As Char
        Dim rnd As Random = New Random
        Dim strKey As String
        Randomize()
        ' Next(35) returns 0 to 34, so any of the 35 characters can be picked.
        strKey = KEYSTR.Substring(rnd.Next(35), 1)
        Return CChar(strKey)
    End Function

#Region "文字列と2進数との相互変換"

    ''' <summary>整数を指定された文字長さで2進数に変換するメソッド</summary>
    ''' <param name="num">変換する元となる10進数の値</param>
    ''' <param name="length">変換後の文字数</param>
    ''' <returns>2進数に変換された文字列</returns>
    ''' <remarks>変換後の文字数が指定した文字数を超えると例外発生します。</remarks>
    Public Function Convert10To2(ByVal num As Integer, ByVal length As Integer) As String
        Dim str As String = Convert.ToString(num, 2)
        If str.Length > length Then Throw New Exception("Convert10To2：変換後の文字数が指定した文字数を超えてしまいます。")
        ' Pads on the left with zeros. Example: num 5 with length 5 gives "101", then "00101". A
        ' negative num converts to 32 binary digits, so it throws for any shorter length.
        Return New String("0"c, length - str.Length) + str
    End Function

    ''' <summary>2進数文字列から10進数に変換するメソッド</summary>
    ''' <param name="str">変換する元となる2進数の文字列表現</param>
    ''' <returns>10進数に変換された整数値</returns>
    Public Function Convert2To10(ByVal str As String) As Integer
        ' Example: "00101" gives 5; a character other than 0 or 1 makes Convert.ToInt32 throw.
        Return Convert.ToInt32(str, 2)
    End Function

#End Region

#End Region

#End Region

#Region "プロパティ"

    Public Property App() As Integer
        Get
            Return _App
        End Get
        Set(ByVal Value As Integer)
            _App = Value
        End Set
    End Property

    Public Property Opt() As Integer
        Get
            Return _Opt
        End Get
        Set(ByVal Value As Integer)
            _Opt = Value
        End Set
    End Property

    Public Property LimitDate() As DateTime
        Get
            Return _LimitDate
        End Get
        Set(ByVal Value As DateTime)
            _LimitDate = Value
        End Set
    End Property

#Region "利用可能期間タイプ(日数)"

    Public Property LimitDays() As Integer
        Get
            Return _LimitDays
        End Get
        Set(ByVal Value As Integer)
            _LimitDays = Value
        End Set
    End Property

    '実際のDay値
    Public ReadOnly Property LimitDays2() As Integer
        Get
            ' Index 1–6 gives 5, 10, 15, 30, 60 or 90 days, matching the labels in LimitDaysList;
            ' 7, the last entry, gives -1.
            Select Case LimitDays
                Case 0
                    Return 0
                Case 1
                    Return 5
                Case 2
                    Return 10
                Case 3
                    Return 15
                Case 4
                    Return 30
                Case 5
                    Return 60
                Case 6
                    Return 90
                Case 7
                    Return -1
            End Select
            ' Any index outside 0–7 falls through to 0, the same as index 0.
            Return 0
        End Get
    End Property

#End Region

    '最大利用可能回数
    Public Property LimitCount() As Integer
        Get
            Return _LimitCount
        End Get
        Set(ByVal Value As Integer)
            _LimitCount = Value
        End Set
    End Property

#End Region

End Class
