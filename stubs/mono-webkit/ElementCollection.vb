' Stand-in for the browser engine's element list (Mono.WebBrowser.DOM.IElementCollection). Windows
' Forms walks it with GetEnumerator (HtmlElementCollection's Count, indexer and For Each); the members
' it never calls throw NotSupportedException.
Imports System.Collections
Imports HtmlAgilityPack
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit
    ''' <summary>
    ''' Holds a fixed list of Element wrappers built once from the given nodes. Enumeration and
    ''' Count work, while indexing, editing and synchronization members throw NotSupportedException
    ''' instead of acting as an engine list would.
    ''' </summary>
    Friend Class ElementCollection
        Implements IElementCollection

        Private ReadOnly _items As New List(Of IElement)

        Friend Sub New(ByVal nodes As IEnumerable(Of HtmlNode))
            For Each n As HtmlNode In nodes
                ' Each node is wrapped without a source string, so an item's OuterHTML is always
                ' that node's own markup.
                _items.Add(New Element(n))
            Next
        End Sub

        Private Function IEnumerable_GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Private ReadOnly Property ICollection_Count As Integer Implements ICollection.Count
            Get
                Return _items.Count
            End Get
        End Property

        Private Function IElementCollection_GetHashCode() As Integer Implements IElementCollection.GetHashCode
            Return MyBase.GetHashCode()
        End Function
        Private Function INodeList_GetHashCode() As Integer Implements INodeList.GetHashCode
            Return MyBase.GetHashCode()
        End Function
        Private Property IElementCollection_Item(ByVal index As Integer) As IElement Implements IElementCollection.Item
            Get
                ' Unlike a DOM element list, which returns the element at the index, the indexer
                ' throws here, so access by position must go through enumeration.
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As IElement)
                Throw New NotSupportedException()
            End Set
        End Property
        Private Property INodeList_Item(ByVal index As Integer) As INode Implements INodeList.Item
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As INode)
                Throw New NotSupportedException()
            End Set
        End Property
        Private Property IList_Item(ByVal index As Integer) As Object Implements IList.Item
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As Object)
                Throw New NotSupportedException()
            End Set
        End Property
        Private ReadOnly Property IList_IsReadOnly As Boolean Implements IList.IsReadOnly
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IList_IsFixedSize As Boolean Implements IList.IsFixedSize
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Function IList_Add(ByVal value As Object) As Integer Implements IList.Add
            Throw New NotSupportedException()
        End Function
        Private Function IList_Contains(ByVal value As Object) As Boolean Implements IList.Contains
            Throw New NotSupportedException()
        End Function
        Private Sub IList_Clear() Implements IList.Clear
            Throw New NotSupportedException()
        End Sub
        Private Function IList_IndexOf(ByVal value As Object) As Integer Implements IList.IndexOf
            Throw New NotSupportedException()
        End Function
        Private Sub IList_Insert(ByVal index As Integer, ByVal value As Object) Implements IList.Insert
            Throw New NotSupportedException()
        End Sub
        Private Sub IList_Remove(ByVal value As Object) Implements IList.Remove
            Throw New NotSupportedException()
        End Sub
        Private Sub IList_RemoveAt(ByVal index As Integer) Implements IList.RemoveAt
            Throw New NotSupportedException()
        End Sub
        Private ReadOnly Property ICollection_SyncRoot As Object Implements ICollection.SyncRoot
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property ICollection_IsSynchronized As Boolean Implements ICollection.IsSynchronized
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Sub ICollection_CopyTo(ByVal array As Array, ByVal index As Integer) Implements ICollection.CopyTo
            Throw New NotSupportedException()
        End Sub
    
    End Class
End Namespace
