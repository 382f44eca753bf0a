' Keeps a list of photo records that can be saved as XML, plus two IComparer classes that order
' either those records or ListView rows. PhotoBoxDataComparer compares PhotoBoxData by one chosen
' field. ListViewItemComparer compares one column's text as a string, an integer or a date. Both
' comparers work the same way: SortOrder.None makes every pair equal, otherwise the field
' comparison gives a signed result and Descending negates it. PhotoBox wraps an ArrayList of
' PhotoBoxData and finds entries by their GUID-string ID, and its attribute tells XmlSerializer
' how to write the untyped list elements.
Imports System.Xml.Serialization

Public Class PhotoBoxDataComparer
	Implements IComparer
	Public Sub New()
		Me._order = SortOrder.Ascending
		Me._mode = ComparerMode.AddedDate
	End Sub

	Public Enum ComparerMode As Integer
		ID
		Name
		TakenDate
		AddedDate
		Size
	End Enum
	''' <summary>
	''' ソートの種類 (昇順か降順か)
	''' </summary>
	Private _order As SortOrder
	''' <summary>
	''' 比較する項目
	''' </summary>
	Private _mode As ComparerMode

	''' <summary>
	''' ソートの種類 (昇順か降順か)
	''' </summary>
	Public Property Order As SortOrder
		Set(ByVal Value As SortOrder)
			Me._order = Value
		End Set
		Get
			Return Me._order
		End Get
	End Property

	''' <summary>
	''' 比較する項目
	''' </summary>
	Public Property Mode As ComparerMode
		Set(ByVal Value As ComparerMode)
			Me._mode = Value
		End Set
		Get
			Return Me._mode
		End Get
	End Property


	''' <summary>
	''' PhotoBoxDataComparerクラスのコンストラクタ
	''' </summary>
	''' <param name="col">ソートする列番号</param>
	''' <param name="ord">ソートの種類 (昇順か降順か)</param>
	''' <param name="cmod">比較する項目</param>
	Public Sub New(ByVal col As Integer, ByVal ord As SortOrder, ByVal cmod As ComparerMode)
		Me._order = ord
		Me._mode = cmod
	End Sub

	''' <summary>
	''' xがyより小さいときはマイナスの数、大きいときはプラスの数、
	''' 同じときは0を返す
	''' </summary>
	Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
		' With None every pair reports 0, so no field decides the order.
		If Me._order = SortOrder.None Then
			Return 0
		End If
		Dim result As Integer = 0
		' Both arguments must be PhotoBoxData, because CType throws InvalidCastException for any
		' other type.
		Dim itemX As PhotoBoxData = CType(x, PhotoBoxData)
		Dim itemY As PhotoBoxData = CType(y, PhotoBoxData)

		' X と Y を比較する
		Select Case Me._mode
		Case ComparerMode.ID
			result = String.Compare(itemX.ID, itemY.ID)
		Case ComparerMode.Name
			result = String.Compare(itemX.Name, itemY.Name)
		Case ComparerMode.TakenDate
			result = DateTime.Compare(itemX.TakenDate, itemY.TakenDate)
		Case ComparerMode.AddedDate
			result = DateTime.Compare(itemX.AddedDate, itemY.AddedDate)
		Case ComparerMode.Size
			' Size mode compares only the photo height from each record's Settings, so 100x50 and
			' 80x50 give 0, and Settings must be set on both records.
			result = itemX.Settings.PhotoSize.Height.CompareTo(itemY.Settings.PhotoSize.Height)
		End Select


		'降順のときは、比較結果に-1をかける
		If Me._order = SortOrder.Descending Then
			' Negating flips the sign: a field result of -1 (x first) becomes 1, so later items
			' come first.
			result = -result
		End If

		Return result
	End Function
