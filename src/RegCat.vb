Imports MyGeneration.dOOdads
Public Class RegCat
    Inherits _tblRegCat
    ''' <summary>
    ''' Loads the distinct region IDs of all sites linked to the campaign; campaignID fills the {0}
    ''' placeholder, and only fldRegionID is loaded.
    ''' </summary>
    Public Function LoadByCampaignID(ByVal campaignID As Integer) As Boolean
        Dim sql As String
        sql = "SELECT DISTINCT fldRegionID FROM(tblRegCat) Where tblRegCat.fldSiteID IN (Select FldSiteID From tblCampaignSiteID Where fldCampaignID = {0})"
        Return MyBase.LoadFromRawSql(sql, campaignID)
    End Function
End Class
