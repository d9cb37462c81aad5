Imports MyGeneration.dOOdads
''' <summary>
''' Adds nothing to _tblCampaignSiteID; all its behaviour comes from that base class.
''' </summary>
Public Class CampaignSiteID
    Inherits _tblCampaignSiteID

End Class
