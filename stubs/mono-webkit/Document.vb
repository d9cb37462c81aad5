' Stand-in for the browser engine's page (Mono.WebBrowser.DOM.IDocument): the fetched page parsed
' with HtmlAgilityPack. Windows Forms reaches it for Document.Forms, GetElementsByTagName,
' DocumentText (DocumentElement's OuterHTML: the raw page source) and Url; the other members throw
' NotSupportedException.
Imports HtmlAgilityPack
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit
    Friend Class Document
        Inherits Node
        Implements IDocument

        Private ReadOnly _html As New HtmlDocument()
        Private ReadOnly _source As String
        Private ReadOnly _url As String

        ''' <param name="source">The page as the server sent it.</param>
        ''' <param name="url">The page's final absolute address.</param>
        Friend Sub New(ByVal source As String, ByVal url As String)
            _source = source
            _url = url
            _html.LoadHtml(source)
        End Sub

        Private ReadOnly Property IDocument_Forms As IElementCollection Implements IDocument.Forms
            Get
                ' Forms and tag lookups read the page as it was fetched, and no script runs on it,
                ' so elements a script would add never appear here as they would in the browser
                ' engine.
                Return Element.ByTag(_html.DocumentNode, "form")
            End Get
        End Property

        Private Function IDocument_GetElementsByTagName(ByVal name As String) As IElementCollection Implements IDocument.GetElementsByTagName
            Return Element.ByTag(_html.DocumentNode, name)
        End Function

        Private ReadOnly Property IDocument_DocumentElement As IElement Implements IDocument.DocumentElement
            Get
                Return New Element(_html.DocumentNode, _source)
            End Get
        End Property

        Private ReadOnly Property IDocument_Url As String Implements IDocument.Url
            Get
                Return _url
            End Get
        End Property

        Private Function IDocument_GetHashCode() As Integer Implements IDocument.GetHashCode
            Return MyBase.GetHashCode()
        End Function
        Private ReadOnly Property IDocument_Active As IElement Implements IDocument.Active
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Property IDocument_ActiveLinkColor As String Implements IDocument.ActiveLinkColor
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private ReadOnly Property IDocument_Anchors As IElementCollection Implements IDocument.Anchors
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IDocument_Applets As IElementCollection Implements IDocument.Applets
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Property IDocument_Background As String Implements IDocument.Background
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private Property IDocument_BackColor As String Implements IDocument.BackColor
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private ReadOnly Property IDocument_Body As IElement Implements IDocument.Body
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Property IDocument_Charset As String Implements IDocument.Charset
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private Property IDocument_Cookie As String Implements IDocument.Cookie
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private ReadOnly Property IDocument_DocType As IDocumentType Implements IDocument.DocType
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IDocument_Domain As String Implements IDocument.Domain
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Property IDocument_ForeColor As String Implements IDocument.ForeColor
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private ReadOnly Property IDocument_Images As IElementCollection Implements IDocument.Images
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IDocument_Implementation As IDOMImplementation Implements IDocument.Implementation
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Property IDocument_LinkColor As String Implements IDocument.LinkColor
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private ReadOnly Property IDocument_Links As IElementCollection Implements IDocument.Links
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property IDocument_Stylesheets As IStylesheetList Implements IDocument.Stylesheets
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Property IDocument_Title As String Implements IDocument.Title
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private Property IDocument_VisitedLinkColor As String Implements IDocument.VisitedLinkColor
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private ReadOnly Property IDocument_Window As IWindow Implements IDocument.Window
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Function IDocument_CreateAttribute(ByVal name As String) As IAttribute Implements IDocument.CreateAttribute
            Throw New NotSupportedException()
        End Function
        Private Function IDocument_CreateElement(ByVal tagName As String) As IElement Implements IDocument.CreateElement
            Throw New NotSupportedException()
        End Function
        Private Function IDocument_GetElementById(ByVal id As String) As IElement Implements IDocument.GetElementById
            Throw New NotSupportedException()
        End Function
        Private Function IDocument_GetElement(ByVal x As Integer, ByVal y As Integer) As IElement Implements IDocument.GetElement
            Throw New NotSupportedException()
        End Function
        Private Sub IDocument_Write(ByVal text As String) Implements IDocument.Write
            Throw New NotSupportedException()
        End Sub
        Private Function IDocument_InvokeScript(ByVal script As String) As String Implements IDocument.InvokeScript
            Throw New NotSupportedException()
        End Function
        ''' <summary>
        ''' Declared but never raised here, whereas the browser engine raises it when a page load
        ''' stops.
        ''' </summary>
        Private Event IDocument_LoadStopped As EventHandler Implements IDocument.LoadStopped
    End Class
End Namespace
