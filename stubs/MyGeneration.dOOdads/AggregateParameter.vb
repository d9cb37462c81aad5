' Stand-in for MyGeneration dOOdads' AggregateParameter: a column the generated aggregate clause
' registers with the entity's Query (the program registers none with a function, so Load ignores them).
Namespace MyGeneration.dOOdads

    Public Class AggregateParameter

        Private _column As String
        Private _param As IDataParameter

        Public Sub New(ByVal column As String, ByVal param As IDataParameter)
            _column = column
            _param = param
        End Sub

        Public ReadOnly Property Column() As String
            Get
                Return _column
            End Get
        End Property

        Public ReadOnly Property Param() As IDataParameter
            Get
                Return _param
            End Get
        End Property

    End Class

End Namespace