End Class
Public Class ListViewItemComparer
	Implements IComparer
	Public Sub New()
		Me._column = 0
		Me._order = SortOrder.Ascending
		Me._mode = ComparerMode.String
	End Sub

	Public Enum ComparerMode As Integer
		[String]
		[Integer]
		[DateTime]
	End Enum


	''' <summary>
	''' ソートすべき列番号
	''' </summary>
	Private _column As Integer

	''' <summary>
	''' ソートの種類 (昇順か降順か)
	''' </summary>
	Private _order As SortOrder

	''' <summary>
	''' 比較するデータ型
	''' </summary>
	Private _mode As ComparerMode
	Private _columnModes As ComparerMode()

	''' <summary>
	''' ソートすべき列番号
	''' </summary>
	Public Property Column As Integer
		Set(ByVal Value As Integer)
			' Assigning the column already in use toggles the direction. For column 2 Ascending,
			' setting 2 again gives Descending, and setting it once more gives Ascending. A
			' different column keeps the current order, and None stays None.
			If Me._column = Value Then
				If Me._order = SortOrder.Ascending Then
					Me._order = SortOrder.Descending
				ElseIf Me._order = SortOrder.Descending Then
					Me._order = SortOrder.Ascending
				End If
			End If
			Me._column = Value
		End Set
		Get
			Return Me._column
		End Get
	End Property

	''' <summary>
	''' ソートの種類 (昇順か降順か)
	''' </summary>
	Public Property Order As SortOrder
		Set(ByVal Value As SortOrder)
			Me._order = Value
		End Set
		Get
			Return Me._order
		End Get
	End Property

	''' <summary>
	''' 比較するデータ型
	''' </summary>
	Public Property Mode As ComparerMode
		Set(ByVal Value As ComparerMode)
			Me._mode = Value
		End Set
		Get
			Return Me._mode
		End Get
	End Property

	''' <summary>
	''' 列ごとの比較するデータ型
	''' </summary>
	Public WriteOnly Property ColumnModes As ComparerMode()
		Set(ByVal Value As ComparerMode())
			Me._columnModes = Value
		End Set
	End Property


	''' <summary>
	''' ListViewItemComparerクラスのコンストラクタ
	''' </summary>
	''' <param name="col">ソートする列番号</param>
	''' <param name="ord">ソートの種類 (昇順か降順か)</param>
	''' <param name="cmod">比較するデータ型</param>
	Public Sub New(ByVal col As Integer, ByVal ord As SortOrder, ByVal cmod As ComparerMode)
		Me._column = col
		Me._order = ord
		Me._mode = cmod
	End Sub

	''' <summary>
	''' xがyより小さいときはマイナスの数、大きいときはプラスの数、
	''' 同じときは0を返す
	''' </summary>
	Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
		If Me._order = SortOrder.None Then
			Return 0
		End If
		Dim result As Integer = 0
		Dim itemX As ListViewItem = CType(x, ListViewItem)
		Dim itemY As ListViewItem = CType(y, ListViewItem)

		' A per-column mode table overrides Mode when it is set and long enough to cover the
		' current column. The chosen value is written into _mode, so it stays in effect for later
		' calls and is what the Mode property returns.
		If Not Me._columnModes Is Nothing Then
			If Me._columnModes.Length > Me._column Then
				Me._mode = Me._columnModes(Me._column)
			End If

		End If

		' X と Y を比較する
		Select Case Me._mode
		Case ComparerMode.String
			' Every mode reads SubItems at the current column, so each row needs at least column+1
			' subitems.
			result = [String].Compare(itemX.SubItems(Me._column).Text, itemY.SubItems(Me._column).Text)
		Case ComparerMode.Integer
			' Integer mode compares numerically, so "9" sorts before "10", unlike String mode.
			' Text that is not a number makes Integer.Parse throw FormatException.
			result = Integer.Parse(itemX.SubItems(Me._column).Text).CompareTo(Integer.Parse(itemY.SubItems(Me._column).Text))
		Case ComparerMode.DateTime
			' Date text is parsed with the current culture's format before the two values are
			' compared.
			result = DateTime.Compare(DateTime.Parse(itemX.SubItems(Me._column).Text), DateTime.Parse(itemY.SubItems(Me._column).Text))
		End Select

		'降順のときは、比較結果に-1をかける
		If Me._order = SortOrder.Descending Then
			result = -result
		End If

		Return result
	End Function
End Class

Public Class PhotoBox

	<XmlArrayItem(GetType(PhotoBoxData))> _
	Public Property PhotoBoxDataList As ArrayList

	Public Sub New()
		' Starts with an empty list so Add works on a new instance; XmlSerializer also calls this
		' constructor before it fills the list.
		Me.PhotoBoxDataList = New ArrayList()
	End Sub
	Public Sub Add(ByVal data As PhotoBoxData)
		Me.PhotoBoxDataList.Add(data)
	End Sub
	Public Sub Remove(ByVal data As PhotoBoxData)
		Me.PhotoBoxDataList.Remove(data)
	End Sub
	Public Sub Remove(ByVal ID As String)
		' Exit Sub right after removing is required, because continuing a For Each over an
		' ArrayList after it changes throws InvalidOperationException. Only the first record with
		' the ID is removed.
		For Each data As PhotoBoxData In PhotoBoxDataList
			If data.ID = ID Then
				Me.Remove(data)
				Exit Sub
			End If
		Next
	End Sub
	''' <summary>
	''' Returns the zero-based position of the first record with the ID, or -1 when none matches.
	''' </summary>
	Public Function IndexOf(ByVal ID As String) As Integer
		Dim cnt As Integer = 0
		For Each data As PhotoBoxData In PhotoBoxDataList
			If data.ID = ID Then
				Return cnt
			End If
			cnt += 1
		Next
		Return -1
	End Function
	Public Function Items() As ArrayList
		' Returns the list itself, so changes made through it also change this PhotoBox.
		Return Me.PhotoBoxDataList
	End Function
	Public Function Items(ByVal idx As Integer) As PhotoBoxData
		' An index outside the list throws ArgumentOutOfRangeException from the ArrayList.
		Return CType(PhotoBoxDataList.Item(idx), PhotoBoxData)
	End Function
	Public Function Items(ByVal ID As String) As PhotoBoxData
		For Each data As PhotoBoxData In PhotoBoxDataList
			If data.ID = ID Then
				Return data
			End If
		Next
		' When no record matches, the result is Nothing, so callers must check for it.
		Return Nothing
	End Function

End Class
Public Class PhotoBoxData


	Public Sub New()
		' Each new record gets a fresh GUID string. When a record is loaded from XML, the stored
		' ID is assigned afterwards and replaces it.
		Me.ID = Guid.NewGuid().ToString()
	End Sub

	Public Property ID As String
	Public Property Name As String
	Public Property Memo As String
	Public Property OriginalFileName As String
	Public Property TakenDate As DateTime
	Public Property AddedDate As DateTime
	Public Property Rect As Rectangle
	Public Property Settings As Settings
	''' <summary>
	''' Images are left out of the XML, so a loaded record has Image and Thumbnail as Nothing until
	''' they are set again.
	''' </summary>
	<XmlIgnore()> _
	Public Property Image As Image
	<XmlIgnore()> _
	Public Property Thumbnail As Image
End Class
