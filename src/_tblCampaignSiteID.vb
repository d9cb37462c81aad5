Option Strict On

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Collections
Imports System.Collections.Specialized
Imports System.ComponentModel

Imports MyGeneration.dOOdads

''' <summary>
''' Maps the tblCampaignSiteID table onto a dOOdads OleDb entity that derived classes extend; each
''' row holds an integer fldID key and the integer columns fldCampaignID and fldSiteID. Reads go
''' through LoadAll or LoadByPrimaryKey, and each calls a named stored procedure. On save, the base
''' class calls GetInsertCommand, GetUpdateCommand or GetDeleteCommand, which bind row columns to
''' parameters by SourceColumn. Filters and aggregates are built by the nested WhereClause and
''' AggregateClause, which register parameters on the entity's shared Query object. The clause
''' objects are created lazily and live until FlushData drops them, while ColumnNames, PropertyNames
''' and StringPropertyNames keep the three naming schemes in step.
''' </summary>
Public MustInherit Class _tblCampaignSiteID
	Inherits MyGeneration.dOOdads.OleDbEntity

	''' <summary>
	''' Both the query source and the mapping name are set to the table name, so dynamic queries and
	''' column mapping refer to the same table.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "tblCampaignSiteID"
		Me.MappingName = "tblCampaignSiteID"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Created on first access and then reused, so conditions added through it across several
    ''' statements accumulate on the same Query until FlushData or WhereClauseReset clears them.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property
	
	Private _whereClause As WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Built lazily and cached like Where; the AggregateClause keeps its own per-column cache, so
    ''' it has to be discarded together with the entity's data.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            If _aggregateClause Is Nothing Then
                _aggregateClause = New AggregateClause(Me)
            End If
            Return _aggregateClause
        End Get
    End Property
	
	Private _aggregateClause As AggregateClause = Nothing
#End Region	

	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub
	
	''' <summary>
	''' The clause objects are dropped before the base flush, so the next access to Where or
	''' Aggregate builds fresh ones instead of handing back parameters cached against the flushed
	''' query.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing	
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Must name the same column as ColumnNames.FldID, because the base class treats the column
	''' returned here as the generated key.
	''' </summary>
	Public Overrides Function GetAutoKeyColumn() As String
        Return "fldID"
	End Function
		
	Public Function LoadAll() As Boolean
	
		' Nothing means the LoadAll procedure is called with no parameters.
		Dim params As ListDictionary = Nothing
		
    	' The SchemaStoredProcedure prefix and the procedure name sit together inside one pair of
    	' square brackets; the Boolean from LoadFromSql is returned unchanged.
    	Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblCampaignSiteIDLoadAll]", params, CommandType.StoredProcedure)

    End Function

	Public Overridable Function LoadByPrimaryKey(ByVal FldID As Integer) As Boolean

		' The dictionary key is a freshly built OleDbParameter that supplies name and type, and
		' the value is the id to send; for example, LoadByPrimaryKey(7) sends 7 as @FldID.
		Dim params As ListDictionary = New ListDictionary()
		params.Add(_tblCampaignSiteID.Parameters.FldID, FldID)

        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblCampaignSiteIDLoadByPrimaryKey]", params, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Every getter builds a new OleDbParameter on each call, and an ADO.NET parameter can belong
	''' to only one command's collection, so no two commands ever share an instance.
	''' </summary>
	Protected class Parameters 
		
    	Public Shared ReadOnly Property FldID As OleDbParameter
    		Get
    			' Size 0 leaves the length to the Numeric type, which all three integer columns
    			' use.
    			Return New OleDbParameter("@FldID", OleDbType.Numeric, 0)
    		End Get
    	End Property

    	Public Shared ReadOnly Property FldCampaignID As OleDbParameter
    		Get
    			Return New OleDbParameter("@FldCampaignID", OleDbType.Numeric, 0)
    		End Get
    	End Property

    	Public Shared ReadOnly Property FldSiteID As OleDbParameter
    		Get
    			Return New OleDbParameter("@FldSiteID", OleDbType.Numeric, 0)
    		End Get
    	End Property

	End Class
	#End Region	

	#Region "Where Clause"
    ''' <summary>
    ''' Equality filters for the entity's query: each property adds a WhereParameter to the shared
    ''' Query, and the caller then fills that parameter in before a load.
    ''' </summary>
    Public class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
        ''' <summary>
        ''' Cached, so every property below goes through one TearOff instance bound to this clause.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

		''' <summary>
		''' The first access creates and registers the parameter, and later accesses return the same
		''' object, so reading Where.FldID twice still adds only one condition; use TearOff.FldID
		''' for a second condition on the same column.
		''' </summary>
		Public ReadOnly Property FldID() As WhereParameter 
			Get
				If _FldID_W Is Nothing Then
					_FldID_W = TearOff.FldID
				End If
				Return _FldID_W
			End Get
		End Property

		Public ReadOnly Property FldCampaignID() As WhereParameter 
			Get
				If _FldCampaignID_W Is Nothing Then
					_FldCampaignID_W = TearOff.FldCampaignID
				End If
				Return _FldCampaignID_W
			End Get
		End Property

		Public ReadOnly Property FldSiteID() As WhereParameter 
			Get
				If _FldSiteID_W Is Nothing Then
					_FldSiteID_W = TearOff.FldSiteID
				End If
				Return _FldSiteID_W
			End Get
		End Property

		Private _FldID_W As WhereParameter = Nothing
		Private _FldCampaignID_W As WhereParameter = Nothing
		Private _FldSiteID_W As WhereParameter = Nothing

		''' <summary>
		''' Both resets are needed. Clearing only the cache would leave the old conditions in the
		''' Query, and flushing only the Query would leave cached parameters that are no longer
		''' registered.
		''' </summary>
		Public Sub WhereClauseReset()

		_FldID_W = Nothing
		_FldCampaignID_W = Nothing
		_FldSiteID_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter

		#Region "TearOff's"
		''' <summary>
		''' Unlike the cached properties, each getter here registers a new parameter every time it
		''' is read, so reading TearOff.FldID twice yields two independent conditions on fldID.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
	
			Public ReadOnly Property FldID() As WhereParameter
				Get
					' Equal is only the starting operator; the returned object is the one the
					' Query holds, so changes the caller makes to it apply to the query.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.FldID, Parameters.FldID, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property FldCampaignID() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.FldCampaignID, Parameters.FldCampaignID, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property FldSiteID() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.FldSiteID, Parameters.FldSiteID, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		#End Region	

	End Class
	#End Region	

	#Region "Aggregate Clause"
	''' <summary>
	''' Aggregate counterpart to WhereClause: each property registers an AggregateParameter on the
	''' same Query and caches it per column, while TearOff adds a new one on every read.
	''' </summary>
	Public class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		Public ReadOnly Property FldID() As AggregateParameter 
			Get
				If _FldID_W Is Nothing Then
					_FldID_W = TearOff.FldID
				End If
				Return _FldID_W
			End Get
		End Property

		Public ReadOnly Property FldCampaignID() As AggregateParameter 
			Get
				If _FldCampaignID_W Is Nothing Then
					_FldCampaignID_W = TearOff.FldCampaignID
				End If
				Return _FldCampaignID_W
			End Get
		End Property

		Public ReadOnly Property FldSiteID() As AggregateParameter 
			Get
				If _FldSiteID_W Is Nothing Then
					_FldSiteID_W = TearOff.FldSiteID
				End If
				Return _FldSiteID_W
			End Get
		End Property

		Private _FldID_W As AggregateParameter = Nothing
		Private _FldCampaignID_W As AggregateParameter = Nothing
		Private _FldSiteID_W As AggregateParameter = Nothing

		''' <summary>
		''' The same two-part reset as WhereClauseReset, applied to the aggregate parameters and the
		''' Query's aggregate list.
		''' </summary>
		Public Sub AggregateClauseReset()

		_FldID_W = Nothing
		_FldCampaignID_W = Nothing
		_FldSiteID_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter

		#Region "AggregateParameter TearOff's"
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
			Public ReadOnly Property FldID() As AggregateParameter
				Get
					' No operand is passed, unlike the where parameters; the parameter carries
					' only the column name and its typed OleDbParameter.
					Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldID, Parameters.FldID)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property

			Public ReadOnly Property FldCampaignID() As AggregateParameter
				Get
					Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldCampaignID, Parameters.FldCampaignID)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property

			Public ReadOnly Property FldSiteID() As AggregateParameter
				Get
					Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldSiteID, Parameters.FldSiteID)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
		#End Region	

	End Class
	#End Region	

	''' <summary>
	''' Insert and update both bind all three columns through CreateParameters, so the Insert
	''' procedure receives fldID as well as the two link columns.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As OleDbCommand = New OleDbCommand()
        cmd.CommandType = System.Data.CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCampaignSiteIDInsert]" 

        CreateParameters(cmd)        

        Return cmd
	
	End Function
	
	Protected Overrides Function GetUpdateCommand() As IDbCommand
        Dim cmd As OleDbCommand = New OleDbCommand()
        cmd.CommandType = System.Data.CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCampaignSiteIDUpdate]" 

        CreateParameters(cmd)        

        Return cmd
	End Function
	
	''' <summary>
	''' Delete binds only fldID, taken from the Current version of the row being removed.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

        Dim cmd As OleDbCommand = New OleDbCommand()
        cmd.CommandType = System.Data.CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCampaignSiteIDDelete]" 

		Dim p As OleDbParameter
		p = cmd.Parameters.Add(Parameters.FldID)
		p.SourceColumn = ColumnNames.FldID
		p.SourceVersion = DataRowVersion.Current


		Return cmd
	
	End Function	
	
	''' <summary>
	''' The OLE DB provider binds stored-procedure parameters by position rather than by name, so
	''' this order (fldID, fldCampaignID, fldSiteID) must match the parameter order of both the
	''' Insert and Update procedures. SourceColumn tells the adapter which row column fills each
	''' parameter.
	''' </summary>
	Private Sub CreateParameters(cmd As OleDbCommand)
	
		Dim p As OleDbParameter
		p = cmd.Parameters.Add(Parameters.FldID)
		p.SourceColumn = ColumnNames.FldID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FldCampaignID)
		p.SourceColumn = ColumnNames.FldCampaignID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FldSiteID)
		p.SourceColumn = ColumnNames.FldSiteID
		p.SourceVersion = DataRowVersion.Current

	End Sub	
	
	#Region "Properties" 
		''' <summary>
		''' Typed access to the current row through the base getter and setter; an Integer cannot
		''' hold a null, so use s_FldID or IsColumnNull to detect one.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property FldID As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.FldID)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.FldID, Value)
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property FldCampaignID As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.FldCampaignID)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.FldCampaignID, Value)
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property FldSiteID As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.FldSiteID)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.FldSiteID, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' Null and the empty string map onto each other: a null column reads as "", and assigning
		''' "" sets the column to null instead of parsing it.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property s_FldID As String
			Get
				If Me.IsColumnNull(ColumnNames.FldID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.FldID)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldID)
				Else
					' Any other text goes through SetIntegerAsString and then the typed setter;
					' for example, "42" stores 42 in fldID.
					Me.FldID = MyBase.SetIntegerAsString(ColumnNames.FldID, Value)
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property s_FldCampaignID As String
			Get
				If Me.IsColumnNull(ColumnNames.FldCampaignID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.FldCampaignID)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldCampaignID)
				Else
					Me.FldCampaignID = MyBase.SetIntegerAsString(ColumnNames.FldCampaignID, Value)
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property s_FldSiteID As String
			Get
				If Me.IsColumnNull(ColumnNames.FldSiteID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.FldSiteID)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldSiteID)
				Else
					Me.FldSiteID = MyBase.SetIntegerAsString(ColumnNames.FldSiteID, Value)
				End If
			End Set
		End Property


	#End Region  
	
	#Region "ColumnNames"
	''' <summary>
	''' Database column names start in lower case (for example, fldID), while the matching
	''' PropertyNames start in upper case.
	''' </summary>
	Public class ColumnNames
		
		Public Const FldID as String = "fldID"
		Public Const FldCampaignID as String = "fldCampaignID"
		Public Const FldSiteID as String = "fldSiteID"

		Shared Private ht As Hashtable = Nothing			
		''' <summary>
		''' The map is filled on the first call. The lookup is case-sensitive and returns Nothing
		''' for an unknown name: ToPropertyName("fldSiteID") gives "FldSiteID", but
		''' ToPropertyName("FldSiteID") gives Nothing.
		''' </summary>
		Public Overloads Shared Function ToPropertyName(columnName As String) As String

			If ht Is Nothing Then
				ht = new Hashtable
				ht(FldID) = _tblCampaignSiteID.PropertyNames.FldID
				ht(FldCampaignID) = _tblCampaignSiteID.PropertyNames.FldCampaignID
				ht(FldSiteID) = _tblCampaignSiteID.PropertyNames.FldSiteID

			End If
			
			Return CType(ht(columnName), String)
			
		End Function
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const FldID As String = "FldID"
		Public Const FldCampaignID As String = "FldCampaignID"
		Public Const FldSiteID As String = "FldSiteID"

		Shared Private ht As Hashtable = Nothing			
		''' <summary>
		''' Inverse of ColumnNames.ToPropertyName, built lazily the same way;
		''' ToColumnName("FldCampaignID") gives "fldCampaignID", and an unknown name gives Nothing.
		''' </summary>
		Public Overloads Shared Function ToColumnName(propertyName As String) As String

			If ht Is Nothing Then
				ht = new Hashtable
				ht(FldID) = _tblCampaignSiteID.ColumnNames.FldID
				ht(FldCampaignID) = _tblCampaignSiteID.ColumnNames.FldCampaignID
				ht(FldSiteID) = _tblCampaignSiteID.ColumnNames.FldSiteID

			End If
			
			Return CType(ht(propertyName), String)
			
		End Function
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ text properties, which read a null as "" and store "" as a null, as opposed
	''' to the typed properties listed in PropertyNames.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const FldID As String = "s_FldID"
		Public Const FldCampaignID As String = "s_FldCampaignID"
		Public Const FldSiteID As String = "s_FldSiteID"

	End Class
	#End Region		
	
End Class
