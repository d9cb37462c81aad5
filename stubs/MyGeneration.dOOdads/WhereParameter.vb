' Stand-in for MyGeneration dOOdads' WhereParameter: one condition (column, operand, value) that
' the entity's Query turns into a parameterised WHERE term.
Namespace MyGeneration.dOOdads

    ''' <summary>
    ''' Keeps one condition's column, parameter, operator and values; the constructors leave it
    ''' clean even though they set the operator (Equal by default), while setting Operator, Value or
    ''' either Between bound marks it dirty.
    ''' </summary>
    Public Class WhereParameter

        Public Enum Operand
            Equal
            GreaterThan
            GreaterThanOrEqual
            LessThan
            LessThanOrEqual
            Between
        End Enum

        Public Enum Dir
            ASC
            DESC
        End Enum

        Private _column As String
        Private _param As IDataParameter
        Private _operator As Operand
        Private _value As Object
        Private _beginValue As Object
        Private _endValue As Object
        Private _isDirty As Boolean

        Public Sub New(ByVal column As String, ByVal param As IDataParameter)
            Me.New(column, param, Operand.Equal)
        End Sub

        Public Sub New(ByVal column As String, ByVal param As IDataParameter, ByVal op As Operand)
            _column = column
            _param = param
            _operator = op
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

        ''' <summary>True once a value or operator was given; only such conditions reach the query.</summary>
        Public ReadOnly Property IsDirty() As Boolean
            Get
                Return _isDirty
            End Get
        End Property

        Public Property [Operator]() As Operand
            Get
                Return _operator
            End Get
            Set(ByVal value As Operand)
                _operator = value
                _isDirty = True
            End Set
        End Property

        Public Property Value() As Object
            Get
                Return _value
            End Get
            Set(ByVal value As Object)
                _value = value
                _isDirty = True
            End Set
        End Property

        Public Property BetweenBeginValue() As Object
            Get
                Return _beginValue
            End Get
            Set(ByVal value As Object)
                _beginValue = value
                _isDirty = True
            End Set
        End Property

        Public Property BetweenEndValue() As Object
            Get
                Return _endValue
            End Get
            Set(ByVal value As Object)
                _endValue = value
                _isDirty = True
            End Set
        End Property

    End Class

End Namespace
