Imports MyGeneration.dOOdads
''' <summary>
''' Adds nothing to _tblCategories; all its behaviour comes from that base class.
''' </summary>
Public Class Categories
    Inherits _tblCategories

End Class
