Imports MyGeneration.dOOdads
''' <summary>
''' Adds nothing to _tblRegions; all its behaviour comes from that base class.
''' </summary>
Public Class Regions
    Inherits _tblRegions
End Class
