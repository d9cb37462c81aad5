Imports System.Collections.Specialized
Imports System.ComponentModel
Imports System.Data.OleDb

Public MustInherit Class _tblCampaignAccounts
	Inherits MyGeneration.dOOdads.OleDbEntity

	Public Sub New()
		Me.QuerySource = "tblCampaignAccounts"
		Me.MappingName = "tblCampaignAccounts"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Builds filter conditions on the owning entity's Query. Both its own properties and those of
    ''' TearOff register conditions that start with Equal as the operand.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			''' <summary>
			''' Each read creates a new WhereParameter and adds it to the entity's Query, so reading
			''' this twice adds two conditions on fldID. That is how two bounds on one column, such
			''' as a range, are expressed.
			''' </summary>
			Public ReadOnly Property FldID() As MyGeneration.dOOdads.WhereParameter
				Get
					Dim where As MyGeneration.dOOdads.WhereParameter = New MyGeneration.dOOdads.WhereParameter(ColumnNames.FldID, Parameters.FldID, MyGeneration.dOOdads.WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property FldCampaignID() As MyGeneration.dOOdads.WhereParameter
				Get
					Dim where As MyGeneration.dOOdads.WhereParameter = New MyGeneration.dOOdads.WhereParameter(ColumnNames.FldCampaignID, Parameters.FldCampaignID, MyGeneration.dOOdads.WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			Public ReadOnly Property FldAccountID() As MyGeneration.dOOdads.WhereParameter
				Get
					Dim where As MyGeneration.dOOdads.WhereParameter = New MyGeneration.dOOdads.WhereParameter(ColumnNames.FldAccountID, Parameters.FldAccountID, MyGeneration.dOOdads.WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' The clause whose entity receives every parameter created here.
			''' </summary>
			Private _clause as WhereClause
		End Class
		
		Public Sub New(ByVal entity As MyGeneration.dOOdads.BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' Created once per WhereClause and then reused; it holds no per-column state of its own.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		Private _tearOff As TearOffWhereParameter
	
#End Region	

		''' <summary>
		''' Unlike TearOff.FldID, the first read registers one parameter and caches it, so later
		''' reads return and adjust that same condition instead of adding another. For example,
		''' reading Where.FldID three times yields one condition on fldID.
		''' </summary>
		Public ReadOnly Property FldID() As MyGeneration.dOOdads.WhereParameter 
			Get
				If _FldID_W Is Nothing Then
					_FldID_W = TearOff.FldID
				End If
				Return _FldID_W
			End Get
		End Property

		Public ReadOnly Property FldCampaignID() As MyGeneration.dOOdads.WhereParameter 
			Get
				If _FldCampaignID_W Is Nothing Then
					_FldCampaignID_W = TearOff.FldCampaignID
				End If
				Return _FldCampaignID_W
			End Get
		End Property

		''' <summary>
		''' Same caching rule as FldID, for fldAccountID.
		''' </summary>
		Public ReadOnly Property FldAccountID() As MyGeneration.dOOdads.WhereParameter 
			Get
				If _FldAccountID_W Is Nothing Then
					_FldAccountID_W = TearOff.FldAccountID
				End If
				Return _FldAccountID_W
			End Get
		End Property

		''' <summary>
		''' Cached conditions. Nothing means no condition for that column has been registered since
		''' construction or the last reset.
		''' </summary>
		Private _FldID_W As MyGeneration.dOOdads.WhereParameter = Nothing
		Private _FldCampaignID_W As MyGeneration.dOOdads.WhereParameter = Nothing
		Private _FldAccountID_W As MyGeneration.dOOdads.WhereParameter = Nothing

		''' <summary>
		''' The caches are cleared together with the Query's where parameters. Clearing only the
		''' Query would leave these fields pointing at conditions that are no longer in it, so the
		''' next Where.FldID read would not register a new one.
		''' </summary>
		Public Sub WhereClauseReset()

		_FldID_W = Nothing
		_FldCampaignID_W = Nothing
		_FldAccountID_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		''' <summary>
		''' Entity whose Query collects the conditions.
		''' </summary>
		Private _entity As MyGeneration.dOOdads.BusinessEntity
    End Class	

	''' <summary>
	''' Created on first read and kept until FlushData drops it. Browsable(False) hides it from
	''' designer property grids.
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
	''' Collects aggregate parameters on the entity's Query in the same way that WhereClause
	''' collects conditions, with the same cached and TearOff access paths.
	''' </summary>
	Public Class AggregateClause

		Public Sub New(ByVal entity As MyGeneration.dOOdads.BusinessEntity)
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

		Private _tearOff As TearOffAggregateParameter

		Public Class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
		
			''' <summary>
			''' Each read creates and registers a new AggregateParameter over fldID, so reading it
			''' twice yields two aggregate entries on that column.
			''' </summary>
			Public ReadOnly Property FldID() As MyGeneration.dOOdads.AggregateParameter
				Get
					Dim aggregate As MyGeneration.dOOdads.AggregateParameter = New MyGeneration.dOOdads.AggregateParameter(ColumnNames.FldID, Parameters.FldID)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property

			Public ReadOnly Property FldCampaignID() As MyGeneration.dOOdads.AggregateParameter
				Get
					Dim aggregate As MyGeneration.dOOdads.AggregateParameter = New MyGeneration.dOOdads.AggregateParameter(ColumnNames.FldCampaignID, Parameters.FldCampaignID)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property

			Public ReadOnly Property FldAccountID() As MyGeneration.dOOdads.AggregateParameter
				Get
					Dim aggregate As MyGeneration.dOOdads.AggregateParameter = New MyGeneration.dOOdads.AggregateParameter(ColumnNames.FldAccountID, Parameters.FldAccountID)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property


			Private _clause as AggregateClause
		End Class

		''' <summary>
		''' Caches the first aggregate parameter, so repeated reads return the one already
		''' registered instead of adding more.
		''' </summary>
		Public ReadOnly Property FldID() As MyGeneration.dOOdads.AggregateParameter 
			Get
				If _FldID_W Is Nothing Then
					_FldID_W = TearOff.FldID
				End If
				Return _FldID_W
			End Get
		End Property

		Public ReadOnly Property FldCampaignID() As MyGeneration.dOOdads.AggregateParameter 
			Get
				If _FldCampaignID_W Is Nothing Then
					_FldCampaignID_W = TearOff.FldCampaignID
				End If
				Return _FldCampaignID_W
			End Get
		End Property

		Public ReadOnly Property FldAccountID() As MyGeneration.dOOdads.AggregateParameter 
			Get
				If _FldAccountID_W Is Nothing Then
					_FldAccountID_W = TearOff.FldAccountID
				End If
				Return _FldAccountID_W
			End Get
		End Property

		Private _FldID_W As MyGeneration.dOOdads.AggregateParameter = Nothing
		Private _FldCampaignID_W As MyGeneration.dOOdads.AggregateParameter = Nothing
		Private _FldAccountID_W As MyGeneration.dOOdads.AggregateParameter = Nothing

		''' <summary>
		''' Clears the caches and the Query's aggregate parameters together, for the same reason as
		''' WhereClauseReset.
		''' </summary>
		Public Sub AggregateClauseReset()

		_FldID_W = Nothing
		_FldCampaignID_W = Nothing
		_FldAccountID_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As MyGeneration.dOOdads.BusinessEntity
    End Class	

	''' <summary>
	''' Created lazily and discarded by FlushData, like Where.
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

	''' <summary>
	''' Adds no behaviour beyond the base call.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub
	

	''' <summary>
	''' Dropping both clause objects means the next read of Where or Aggregate builds a fresh clause
	''' with empty caches, rather than one still caching parameters from before the flush.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Must match ColumnNames.FldID. The literal is repeated rather than referenced, so renaming
	''' the column means changing both.
	''' </summary>
	Public Overrides Function GetAutoKeyColumn() as String
		Return "fldID"
	End Function

	''' <summary>
	''' Passes no parameters (paramList stays Nothing) and returns the Boolean result of
	''' LoadFromSql. The schema prefix sits inside the brackets, so a prefix P gives the command
	''' text "[" &amp; P &amp; "proc_tblCampaignAccountsLoadAll]".
	''' </summary>
	Public Function LoadAll() As Boolean


		Dim paramList As ListDictionary = Nothing
		
	
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblCampaignAccountsLoadAll]", paramList, CommandType.StoredProcedure)
	
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal FldID As Int32) As Boolean

		Dim paramList As ListDictionary = New ListDictionary()
		paramList.Add(_tblCampaignAccounts.Parameters.FldID, FldID)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblCampaignAccountsLoadByPrimaryKey]", paramList, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Every read returns a new OleDbParameter because an ADO.NET parameter can belong to only one
	''' command's parameter collection; a shared instance would fail when a second command added it.
	''' Each parameter is Numeric with size 0.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property FldID() As OleDbParameter
			Get
				Return New OleDbParameter("@FldID", OleDbType.Numeric, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property FldCampaignID() As OleDbParameter
			Get
				Return New OleDbParameter("@FldCampaignID", OleDbType.Numeric, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property FldAccountID() As OleDbParameter
			Get
				Return New OleDbParameter("@FldAccountID", OleDbType.Numeric, 0)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Database column names with the lower-case fld prefix, used by the row accessors, the auto
	''' key and the parameter SourceColumn values.
	''' </summary>
	Public class ColumnNames
		
		Public Const FldID As String = "fldID"
		Public Const FldCampaignID As String = "fldCampaignID"
		Public Const FldAccountID As String = "fldAccountID"

		''' <summary>
		''' Builds the lookup table on the first call and reuses it. Hashtable lookups are
		''' case-sensitive and a missing key yields Nothing, so ToPropertyName("fldAccountID")
		''' returns "FldAccountID", while "FLDACCOUNTID" or an unknown name returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String
			
			If ht Is Nothing then
				
				ht = new Hashtable
				
				ht(FldID) = _tblCampaignAccounts.PropertyNames.FldID
				ht(FldCampaignID) = _tblCampaignAccounts.PropertyNames.FldCampaignID
				ht(FldAccountID) = _tblCampaignAccounts.PropertyNames.FldAccountID
			
			End If
			
			Return CType(ht(columnName), String)
			
		End Function
		
		Shared Private ht  As Hashtable = Nothing		

	End Class
	#End Region	

	#Region "PropertyNames"
	Public Class PropertyNames
		
		Public Const FldID As String = "FldID"
		Public Const FldCampaignID As String = "FldCampaignID"
		Public Const FldAccountID As String = "FldAccountID"

		''' <summary>
		''' Reverse of ColumnNames.ToPropertyName, with its own lazily built table.
		''' ToColumnName("FldCampaignID") returns "fldCampaignID", and an unmatched name returns
		''' Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String
			
			If ht Is Nothing then
				
				ht = new Hashtable
				
				ht(FldID) = _tblCampaignAccounts.ColumnNames.FldID
				ht(FldCampaignID) = _tblCampaignAccounts.ColumnNames.FldCampaignID
				ht(FldAccountID) = _tblCampaignAccounts.ColumnNames.FldAccountID
			
			End If
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht  As Hashtable = Nothing		

	End Class
	#End Region	

	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, for code that binds to them by name.
	''' </summary>
	Public Class StringPropertyNames
		
		Public Const FldID As String = "s_FldID"
		Public Const FldCampaignID As String = "s_FldCampaignID"
		Public Const FldAccountID As String = "s_FldAccountID"

	End Class
	#End Region	
	
	#Region "Properties" 
		''' <summary>
		''' Typed access to the column through the base getter. For a row where the column may be
		''' null, use s_FldID, which checks IsColumnNull first.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property FldID As Int32
			Get
				Return MyBase.GetInteger(ColumnNames.FldID)
			End Get
			Set(ByVal Value As Int32)
				MyBase.SetInteger(ColumnNames.FldID, Value)
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property FldCampaignID As Int32
			Get
				Return MyBase.GetInteger(ColumnNames.FldCampaignID)
			End Get
			Set(ByVal Value As Int32)
				MyBase.SetInteger(ColumnNames.FldCampaignID, Value)
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property FldAccountID As Int32
			Get
				Return MyBase.GetInteger(ColumnNames.FldAccountID)
			End Get
			Set(ByVal Value As Int32)
				MyBase.SetInteger(ColumnNames.FldAccountID, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' Maps database null to an empty string on read and back again on write. In Visual Basic
		''' an empty string compares equal to Nothing, so assigning either "" or Nothing sets the
		''' column to null. Any other text is parsed by SetIntegerAsString and stored through FldID;
		''' for example, "15" stores 15.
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
					Me.FldID = MyBase.SetIntegerAsString(ColumnNames.FldID, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same null mapping as s_FldID, for fldCampaignID.
		''' </summary>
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

		''' <summary>
		''' Same null mapping again, for fldAccountID; reading a null value gives "" rather than a
		''' number.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property s_FldAccountID As String
			Get
				If Me.IsColumnNull(ColumnNames.FldAccountID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.FldAccountID)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldAccountID)
				Else
					Me.FldAccountID = MyBase.SetIntegerAsString(ColumnNames.FldAccountID, Value)
				End If
			End Set
		End Property


	#End Region  	

	''' <summary>
	''' Insert and update both bind all three columns through CreateParameters, including fldID, so
	''' both stored procedures must accept the same three parameters.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As OleDbCommand = New OleDbCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCampaignAccountsInsert]"
	
		CreateParameters(cmd)
	
		Return cmd
	
	End Function
	
	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As OleDbCommand = New OleDbCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCampaignAccountsUpdate]"
	
		CreateParameters(cmd)
	
		Return cmd

	End Function
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand
		
		Dim cmd As OleDbCommand = New OleDbCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCampaignAccountsDelete]"
	
		Dim p As OleDbParameter
		p = cmd.Parameters.Add(Parameters.FldID)
		p.SourceColumn = ColumnNames.FldID
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
	End Function	
	
	''' <summary>
	''' OleDb passes parameters by position, so this order (fldID, fldCampaignID, fldAccountID) must
	''' match the procedures' parameter order. SourceColumn and DataRowVersion.Current let an
	''' adapter fill each parameter from the row being saved.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As OleDbCommand)
	
		Dim p As OleDbParameter
		p = cmd.Parameters.Add(Parameters.FldID)
		p.SourceColumn = ColumnNames.FldID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FldCampaignID)
		p.SourceColumn = ColumnNames.FldCampaignID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FldAccountID)
		p.SourceColumn = ColumnNames.FldAccountID
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
End Class
