Imports WeifenLuo.WinFormsUI
''' <summary>
''' The MDI main window. It holds dockManager, which every docking content is shown with, opens the
''' campaign monitor on load, and opens the other windows from its menu.
''' </summary>
Public Class frmMainMDI

    ''' <summary>
    ''' Loading the main window docks the campaign monitor (the default frmMain instance) into
    ''' dockManager, so it is open from startup; an error there is reported through ErrorReport and
    ''' the main window still loads.
    ''' </summary>
    Private Sub frmMainMDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            frmMain.Show(dockManager)
        Catch ex As Exception
            ErrorReport.errReporting(ex)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all six window menu items: Select Case True takes the branch whose menu
    ''' item is the sender itself, compared by reference, and shows that form's default instance in
    ''' dockManager.
    ''' </summary>
    Private Sub mnuWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMonitorCampaigns.Click, mnuManageAds.Click, mnuManageAccounts.Click, mnuManageCampaigns.Click, mnuManageRepository.Click, mnuPostHistory.Click
        Try
            Select Case True
                Case sender Is mnuMonitorCampaigns
                    frmMain.Show(dockManager)
                Case sender Is mnuManageAds
                    frmManageAds.Show(dockManager)
                Case sender Is mnuManageAccounts
                    frmManageAccounts.Show(dockManager)
                Case sender Is mnuManageCampaigns
                    frmManageCampaigns.Show(dockManager)
                Case sender Is mnuManageRepository
                    frmManageRepository.Show(dockManager)
                Case sender Is mnuPostHistory
                    frmPostHistory.Show(dockManager)
            End Select
        Catch ex As Exception
            ErrorReport.errReporting(ex)
        End Try
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Application.Exit closes every open form and ends the message loop, which ends the
        ' program.
        Application.Exit()
    End Sub
End Class
