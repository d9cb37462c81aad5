' Stand-in for MyGeneration dOOdads' BusinessEntity: holds the loaded rows (a DataTable) with a
' current-row cursor and the typed Get/Set accessors the generated classes use. The database work
' is done by OleDbEntity.
Imports System.Globalization

Namespace MyGeneration.dOOdads

    Public MustInherit Class BusinessEntity

        Private _table As DataTable
        Private _index As Integer = -1
        Private _query As DynamicQuery
        Private _querySource As String = ""
        Private _mappingName As String = ""
        Private _schemaGlobal As String = ""
        Private _schemaTableView As String = ""
        Private _schemaStoredProcedure As String = ""

        <System.ComponentModel.Browsable(False)> _
        Public Overridable Property QuerySource() As String
            Get
                Return _querySource
            End Get
            Set(ByVal value As String)
                _querySource = value
            End Set
        End Property

        <System.ComponentModel.Browsable(False)> _
        Public Overridable Property MappingName() As String
            Get
                Return _mappingName
            End Get
            Set(ByVal value As String)
                _mappingName = value
            End Set
        End Property

        <System.ComponentModel.Browsable(False)> _
        Public Overridable Property SchemaGlobal() As String
            Get
                Return _schemaGlobal
            End Get
            Set(ByVal value As String)
                _schemaGlobal = value
            End Set
        End Property

        <System.ComponentModel.Browsable(False)> _
        Public Overridable Property SchemaTableView() As String
            Get
                Return _schemaTableView
            End Get
            Set(ByVal value As String)
                _schemaTableView = value
            End Set
        End Property

        <System.ComponentModel.Browsable(False)> _
        Public Overridable Property SchemaStoredProcedure() As String
            Get
                Return _schemaStoredProcedure
            End Get
            Set(ByVal value As String)
                _schemaStoredProcedure = value
            End Set
        End Property

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Query() As DynamicQuery
            Get
                If _query Is Nothing Then _query = New DynamicQuery(Me)
                Return _query
            End Get
        End Property

        ''' <summary>The column that receives the new key after an insert; "" when the key is not automatic.</summary>
        Public Overridable Function GetAutoKeyColumn() As String
            Return ""
        End Function

        ''' <summary>
        ''' Here each of these three returns Nothing unless a subclass overrides it; in dOOdads the
        ''' generated entity classes build the insert, update and delete commands.
        ''' </summary>
        Protected Overridable Function GetInsertCommand() As IDbCommand
            Return Nothing
        End Function

        Protected Overridable Function GetUpdateCommand() As IDbCommand
            Return Nothing
        End Function

        Protected Overridable Function GetDeleteCommand() As IDbCommand
            Return Nothing
        End Function

        ''' <summary>Runs the SQL (parameter name to value) and makes its rows the entity's rows.</summary>
        Friend MustOverride Function Fill(ByVal sql As String, ByVal values As IDictionary, ByVal commandType As CommandType) As Boolean

