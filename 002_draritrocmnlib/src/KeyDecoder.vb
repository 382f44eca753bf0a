''' <summary>
''' Checks a ten-character key and unpacks it into the inherited KeyCommon properties. The first
''' character becomes BaseChar, which fixes Elements for the rest of the key. A checksum is then
''' tested, and eight characters are read as a 40-bit string.
''' </summary>
Public Class KeyDecoder
    Inherits KeyCommon

#Region "メソッド"

    ''' <summary>キーコード解読クラス</summary>
    ''' <param name="key">解読すべきキー文字列</param>
    ''' <returns>
    '''Trueならキー復号化成功。
    '''後は各プロパティから情報を取得する。
    '''</returns>
    Public Function DecordKey(ByVal key As String) As Boolean
        Dim BinStr As String = ""
        Try
            Dim year As Integer
            Dim month As Integer
            Dim day As Integer

            '解読文字はない?
            If IsNothing(key) Then Return False
            '長さは正しい?
            If key.Length <> 10 Then Return False

            '生成基準ID判定
            If KeyString.IndexOf(key.Substring(0, 1)) = -1 Then Return False
            '変更
            BaseChar = CChar(key.Substring(0, 1))

            'キーの各文字が32文字の定数で構成されているかチェック
            For Each c As Char In key.ToCharArray
                ' BaseChar has already changed by this point, so a rejected key still leaves it
                ' set.
                If Elements.IndexOf(c) = -1 Then Return False
            Next

            'チェックサム判定
            Dim CheckSum As Integer = 0
            For i As Integer = 1 To 8
                CheckSum += (i * Elements.IndexOf(key.Substring(i, 1)))
            Next
            ' Example: if characters 1–8 all sit at index 1, the sum is 36, so character 9 must be
            ' Elements(4).
            If Elements.Substring(CheckSum Mod 32, 1) <> key.Substring(9, 1) Then Return False

            'キーの元になっているバイナリデータの復元をおこなう
            For Each c As Char In key.Substring(1, 8).ToCharArray
                ' Each character appends its 5-bit Elements index, so the bit positions read below
                ' are fixed.
                BinStr += Convert10To2(Elements.IndexOf(c), 5)
            Next

            '生成した値を各プロパティに入れる
            App = Convert2To10(BinStr.Substring(1, 1))
            Opt = Convert2To10(BinStr.Substring(3, 2))

            ' The 10 bits count months: 13 gives January 2001, while 24 gives month 0, which
            ' becomes December 2001.
            year = Math.Floor(Convert2To10(BinStr.Substring(5, 10)) / 12) + 2000
            month = Convert2To10(BinStr.Substring(5, 10)) Mod 12
            day = Convert2To10(BinStr.Substring(15, 5))
            If month = 0 Then
                month = 12
                year -= 1
            End If
            ' An impossible day, such as 0, throws; the catch shows the message and returns False,
            ' with App and Opt already overwritten.
            LimitDate = New DateTime(year, month, day)

            LimitDays = Convert2To10(BinStr.Substring(20, 3))
            LimitCount = Convert2To10(BinStr.Substring(23, 5))

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

    End Function

#End Region

End Class
