Imports MyGeneration.dOOdads
''' <summary>
''' Adds nothing to _tbPostHistory; all its behaviour comes from that base class.
''' </summary>
Public Class PostHistory
    Inherits _tbPostHistory

End Class
