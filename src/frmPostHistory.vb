Option Strict On
Option Explicit On
Imports MyGeneration.dOOdads

''' <summary>
''' Shows posted-advert records from the PostHistory entity in a checkbox list, grouped by calendar
''' day. Form Shown and the View button each call one of three FillListView overloads, which reset
''' the shared _postHistory filter, optionally restrict FldDate, load rows ordered by FldDate
''' ascending and pass them to UpdateListView. UpdateListView and the delete handler both report
''' through UpdateProgress, which drives the progress bar, percentage and total labels. Toolbar
''' buttons tick or untick entries, delete ticked rows by primary key, or open the selected
''' reference in the browser.
''' </summary>
Public Class frmPostHistory


    ''' <summary>
    ''' Reused by every load, so each FillListView starts with WhereClauseReset to stop an earlier
    ''' date filter from carrying over.
    ''' </summary>
    Private _postHistory As New PostHistory

#Region " * Standard Form Events *   "

    Private Sub FORM_SHOWN(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            FillListView()
        Catch ex As Exception
            errReporting(ex)
        End Try
    End Sub

    Private Sub FillListView()
        With _postHistory
            .Where.WhereClauseReset()
            .Query.AddOrderBy(.ColumnNames.FldDate, WhereParameter.Dir.ASC)
            ' Load returns False when no row matches, so UpdateListView runs only with at least
            ' one row; its Do loop reads the current row before calling MoveNext.
            If .Query.Load() = True Then
                UpdateListView()
            End If
        End With
    End Sub

    Private Sub FillListView(ByVal exactDate As DateTime, ByVal direction As Integer)
        With _postHistory
            .Where.WhereClauseReset()
            ' The value is used as passed, including its time of day, unlike the range overload,
            ' which takes only the date part.
            .Where.FldDate.Value = exactDate
            ' Direction 0 keeps records on or after exactDate; any other value keeps records on or
            ' before it.
            If direction = 0 Then
                .Where.FldDate.Operator = WhereParameter.Operand.GreaterThanOrEqual
            Else
                .Where.FldDate.Operator = WhereParameter.Operand.LessThanOrEqual
            End If
            .Query.AddOrderBy(.ColumnNames.FldDate, WhereParameter.Dir.ASC)
            If .Query.Load() = True Then
                UpdateListView()
            End If
        End With
    End Sub

    Private Sub FillListView(ByVal date1 As DateTime, ByVal date2 As DateTime)
        With _postHistory
            .Where.WhereClauseReset()
            ' This overload reads the pickers directly rather than date1 and date2; a From value
            ' of 3 May 14:20 becomes 3 May 00:00, and a To value of 5 May becomes 5 May 23:59:59.
            .Where.FldDate.BetweenBeginValue = dtFrom.Value.Date
            .Where.FldDate.BetweenEndValue = dtTo.Value.Date.AddDays(1).AddSeconds(-1)
            .Where.FldDate.Operator = WhereParameter.Operand.Between
            .Query.AddOrderBy(.ColumnNames.FldDate, WhereParameter.Dir.ASC)
            If .Query.Load() = True Then
                UpdateListView()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rows arrive ordered by date, so a new group starts each time the day changes: dates 1 May, 1
    ''' May, 2 May give two groups holding two items and one. Groups are only ever added, never
    ''' cleared.
    ''' </summary>
    Private Sub UpdateListView()
        Dim groupDate As DateTime
        Dim lstvGroup As ListViewGroup = Nothing
        Dim count As Integer = 0
        With _postHistory
            Do
                Dim lstitm As ListViewItem = lstvHistory.Items.Add(CStr(.FldRefNumber))
                lstitm.SubItems.Add(.FldAdTitle)
                lstitm.SubItems.Add(.FldAccountName)
                lstitm.SubItems.Add(.FldCamaignTitle)
                Dim currentDate As DateTime = .FldDate.Date
                ' The first row always opens a group, since groupDate has no meaningful value yet.
                If count = 0 Then
                    groupDate = .FldDate.Date
                    lstvGroup = New ListViewGroup(currentDate.ToLongDateString)
                    lstvHistory.Groups.Add(lstvGroup)
                    lstitm.Group = lstvGroup
                Else
                    If groupDate <> .FldDate.Date Then
                        groupDate = .FldDate.Date
                        lstvGroup = New ListViewGroup(currentDate.ToLongDateString)
                        lstvHistory.Groups.Add(lstvGroup)
                        lstitm.Group = lstvGroup
                    Else
                        lstitm.Group = lstvGroup
                    End If
                End If

                count += 1
                UpdateProgress(count, .RowCount)
            Loop While .MoveNext
        End With
    End Sub

    ''' <summary>
    ''' Value 3 of Total 4 gives 75%. On reaching Maximum the bar resets to 0, so a finished run
    ''' shows 0%. DoEvents lets the status strip repaint during long loops, and the total shows the
    ''' list's current item count.
    ''' </summary>
    Private Sub UpdateProgress(ByVal Value As Integer, ByVal Total As Integer)
        If Total > 0 Then
            progRef.Value = CInt((Value / Total) * 100)
        End If
        If progRef.Value = progRef.Maximum Then progRef.Value = 0
        lblPercentage.Text = CStr(progRef.Value) & "%"
        My.Application.DoEvents()
        lblTotal.Text = CStr(lstvHistory.Items.Count)
    End Sub

    ''' <summary>
    ''' Each ticked row's first column is parsed as the primary key, loaded into a separate entity,
    ''' marked deleted, saved, then removed from the list. Rows that fail to load stay listed; a
    ''' non-numeric reference throws, ending the loop with earlier deletions already saved.
    ''' </summary>
    Private Sub btnDeleteAd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Try
            Dim objPostHistory As New PostHistory
            Dim tot As Integer = lstvHistory.CheckedItems.Count
            Dim count As Integer
            For Each item As ListViewItem In lstvHistory.CheckedItems
                count += 1
                Dim ID As Integer = CInt(item.SubItems(0).Text)
                If objPostHistory.LoadByPrimaryKey(ID) Then
                    With objPostHistory
                        .MarkAsDeleted()
                        .Save()
                        item.Remove()
                        UpdateProgress(count, tot)
                    End With
                End If
            Next

        Catch ex As Exception
            errReporting(ex)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            errReporting(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Also runs on double-click. The first selected reference is escaped and appended to the
    ''' usrSearchURL setting, and OpenURL opens that address in the desktop's browser.
    ''' </summary>
    Private Sub btnGoTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGoTo.Click, lstvHistory.DoubleClick
        Try
            If lstvHistory.SelectedItems.Count <= 0 Then
                MessageBox.Show("Please select Advert", "Warnning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim adURL As String = My.Settings.usrSearchURL & Uri.EscapeDataString(lstvHistory.SelectedItems(0).SubItems(0).Text)
            OpenURL(adURL)
        Catch ex As Exception
            errReporting(ex)
        End Try
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        Try
            For Each item As ListViewItem In lstvHistory.Items
                item.Checked = True
            Next
        Catch ex As Exception
            errReporting(ex)
        End Try
    End Sub

    Private Sub btnDeSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeselect.Click
        Try
            For Each item As ListViewItem In lstvHistory.Items
                item.Checked = False
            Next
        Catch ex As Exception
            errReporting(ex)
        End Try
    End Sub

    Private Sub btnInverse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuInvert.Click
        Try
            For Each item As ListViewItem In lstvHistory.Items
                item.Checked = Not item.Checked
            Next
        Catch ex As Exception
            errReporting(ex)
        End Try
    End Sub

#End Region

#Region "GroupBox Search By Date Range"

    ''' <summary>
    ''' Only items are cleared; the ticked pickers choose the query: both gives the range, From
    ''' alone direction 0, To alone direction 1, neither loads everything.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnView.Click
        Try
            lstvHistory.Items.Clear()
            Select Case True
                Case dtFrom.Checked And dtTo.Checked
                    FillListView(dtFrom.Value, dtTo.Value)
                Case dtFrom.Checked
                    FillListView(dtFrom.Value, 0)
                Case dtTo.Checked
                    FillListView(dtTo.Value, 1)
                Case Else
                    FillListView()
            End Select
        Catch ex As Exception
            errReporting(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on Validated of either picker: with both ticked, a To date earlier than From puts an
    ''' error on dtTo and disables View; otherwise the error is cleared and View enabled.
    ''' </summary>
    Private Sub dtTo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTo.Validated, dtFrom.Validated
        Try
            If dtTo.Checked = True And dtFrom.Checked = True Then
                If dtTo.Value.Date < dtFrom.Value.Date Then
                    ErrProvider.SetError(dtTo, "The Date of the Less than must be Greater than the date from Greater Than")
                    btnView.Enabled = False
                Else
                    ErrProvider.SetError(dtTo, "")
                    btnView.Enabled = True
                End If
            Else
                ErrProvider.SetError(dtTo, "")
                btnView.Enabled = True
            End If
        Catch ex As Exception
            errReporting(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same check on Validating; e.Cancel is never set, so focus can still leave a picker holding
    ''' an invalid range.
    ''' </summary>
    Private Sub dtFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtTo.Validating, dtFrom.Validating
        Try
            If dtTo.Checked = True And dtFrom.Checked = True Then
                If dtTo.Value.Date < dtFrom.Value.Date Then
                    ErrProvider.SetError(dtTo, "The Date of the Less than must be Greater than the date from Greater Than")
                    btnView.Enabled = False
                Else
                    ErrProvider.SetError(dtTo, "")
                    btnView.Enabled = True
                End If
            Else
                ErrProvider.SetError(dtTo, "")
                btnView.Enabled = True
            End If
        Catch ex As Exception
            errReporting(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Selection changes need no action here; Go To reads SelectedItems when it is clicked.
    ''' </summary>
    Private Sub lstvHistory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvHistory.SelectedIndexChanged

    End Sub

#End Region

End Class
