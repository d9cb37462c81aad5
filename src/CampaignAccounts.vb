Imports MyGeneration.dOOdads
''' <summary>
''' Adds nothing to _tblCampaignAccounts; all its behaviour comes from that base class.
''' </summary>
Public Class CampaignAccounts
    Inherits _tblCampaignAccounts

End Class
