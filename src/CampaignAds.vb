Imports MyGeneration.dOOdads
''' <summary>
''' Adds nothing to _tblCampaignAds; all its behaviour comes from that base class.
''' </summary>
Public Class CampaignAds
    Inherits _tblCampaignAds

End Class
