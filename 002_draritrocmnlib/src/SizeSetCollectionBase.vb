''' <summary>
''' 名前付きサイズの一覧
''' </summary>
Public Class SizeSetCollectionBase

    Private _items As New List(Of SizeSetBase)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The getter returns the live list, so callers that add to it or replace an entry by index
    ''' change this collection directly; the setter swaps in another list object.
    ''' </summary>
    Public Property Items() As List(Of SizeSetBase)
        Get
            Return _items
        End Get
        Set(ByVal value As List(Of SizeSetBase))
            _items = value
        End Set
    End Property

    Public Sub Add(ByVal item As SizeSetBase)
        _items.Add(item)
    End Sub

    ''' <summary>同じ名前のサイズをすべて削除</summary>
    Public Sub RemoveName(ByVal name As String)
        ' A name that no item has leaves the list unchanged.
        _items.RemoveAll(Function(item) item.Name = name)
    End Sub

    ''' <summary>名前の位置。見つからない場合は -1</summary>
    Public Function IndexOf(ByVal name As String) As Integer
        ' Only the first match is reported, so when names repeat the later entries are never found
        ' this way.
        Return _items.FindIndex(Function(item) item.Name = name)
    End Function

End Class