#Region "Rows"
        Protected Friend ReadOnly Property Table() As DataTable
            Get
                Return _table
            End Get
        End Property

        Protected Friend Function SetTable(ByVal table As DataTable) As Boolean
            _table = table
            _index = If(table.Rows.Count > 0, 0, -1)
            Return table.Rows.Count > 0
        End Function

        Private ReadOnly Property CurrentRow() As DataRow
            Get
                If _table Is Nothing OrElse _index < 0 OrElse _index >= _table.Rows.Count Then Return Nothing
                Return _table.Rows(_index)
            End Get
        End Property

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property RowCount() As Integer
            Get
                If _table Is Nothing Then Return 0
                Return _table.Rows.Count
            End Get
        End Property

        Public Sub Rewind()
            _index = If(RowCount > 0, 0, -1)
        End Sub

        Public Function MoveNext() As Boolean
            If _index + 1 < RowCount Then
                _index += 1
                Return True
            End If
            Return False
        End Function

        ''' <summary>Adds an empty row (columns from QuerySource) and makes it the current row.</summary>
        Public Overridable Sub AddNew()
            If _table Is Nothing Then Fill("SELECT * FROM " & QuerySource & " WHERE 0", New Hashtable, CommandType.Text)
            _table.Rows.Add(_table.NewRow())
            _index = _table.Rows.Count - 1
        End Sub

        Public Sub MarkAsDeleted()
            CurrentRow.Delete()
        End Sub

        Public Overridable Sub FlushData()
            _table = Nothing
            _index = -1
            _query = Nothing
        End Sub

        Public Function IsColumnNull(ByVal column As String) As Boolean
            Dim row As DataRow = CurrentRow
            Return row Is Nothing OrElse row.IsNull(column)
        End Function

        Public Sub SetColumnNull(ByVal column As String)
            CurrentRow(column) = DBNull.Value
        End Sub

        Private Function Cell(ByVal column As String) As Object
            Return CurrentRow(column)
        End Function

        Private Sub SetCell(ByVal column As String, ByVal value As Object)
            CurrentRow(column) = If(value Is Nothing, DBNull.Value, value)
        End Sub
#End Region

#Region "Typed access (a null column reads as the type's default)"
        ''' <summary>
        ''' Unlike dOOdads, whose getters cast the cell straight to the type and throw on a null
        ''' column (so its generated code checks IsColumnNull first), these getters never throw on
        ''' null, and they pass the cell through Convert so other stored types are converted.
        ''' </summary>
        Protected Function GetString(ByVal column As String) As String
            If IsColumnNull(column) Then Return ""
            Return Convert.ToString(Cell(column), CultureInfo.InvariantCulture)
        End Function

        Protected Function GetInteger(ByVal column As String) As Integer
            If IsColumnNull(column) Then Return 0
            Return Convert.ToInt32(Cell(column), CultureInfo.InvariantCulture)
        End Function

        Protected Function GetShort(ByVal column As String) As Short
            If IsColumnNull(column) Then Return 0
            Return Convert.ToInt16(Cell(column), CultureInfo.InvariantCulture)
        End Function

        Protected Function GetBoolean(ByVal column As String) As Boolean
            If IsColumnNull(column) Then Return False
            Return Convert.ToBoolean(Cell(column), CultureInfo.InvariantCulture)
        End Function

        Protected Function GetDateTime(ByVal column As String) As DateTime
            If IsColumnNull(column) Then Return DateTime.MinValue
            Return Convert.ToDateTime(Cell(column), CultureInfo.InvariantCulture)
        End Function

        Protected Function GetDecimal(ByVal column As String) As Decimal
            If IsColumnNull(column) Then Return 0D
            Return Convert.ToDecimal(Cell(column), CultureInfo.InvariantCulture)
        End Function

        Protected Sub SetString(ByVal column As String, ByVal value As String)
            SetCell(column, value)
        End Sub

        Protected Sub SetInteger(ByVal column As String, ByVal value As Integer)
            SetCell(column, value)
        End Sub

        Protected Sub SetShort(ByVal column As String, ByVal value As Short)
            SetCell(column, value)
        End Sub

        Protected Sub SetBoolean(ByVal column As String, ByVal value As Boolean)
            SetCell(column, value)
        End Sub

        Protected Sub SetDateTime(ByVal column As String, ByVal value As DateTime)
            SetCell(column, value)
        End Sub

        Protected Sub SetDecimal(ByVal column As String, ByVal value As Decimal)
            SetCell(column, value)
        End Sub

        Protected Function GetStringAsString(ByVal column As String) As String
            Return GetString(column)
        End Function

        Protected Function GetIntegerAsString(ByVal column As String) As String
            Return GetInteger(column).ToString()
        End Function

        Protected Function GetShortAsString(ByVal column As String) As String
            Return GetShort(column).ToString()
        End Function

        Protected Function GetBooleanAsString(ByVal column As String) As String
            Return GetBoolean(column).ToString()
        End Function

        Protected Function GetDateTimeAsString(ByVal column As String) As String
            Return GetDateTime(column).ToString()
        End Function

        Protected Function GetDecimalAsString(ByVal column As String) As String
            Return GetDecimal(column).ToString()
        End Function

        ' The ...AsString setters parse the text; the generated s_ properties assign the result
        ' through the typed property.
        Protected Function SetStringAsString(ByVal column As String, ByVal value As String) As String
            Return value
        End Function

        Protected Function SetIntegerAsString(ByVal column As String, ByVal value As String) As Integer
            Return Convert.ToInt32(value)
        End Function

        Protected Function SetShortAsString(ByVal column As String, ByVal value As String) As Short
            Return Convert.ToInt16(value)
        End Function

        Protected Function SetBooleanAsString(ByVal column As String, ByVal value As String) As Boolean
            Return Convert.ToBoolean(value)
        End Function

        Protected Function SetDateTimeAsString(ByVal column As String, ByVal value As String) As DateTime
            Return Convert.ToDateTime(value)
        End Function

        Protected Function SetDecimalAsString(ByVal column As String, ByVal value As String) As Decimal
            Return Convert.ToDecimal(value)
        End Function
#End Region

    End Class

End Namespace
