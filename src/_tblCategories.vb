Option Strict On

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Collections
Imports System.Collections.Specialized
Imports System.ComponentModel

Imports MyGeneration.dOOdads

''' <summary>
''' Maps the tblCategories table onto a dOOdads OleDb entity that derived classes extend; each row
''' has an integer fldID key, a text fldCategory of up to 50 Unicode characters and an integer
''' fldParentID. LoadAll and LoadByPrimaryKey fill the entity from stored procedures. Saving runs
''' the Insert, Update or Delete procedure that the command builders return, with parameters filled
''' from row columns. WhereClause and AggregateClause add conditions and aggregates to the entity's
''' shared Query. Lookup tables convert between lower-case column names and upper-case property
''' names.
''' </summary>
Public MustInherit Class _tblCategories
	Inherits MyGeneration.dOOdads.OleDbEntity

	''' <summary>
	''' The query source and the mapping name are the same table, so generated queries and column
	''' mapping stay aligned.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "tblCategories"
		Me.MappingName = "tblCategories"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Lazily created and kept until FlushData, so conditions added in separate statements all land
    ''' on one Query.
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
    ''' Cached the same way as Where, with its own per-column parameter cache that FlushData
    ''' discards.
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
	''' Nulling the clauses first means later filters are built against the fresh query rather than
	''' reusing parameters registered before the flush.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing	
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Returns the same text as ColumnNames.FldID; the base class treats this column as the
	''' generated key.
	''' </summary>
	Public Overrides Function GetAutoKeyColumn() As String
        Return "fldID"
	End Function
		
	Public Function LoadAll() As Boolean
	
		Dim params As ListDictionary = Nothing
		
    	' No parameter list is passed; the bracketed text joins the schema prefix and the
    	' procedure name into one quoted name.
    	Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblCategoriesLoadAll]", params, CommandType.StoredProcedure)

    End Function

	Public Overridable Function LoadByPrimaryKey(ByVal FldID As Integer) As Boolean

		' Keyed by a new @FldID parameter with the id as its value; LoadByPrimaryKey(3) passes 3,
		' and the Boolean from LoadFromSql is returned as is.
		Dim params As ListDictionary = New ListDictionary()
		params.Add(_tblCategories.Parameters.FldID, FldID)

        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblCategoriesLoadByPrimaryKey]", params, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Each property returns a new OleDbParameter per call, because one ADO.NET parameter instance
	''' cannot be added to two commands.
	''' </summary>
	Protected class Parameters 
		
    	Public Shared ReadOnly Property FldID As OleDbParameter
    		Get
    			Return New OleDbParameter("@FldID", OleDbType.Numeric, 0)
    		End Get
    	End Property

    	Public Shared ReadOnly Property FldCategory As OleDbParameter
    		Get
    			' Declared as variable-length Unicode text of size 50, unlike the two Numeric id
    			' parameters.
    			Return New OleDbParameter("@FldCategory", OleDbType.VarWChar, 50)
    		End Get
    	End Property

    	Public Shared ReadOnly Property FldParentID As OleDbParameter
    		Get
    			Return New OleDbParameter("@FldParentID", OleDbType.Numeric, 0)
    		End Get
    	End Property

	End Class
	#End Region	

	#Region "Where Clause"
    ''' <summary>
    ''' Builds equality conditions on the three columns by registering WhereParameter objects with
    ''' the entity's Query.
    ''' </summary>
    Public class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

		''' <summary>
		''' The first read creates and registers the parameter and caches it, so repeated reads of
		''' Where.FldID refer to one condition rather than adding more.
		''' </summary>
		Public ReadOnly Property FldID() As WhereParameter 
			Get
				If _FldID_W Is Nothing Then
					_FldID_W = TearOff.FldID
				End If
				Return _FldID_W
			End Get
		End Property

		Public ReadOnly Property FldCategory() As WhereParameter 
			Get
				If _FldCategory_W Is Nothing Then
					_FldCategory_W = TearOff.FldCategory
				End If
				Return _FldCategory_W
			End Get
		End Property

		Public ReadOnly Property FldParentID() As WhereParameter 
			Get
				If _FldParentID_W Is Nothing Then
					_FldParentID_W = TearOff.FldParentID
				End If
				Return _FldParentID_W
			End Get
		End Property

		Private _FldID_W As WhereParameter = Nothing
		Private _FldCategory_W As WhereParameter = Nothing
		Private _FldParentID_W As WhereParameter = Nothing

		''' <summary>
		''' Clears the cached parameters and the Query's where list together; resetting only one of
		''' them would leave the cache and the query out of step.
		''' </summary>
		Public Sub WhereClauseReset()

		_FldID_W = Nothing
		_FldCategory_W = Nothing
		_FldParentID_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter

		#Region "TearOff's"
		''' <summary>
		''' Every read here registers a fresh parameter, so Where.TearOff.FldParentID read twice
		''' gives two separate conditions on fldParentID, for example two bounds of a range.
		''' </summary>
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
	
			Public ReadOnly Property FldID() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.FldID, Parameters.FldID, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property FldCategory() As WhereParameter
				Get
					' Starts as Equal on fldCategory; the Query holds this same object, so the
					' caller can change its operator or value afterwards.
					Dim where As WhereParameter = New WhereParameter(ColumnNames.FldCategory, Parameters.FldCategory, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property FldParentID() As WhereParameter
				Get
					Dim where As WhereParameter = New WhereParameter(ColumnNames.FldParentID, Parameters.FldParentID, WhereParameter.Operand.Equal)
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
	''' Mirrors WhereClause for aggregates: the named properties are cached once per column, and
	''' TearOff registers a new AggregateParameter on each read.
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

		Public ReadOnly Property FldCategory() As AggregateParameter 
			Get
				If _FldCategory_W Is Nothing Then
					_FldCategory_W = TearOff.FldCategory
				End If
				Return _FldCategory_W
			End Get
		End Property

		Public ReadOnly Property FldParentID() As AggregateParameter 
			Get
				If _FldParentID_W Is Nothing Then
					_FldParentID_W = TearOff.FldParentID
				End If
				Return _FldParentID_W
			End Get
		End Property

		Private _FldID_W As AggregateParameter = Nothing
		Private _FldCategory_W As AggregateParameter = Nothing
		Private _FldParentID_W As AggregateParameter = Nothing

		''' <summary>
		''' Drops the cached aggregate parameters and flushes the Query's aggregate list, so the
		''' next read starts a new set.
		''' </summary>
		Public Sub AggregateClauseReset()

		_FldID_W = Nothing
		_FldCategory_W = Nothing
		_FldParentID_W = Nothing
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
					' No operand is given here; an aggregate parameter is identified only by its
					' column and its typed parameter.
					Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldID, Parameters.FldID)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property

			Public ReadOnly Property FldCategory() As AggregateParameter
				Get
					Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldCategory, Parameters.FldCategory)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property

			Public ReadOnly Property FldParentID() As AggregateParameter
				Get
					Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldParentID, Parameters.FldParentID)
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
	''' Insert and update share CreateParameters, so both procedures receive fldID, fldCategory and
	''' fldParentID.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As OleDbCommand = New OleDbCommand()
        cmd.CommandType = System.Data.CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCategoriesInsert]" 

        CreateParameters(cmd)        

        Return cmd
	
	End Function
	
	Protected Overrides Function GetUpdateCommand() As IDbCommand
        Dim cmd As OleDbCommand = New OleDbCommand()
        cmd.CommandType = System.Data.CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCategoriesUpdate]" 

        CreateParameters(cmd)        

        Return cmd
	End Function
	
	''' <summary>
	''' Only the key is bound for delete, read from the Current version of the row.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand

        Dim cmd As OleDbCommand = New OleDbCommand()
        cmd.CommandType = System.Data.CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCategoriesDelete]" 

		Dim p As OleDbParameter
		p = cmd.Parameters.Add(Parameters.FldID)
		p.SourceColumn = ColumnNames.FldID
		p.SourceVersion = DataRowVersion.Current


		Return cmd
	
	End Function	
	
	''' <summary>
	''' The OLE DB provider matches stored-procedure parameters by position, so fldID, fldCategory
	''' and fldParentID must stay in the order both procedures declare them. SourceColumn lets the
	''' adapter fill each parameter from the row being saved.
	''' </summary>
	Private Sub CreateParameters(cmd As OleDbCommand)
	
		Dim p As OleDbParameter
		p = cmd.Parameters.Add(Parameters.FldID)
		p.SourceColumn = ColumnNames.FldID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FldCategory)
		p.SourceColumn = ColumnNames.FldCategory
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FldParentID)
		p.SourceColumn = ColumnNames.FldParentID
		p.SourceVersion = DataRowVersion.Current

	End Sub	
	
	#Region "Properties" 
		''' <summary>
		''' Reads and writes fldID through the base typed accessors; a null cannot appear as an
		''' Integer, so check it with IsColumnNull or s_FldID.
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

		''' <summary>
		''' Plain string access to fldCategory; unlike s_FldCategory, this setter does not turn ""
		''' into a null.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property FldCategory As String
			Get
				Return MyBase.GetString(ColumnNames.FldCategory)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FldCategory, Value)
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property FldParentID As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.FldParentID)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.FldParentID, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' A null fldID reads as "", and assigning "" nulls the column instead of parsing it.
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
					' Non-empty text is converted by SetIntegerAsString and stored through FldID;
					' for example, "15" stores 15.
					Me.FldID = MyBase.SetIntegerAsString(ColumnNames.FldID, Value)
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property s_FldCategory As String
			Get
				If Me.IsColumnNull(ColumnNames.FldCategory) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldCategory)
				End If
			End Get
			Set(ByVal Value As String)
				' Because "" is turned into a null here, an empty category name cannot be stored
				' through s_FldCategory; the text "Cars" is stored as given.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldCategory)
				Else
					Me.FldCategory = MyBase.SetStringAsString(ColumnNames.FldCategory, Value)
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property s_FldParentID As String
			Get
				If Me.IsColumnNull(ColumnNames.FldParentID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.FldParentID)
				End If
			End Get
			Set(ByVal Value As String)
				' The same null and "" mapping applies to fldParentID; "4" stores 4, and "" leaves
				' the column null.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldParentID)
				Else
					Me.FldParentID = MyBase.SetIntegerAsString(ColumnNames.FldParentID, Value)
				End If
			End Set
		End Property


	#End Region  
	
	#Region "ColumnNames"
	''' <summary>
	''' Lower-case database column names for this table, paired with the upper-case names in
	''' PropertyNames.
	''' </summary>
	Public class ColumnNames
		
		Public Const FldID as String = "fldID"
		Public Const FldCategory as String = "fldCategory"
		Public Const FldParentID as String = "fldParentID"

		Shared Private ht As Hashtable = Nothing			
		''' <summary>
		''' Fills its map on first use; the lookup is case-sensitive, so
		''' ToPropertyName("fldParentID") gives "FldParentID", while ToPropertyName("FLDPARENTID")
		''' gives Nothing.
		''' </summary>
		Public Overloads Shared Function ToPropertyName(columnName As String) As String

			If ht Is Nothing Then
				ht = new Hashtable
				ht(FldID) = _tblCategories.PropertyNames.FldID
				ht(FldCategory) = _tblCategories.PropertyNames.FldCategory
				ht(FldParentID) = _tblCategories.PropertyNames.FldParentID

			End If
			
			Return CType(ht(columnName), String)
			
		End Function
	End Class
	#End Region	
	
	#Region "PropertyNames"
	Public class PropertyNames
		
		Public Const FldID As String = "FldID"
		Public Const FldCategory As String = "FldCategory"
		Public Const FldParentID As String = "FldParentID"

		Shared Private ht As Hashtable = Nothing			
		''' <summary>
		''' Reverse lookup filled lazily in the same way: ToColumnName("FldCategory") gives
		''' "fldCategory", and a name not in the map gives Nothing.
		''' </summary>
		Public Overloads Shared Function ToColumnName(propertyName As String) As String

			If ht Is Nothing Then
				ht = new Hashtable
				ht(FldID) = _tblCategories.ColumnNames.FldID
				ht(FldCategory) = _tblCategories.ColumnNames.FldCategory
				ht(FldParentID) = _tblCategories.ColumnNames.FldParentID

			End If
			
			Return CType(ht(propertyName), String)
			
		End Function
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' The s_ property names, whose accessors treat null and "" as the same value, as opposed to
	''' the typed properties in PropertyNames.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const FldID As String = "s_FldID"
		Public Const FldCategory As String = "s_FldCategory"
		Public Const FldParentID As String = "s_FldParentID"

	End Class
	#End Region		
	
End Class
