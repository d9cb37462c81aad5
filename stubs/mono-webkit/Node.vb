' Stand-in for the browser engine's DOM node (Mono.WebBrowser.DOM.INode): the part that pages and
' elements share. Nothing here is used by Windows Forms for the operations the program needs, so the
' members throw NotSupportedException; the events are plain events that are never raised.
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit
    ''' <summary>
    ''' Gives Element the INode members, and none of them do any work. Tree navigation, node data,
    ''' editing and event wiring throw NotSupportedException, while the mouse, key and focus events
    ''' can be subscribed but are never raised.
    ''' </summary>
    Friend MustInherit Class Node
        Implements INode

        Private Function INode_GetHashCode() As Integer Implements INode.GetHashCode
            Return MyBase.GetHashCode()
        End Function
        Private Function INode_Equals(ByVal obj As Object) As Boolean Implements INode.Equals
            Return MyBase.Equals(obj)
        End Function
        Private ReadOnly Property INode_Attributes As IAttributeCollection Implements INode.Attributes
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property INode_ChildNodes As INodeList Implements INode.ChildNodes
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property INode_FirstChild As INode Implements INode.FirstChild
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property INode_LastChild As INode Implements INode.LastChild
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property INode_LocalName As String Implements INode.LocalName
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property INode_Next As INode Implements INode.Next
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property INode_Owner As IDocument Implements INode.Owner
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property INode_Parent As INode Implements INode.Parent
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property INode_Previous As INode Implements INode.Previous
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private ReadOnly Property INode_Type As NodeType Implements INode.Type
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Property INode_Value As String Implements INode.Value
            Get
                Throw New NotSupportedException()
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException()
            End Set
        End Property
        Private ReadOnly Property INode_AccessibleObject As IntPtr Implements INode.AccessibleObject
            Get
                Throw New NotSupportedException()
            End Get
        End Property
        Private Function INode_InsertBefore(ByVal newChild As INode, ByVal refChild As INode) As INode Implements INode.InsertBefore
            Throw New NotSupportedException()
        End Function
        Private Function INode_ReplaceChild(ByVal newChild As INode, ByVal oldChild As INode) As INode Implements INode.ReplaceChild
            Throw New NotSupportedException()
        End Function
        Private Function INode_RemoveChild(ByVal child As INode) As INode Implements INode.RemoveChild
            Throw New NotSupportedException()
        End Function
        Private Function INode_AppendChild(ByVal child As INode) As INode Implements INode.AppendChild
            Throw New NotSupportedException()
        End Function
        Private Sub INode_FireEvent(ByVal eventName As String) Implements INode.FireEvent
            Throw New NotSupportedException()
        End Sub
        Private Sub INode_AttachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.AttachEventHandler
            Throw New NotSupportedException()
        End Sub
        Private Sub INode_DetachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.DetachEventHandler
            Throw New NotSupportedException()
        End Sub
        Private Sub INode_AttachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.AttachEventHandler
            Throw New NotSupportedException()
        End Sub
        Private Sub INode_DetachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.DetachEventHandler
            Throw New NotSupportedException()
        End Sub
        ''' <summary>
        ''' These events exist only to satisfy INode and nothing raises them, so handlers attached
        ''' through HtmlElement events never run, whereas a browser fires them on user input.
        ''' </summary>
        Private Event INode_Click As NodeEventHandler Implements INode.Click
        Private Event INode_DoubleClick As NodeEventHandler Implements INode.DoubleClick
        Private Event INode_KeyDown As NodeEventHandler Implements INode.KeyDown
        Private Event INode_KeyPress As NodeEventHandler Implements INode.KeyPress
        Private Event INode_KeyUp As NodeEventHandler Implements INode.KeyUp
        Private Event INode_MouseDown As NodeEventHandler Implements INode.MouseDown
        Private Event INode_MouseEnter As NodeEventHandler Implements INode.MouseEnter
        Private Event INode_MouseLeave As NodeEventHandler Implements INode.MouseLeave
        Private Event INode_MouseMove As NodeEventHandler Implements INode.MouseMove
        Private Event INode_MouseOver As NodeEventHandler Implements INode.MouseOver
        Private Event INode_MouseUp As NodeEventHandler Implements INode.MouseUp
        Private Event INode_OnFocus As NodeEventHandler Implements INode.OnFocus
        Private Event INode_OnBlur As NodeEventHandler Implements INode.OnBlur
    End Class
End Namespace
