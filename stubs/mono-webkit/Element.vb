' Stand-in for the browser engine's element (Mono.WebBrowser.DOM.IElement) over an HtmlAgilityPack
' node. Windows Forms reaches it for HtmlElement.GetAttribute, GetElementsByTagName and (for the page's
' root) DocumentText; the other members throw NotSupportedException.
Imports System.Linq
Imports HtmlAgilityPack
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit
    ''' <summary>
    ''' Reads attributes, tag lookups and markup from a parsed HtmlAgilityPack tree, not a live
    ''' browser DOM, so every value is the page as fetched and never reflects typing or scripts;
    ''' every other member throws NotSupportedException where a browser element would return or
    ''' change its state.
    ''' </summary>
    Friend Class Element
        Inherits Node
        Implements IElement

        Private ReadOnly _node As HtmlNode
        Private ReadOnly _source As String

        ''' <param name="source">The text OuterHTML gives instead of the node's own markup (the page
        ''' root gives the page's raw source); Nothing for the node's markup.</param>
        Friend Sub New(ByVal node As HtmlNode, Optional ByVal source As String = Nothing)
            _node = node
            _source = source
        End Sub

        ''' <summary>Descendants of a node whose tag is the given one, in document order, any case.</summary>
        Friend Shared Function ByTag(ByVal node As HtmlNode, ByVal tag As String) As ElementCollection
            Return New ElementCollection(node.Descendants().Where(Function(n) n.NodeType = HtmlNodeType.Element AndAlso String.Equals(n.Name, tag, StringComparison.OrdinalIgnoreCase)))
        End Function

        Private Shared Function Attribute(ByVal node As HtmlNode, ByVal name As String) As String
            For Each a As HtmlAttribute In node.Attributes
                If String.Equals(a.Name, name, StringComparison.OrdinalIgnoreCase) Then Return HtmlEntity.DeEntitize(a.Value)
            Next
            Return Nothing
        End Function

        ''' <summary>As the program's browser gives it: the attribute in any case, "" when absent; for
        ''' "value" a textarea's text, a select's selected (else first) option's value, "on" for a
        ''' checkbox or radio button without one.</summary>
        Private Function IElement_GetAttribute(ByVal name As String) As String Implements IElement.GetAttribute
            If String.Equals(name, "value", StringComparison.OrdinalIgnoreCase) Then
                Select Case _node.Name.ToLowerInvariant()
                    Case "textarea"
                        ' A textarea's value here is always the text in the markup, so edits a
                        ' user would make in a browser never show up.
                        Return HtmlEntity.DeEntitize(_node.InnerHtml)
                    Case "select"
                        Dim options As List(Of HtmlNode) = _node.Descendants("option").ToList()
                        If options.Count = 0 Then Return ""
                        ' With several options marked selected in one list, the first one wins
                        ' here, whereas a browser keeps the last one in a single-choice list.
                        Dim chosen As HtmlNode = options.FirstOrDefault(Function(o) Attribute(o, "selected") IsNot Nothing)
                        If chosen Is Nothing Then chosen = options(0)
                        Dim optionValue As String = Attribute(chosen, "value")
                        ' Only the ends are trimmed, so runs of whitespace inside the option text
                        ' stay as they are; a browser also collapses them to single spaces.
                        If optionValue Is Nothing Then optionValue = HtmlEntity.DeEntitize(chosen.InnerText).Trim()
                        Return optionValue
                    Case "input"
                        Dim type As String = Attribute(_node, "type")
                        If Attribute(_node, "value") Is Nothing AndAlso (String.Equals(type, "checkbox", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(type, "radio", StringComparison.OrdinalIgnoreCase)) Then Return "on"
                End Select
            End If
            Dim value As String = Attribute(_node, name)
            If value Is Nothing Then Return ""
            Return value
        End Function

        Private Function IElement_GetElementsByTagName(ByVal name As String) As IElementCollection Implements IElement.GetElementsByTagName
            Return ByTag(_node, name)
        End Function

        Private Property IElement_OuterHTML As String Implements IElement.OuterHTML
            Get
                If _source IsNot Nothing Then Return _source
                Return _node.OuterHtml
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property

        Private Function IElement_GetHashCode() As Integer Implements IElement.GetHashCode
            Return MyBase.GetHashCode()
        End Function
        Private ReadOnly Property IElement_All As IElementCollection Implements IElement.All
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IElement_Children As IElementCollection Implements IElement.Children
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IElement_ClientWidth As Integer Implements IElement.ClientWidth
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IElement_ClientHeight As Integer Implements IElement.ClientHeight
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IElement_ScrollHeight As Integer Implements IElement.ScrollHeight
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IElement_ScrollWidth As Integer Implements IElement.ScrollWidth
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Property IElement_ScrollLeft As Integer Implements IElement.ScrollLeft
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As Integer)
                Throw New NotSupportedException()
            End Set
        End Property
        Private Property IElement_ScrollTop As Integer Implements IElement.ScrollTop
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As Integer)
                Throw New NotSupportedException()
            End Set
        End Property
        Private ReadOnly Property IElement_OffsetHeight As Integer Implements IElement.OffsetHeight
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IElement_OffsetWidth As Integer Implements IElement.OffsetWidth
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IElement_OffsetLeft As Integer Implements IElement.OffsetLeft
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IElement_OffsetTop As Integer Implements IElement.OffsetTop
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IElement_OffsetParent As IElement Implements IElement.OffsetParent
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Property IElement_InnerText As String Implements IElement.InnerText
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private Property IElement_InnerHTML As String Implements IElement.InnerHTML
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private Property IElement_OuterText As String Implements IElement.OuterText
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private Property IElement_Style As String Implements IElement.Style
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private Property IElement_TabIndex As Integer Implements IElement.TabIndex
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As Integer)
                Throw New NotSupportedException()
            End Set
        End Property
        Private ReadOnly Property IElement_TagName As String Implements IElement.TagName
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Property IElement_Disabled As Boolean Implements IElement.Disabled
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As Boolean)
                Throw New NotSupportedException()
            End Set
        End Property
        Private ReadOnly Property IElement_ContentStream As IO.Stream Implements IElement.ContentStream
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Function IElement_AppendChild(ByVal child As IElement) As IElement Implements IElement.AppendChild
            Throw New NotSupportedException()
        End Function
        Private Sub IElement_Blur() Implements IElement.Blur
            Throw New NotSupportedException()
        End Sub
        Private Sub IElement_Focus() Implements IElement.Focus
            Throw New NotSupportedException()
        End Sub
        Private Function IElement_HasAttribute(ByVal name As String) As Boolean Implements IElement.HasAttribute
            Throw New NotSupportedException()
        End Function
        Private Sub IElement_ScrollIntoView(ByVal alignWithTop As Boolean) Implements IElement.ScrollIntoView
            Throw New NotSupportedException()
        End Sub
        Private Sub IElement_SetAttribute(ByVal name As String, ByVal value As String) Implements IElement.SetAttribute
            Throw New NotSupportedException()
        End Sub
    End Class
End Namespace
