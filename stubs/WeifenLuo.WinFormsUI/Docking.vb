' Stand-in for WeifenLuo's docking library (its 1.x API, WeifenLuo.WinFormsUI), with only the members
' the forms use. No docking: a content shown with Show(manager) opens as an MDI child of the form that
' holds the manager (Document contents maximized), and HideOnClose hides it when the user closes it.
Namespace WeifenLuo.WinFormsUI

    Public Enum DockState
        Unknown
        Document
    End Enum

    ''' <summary>Marks the MDI form that holds it; contents shown with it become that form's children.</summary>
    Public Class DockManager
        Inherits Control
    End Class

    Public Class Content
        Inherits Form

        Public Property HideOnClose As Boolean
        Public Property ShowHint As DockState

        Public Overloads Sub Show(ByVal dockManager As DockManager)
            MdiParent = dockManager.FindForm()
            Show()
            Activate()
            If ShowHint = DockState.Document Then WindowState = FormWindowState.Maximized
        End Sub

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If HideOnClose AndAlso e.CloseReason = CloseReason.UserClosing Then
                e.Cancel = True
                Hide()
            End If
        End Sub
    End Class

End Namespace
