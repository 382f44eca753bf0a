''' <summary>
''' Extends the shared settings base with a second photo size, a print paper size, picture counts,
''' spacing and a print direction, and registers SizeSet as a known type for XML serialization. The
''' parameterless constructor builds defaults from the first entry of each size list in
''' CommonMethods plus fixed numbers. It then chains to the full constructor, which passes the first
''' photo size to the base class. The obsolete members are marked as errors, so code can no longer
''' use them.
''' </summary>
<System.Xml.Serialization.XmlInclude(GetType(SizeSet))>
Public Class Settings
	Inherits draritro.cmnlib.SettingsBase
	Public Sub New()
		' Defaults: both photo sizes come from the first photo-size entry and the print size from
		' the first print-size entry. PrintPics is 6, PrintPics2 is 0, ExtraSpace is 1, and
		' PeriodSpaceX and PeriodSpaceY are both 3.
		Me.New(CType(CommonMethods.InitPhotoSize().Items(0), SizeSet),
			   CType(CommonMethods.InitPhotoSize().Items(0), SizeSet),
			   CType(CommonMethods.InitPrintSize().Items(0), SizeSet), 6, 0, 1, 3, 3)
	End Sub

	Sub New(photoSizeSet As SizeSet, photoSizeSet2 As SizeSet, printSizeSet As SizeSet,
			printPics As Integer, printPics2 As Integer, extraSpace As Integer,
			periodSpaceX As Integer, periodSpaceY As Integer)
		MyBase.New(photoSizeSet)
		Me.PhotoSizeSet2 = photoSizeSet2
		Me.PrintSizeSet = printSizeSet
		Me.PrintPics = printPics
		Me.PrintPics2 = printPics2
		Me.ExtraSpace = extraSpace
		Me.PeriodSpaceX = periodSpaceX
		Me.PeriodSpaceY = periodSpaceY
	End Sub

	''' <summary>設定バージョン</summary>
	''' <remarks>このクラスの定義を変更した場合、バージョンを変更しなければならない</remarks>
	Public ReadOnly Property Version As Integer	'バージョンを手動で設定すること。
		Get
			Return 1
		End Get
	End Property

	''' <summary>写真サイズ2</summary>
	Public Property PhotoSizeSet2 As SizeSet
	''' <summary>印刷サイズ</summary>
	Public Property PrintSizeSet As SizeSet

	''' <summary>写真サイズ2</summary>
	Public ReadOnly Property PhotoSize2() As Size
		Get
			' When PhotoSizeSet2 is Nothing, the getter fills it from the base PhotoSizeSet, so
			' reading PhotoSize2 also changes the stored value.
			If IsNothing(PhotoSizeSet2) Then
				PhotoSizeSet2 = CType(MyBase.PhotoSizeSet, SizeSet)
			End If
			Return PhotoSizeSet2.Size
		End Get
	End Property

	''' <summary>印刷サイズ</summary>
	Public ReadOnly Property PrintSize As Size
		Get
			' There is no fallback here, so PrintSizeSet must be set before PrintSize is read.
			Return PrintSizeSet.Size
		End Get
	End Property
	''' <summary>印刷する写真の数量</summary>
	Public Property PrintPics As Integer
	''' <summary>印刷する写真の数量2</summary>
	Public Property PrintPics2 As Integer
	''' <summary>余白</summary>
	Public Property ExtraSpace As Integer
	''' <summary>間隔X</summary>
	Public Property PeriodSpaceX As Integer
	''' <summary>間隔Y</summary>
	Public Property PeriodSpaceY As Integer
	''' <summary>印刷方向</summary>
	Public Property PrintDirection As Boolean

	''' <summary>写真サイズ文字列</summary>
	<Obsolete("SizeSetに移行", True)>
	Public Property PhotoSizeString2 As String
	''' <summary>印刷サイズ文字列(適用する用紙。例A3など)</summary>
	<Obsolete("SizeSetに移行", True)>
	Public Property PrintSizeString As String
	''' <summary>間隔</summary>
	<Obsolete("PeriodSpaceX、PeriodSpaceYに移行", True)>
	Public Property PeriodSpace As Integer
	''' <summary>カスタム指定用紙</summary>
	<Obsolete("SizeSetに移行", True)>
	Public Property UserPrintSizeString As String
	''' <summary>カスタム指定用紙2</summary>
	<Obsolete("SizeSetに移行", True)>
	Public Property UserPrintSizeString2 As String
	''' <summary>カスタム指定用紙3</summary>
	<Obsolete("SizeSetに移行", True)>
	Public Property UserPrintSizeString3 As String
	''' <summary>固定サイズ出力フラグ</summary>
	<Obsolete("共通設定に変更", True)>
	Public Property FixedSizeFlag As Boolean
	''' <summary>印刷サイズに対し、サイズ指定の方向</summary>
	<Obsolete("共通設定に変更", True)>
	Public Property FixedSizeDirection As Boolean
	''' <summary>適用する用紙の何割でデータを作成するか、百分率で指定</summary>
	<Obsolete("共通設定に変更", True)>
	Public Property FixedSize As Integer
	''' <summary>印刷品質、0〜100</summary>
	<Obsolete("共通設定に変更", True)>
	Public Property OutputQuality As Integer

End Class
