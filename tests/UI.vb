Imports System.Reflection
''' <summary>
''' Drives modal windows from a test: a timer answers each message box (recording its text) and runs
''' the action registered for a dialog once that dialog is open.
''' </summary>
Public Module UI
    Public Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.Yes
    Private ReadOnly _actions As New Dictionary(Of Type, Action(Of Form))
    ' Two timers, so that message boxes are answered while a dialog's action waits on one.
    Private WithEvents _boxes As New Timer With {.Interval = 100, .Enabled = True}
    Private WithEvents _dialogs As New Timer With {.Interval = 100, .Enabled = True}

    Public Sub WhenOpen(Of T As Form)(ByVal act As Action(Of T))
        _actions(GetType(T)) = Sub(f) act(DirectCast(f, T))
    End Sub

    Public Sub Pump(ByVal ms As Integer)
        Dim sw = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs) Handles _boxes.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If field IsNot Nothing AndAlso f.Visible Then
                Messages.Add(CStr(field.GetValue(f)))
                f.DialogResult = Answer
            End If
        Next
    End Sub

    Private Sub RunActions(ByVal sender As Object, ByVal e As EventArgs) Handles _dialogs.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso _actions.ContainsKey(f.GetType()) Then
                Dim act = _actions(f.GetType())
                _actions.Remove(f.GetType())
                Try
                    act(f)
                Catch ex As Exception
                    Messages.Add("action failed: " & ex.Message)
                    f.Close()
                End Try
            End If
        Next
    End Sub
End Module
