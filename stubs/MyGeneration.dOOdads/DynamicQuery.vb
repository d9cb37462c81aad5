' Stand-in for MyGeneration dOOdads' dynamic query (an entity's Query): collects the where
' conditions and ORDER BY columns and loads SELECT * FROM the entity's QuerySource, values as parameters.
Namespace MyGeneration.dOOdads

    Public Class DynamicQuery

        Private _entity As BusinessEntity
        Private _where As New List(Of WhereParameter)
        Private _aggregates As New List(Of AggregateParameter)
        Private _orderBy As New List(Of String)

        Public Sub New(ByVal entity As BusinessEntity)
            _entity = entity
        End Sub

        Public Sub AddWhereParemeter(ByVal where As WhereParameter)
            _where.Add(where)
        End Sub

        Public Sub AddAggregateParameter(ByVal aggregate As AggregateParameter)
            _aggregates.Add(aggregate)
        End Sub

        Public Sub FlushWhereParameters()
            _where.Clear()
        End Sub

        Public Sub FlushAggregateParameters()
            _aggregates.Clear()
        End Sub

        Public Sub AddOrderBy(ByVal column As String, ByVal direction As WhereParameter.Dir)
            _orderBy.Add(column & " " & direction.ToString())
        End Sub

        Public Function Load() As Boolean
            Return Load("AND")
        End Function

        ''' <summary>Loads the matching rows into the entity; True when rows came back.</summary>
        Public Function Load(ByVal conjunction As String) As Boolean
            Dim values As New Hashtable
            Dim terms As New List(Of String)
            For Each wp As WhereParameter In _where
                If wp.IsDirty Then
                    Dim name As String = "@w" & values.Count
                    If wp.Operator = WhereParameter.Operand.Between Then
                        values(name) = wp.BetweenBeginValue
                        values(name & "e") = wp.BetweenEndValue
                        terms.Add(wp.Column & " BETWEEN " & name & " AND " & name & "e")
                    Else
                        values(name) = wp.Value
                        terms.Add(wp.Column & " " & OperatorText(wp.Operator) & " " & name)
                    End If
                End If
            Next
            ' Aggregates added through AddAggregateParameter never reach this SQL, which always
            ' selects every column; dOOdads itself turns them into aggregate functions in the
            ' select list.
            Dim sql As String = "SELECT * FROM " & _entity.QuerySource
            If terms.Count > 0 Then sql &= " WHERE " & String.Join(" " & conjunction & " ", terms.ToArray())
            If _orderBy.Count > 0 Then sql &= " ORDER BY " & String.Join(", ", _orderBy.ToArray())
            Return _entity.Fill(sql, values, CommandType.Text)
        End Function

        Private Shared Function OperatorText(ByVal op As WhereParameter.Operand) As String
            Select Case op
                Case WhereParameter.Operand.GreaterThan : Return ">"
                Case WhereParameter.Operand.GreaterThanOrEqual : Return ">="
                Case WhereParameter.Operand.LessThan : Return "<"
                Case WhereParameter.Operand.LessThanOrEqual : Return "<="
                Case Else : Return "="
            End Select
        End Function

    End Class

End Namespace
