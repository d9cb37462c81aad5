Imports System.Collections.Specialized
Imports System.ComponentModel
Imports System.Data.OleDb

''' <summary>
''' Base entity for the campaign-to-advert link table. It mirrors the account link entity column for
''' column, except that the third Int32 column is fldAdID and its stored procedures are the
''' proc_tblCampaignAds set.
''' </summary>
Public MustInherit Class _tblCampaignAds
	Inherits MyGeneration.dOOdads.OleDbEntity

	''' <summary>
	''' Query source and mapping name are both tblCampaignAds.
	''' </summary>
	Public Sub New()
		Me.QuerySource = "tblCampaignAds"
		Me.MappingName = "tblCampaignAds"
	End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Filter builder for tblCampaignAds. Conditions are registered on the owning entity's Query
    ''' with Equal as the starting operand.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
		Public class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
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

			''' <summary>
			''' Every read adds a further fldAdID condition to the Query. For example, two reads
			''' give two conditions that can carry a lower and an upper bound.
			''' </summary>
			Public ReadOnly Property FldAdID() As MyGeneration.dOOdads.WhereParameter
				Get
					Dim where As MyGeneration.dOOdads.WhereParameter = New MyGeneration.dOOdads.WhereParameter(ColumnNames.FldAdID, Parameters.FldAdID, MyGeneration.dOOdads.WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			Private _clause as WhereClause
		End Class
		
		Public Sub New(ByVal entity As MyGeneration.dOOdads.BusinessEntity)
			Me._entity = entity
		End Sub
		
		''' <summary>
		''' One TearOff per WhereClause, created on first use; it keeps only the back reference to
		''' this clause.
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
		''' Registers a fldAdID condition on the first read only and returns the cached one
		''' afterwards, so Where.FldAdID can be read repeatedly to set its value and operator.
		''' </summary>
		Public ReadOnly Property FldAdID() As MyGeneration.dOOdads.WhereParameter 
			Get
				If _FldAdID_W Is Nothing Then
					_FldAdID_W = TearOff.FldAdID
				End If
				Return _FldAdID_W
			End Get
		End Property

		''' <summary>
		''' Nothing until the matching property is first read, and Nothing again after
		''' WhereClauseReset.
		''' </summary>
		Private _FldID_W As MyGeneration.dOOdads.WhereParameter = Nothing
		Private _FldCampaignID_W As MyGeneration.dOOdads.WhereParameter = Nothing
		Private _FldAdID_W As MyGeneration.dOOdads.WhereParameter = Nothing

		''' <summary>
		''' Resetting the caches without flushing the Query would leave old conditions in force.
		''' Flushing without resetting would leave cached conditions that the Query no longer holds.
		''' Doing both keeps the two in step.
		''' </summary>
		Public Sub WhereClauseReset()

		_FldID_W = Nothing
		_FldCampaignID_W = Nothing
		_FldAdID_W = Nothing
			Me._entity.Query.FlushWhereParameters()

		End Sub
	
		Private _entity As MyGeneration.dOOdads.BusinessEntity
    End Class	

	''' <summary>
	''' Lazily created and shared by all callers until FlushData clears it.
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
	''' Aggregate counterpart of WhereClause for this table, with the same caching and TearOff
	''' rules.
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

			''' <summary>
			''' Adds a new fldAdID AggregateParameter to the Query on every read.
			''' </summary>
			Public ReadOnly Property FldAdID() As MyGeneration.dOOdads.AggregateParameter
				Get
					Dim aggregate As MyGeneration.dOOdads.AggregateParameter = New MyGeneration.dOOdads.AggregateParameter(ColumnNames.FldAdID, Parameters.FldAdID)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property


			Private _clause as AggregateClause
		End Class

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

		''' <summary>
		''' Caches the first fldAdID aggregate parameter; later reads return it without adding
		''' another.
		''' </summary>
		Public ReadOnly Property FldAdID() As MyGeneration.dOOdads.AggregateParameter 
			Get
				If _FldAdID_W Is Nothing Then
					_FldAdID_W = TearOff.FldAdID
				End If
				Return _FldAdID_W
			End Get
		End Property

		Private _FldID_W As MyGeneration.dOOdads.AggregateParameter = Nothing
		Private _FldCampaignID_W As MyGeneration.dOOdads.AggregateParameter = Nothing
		Private _FldAdID_W As MyGeneration.dOOdads.AggregateParameter = Nothing

		''' <summary>
		''' Clears the three caches and the Query's aggregate parameters in one step, so the caches
		''' and the Query cannot disagree.
		''' </summary>
		Public Sub AggregateClauseReset()

		_FldID_W = Nothing
		_FldCampaignID_W = Nothing
		_FldAdID_W = Nothing
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As MyGeneration.dOOdads.BusinessEntity
    End Class	

	''' <summary>
	''' Built on first read and dropped by FlushData.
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
	''' Nulling the clause fields makes the next Where or Aggregate read start from an empty cache.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing
		MyBase.FlushData()
	End Sub
	
		
	''' <summary>
	''' Repeats the column name literally, so it must stay equal to ColumnNames.FldID.
	''' </summary>
	Public Overrides Function GetAutoKeyColumn() as String
		Return "fldID"
	End Function

	''' <summary>
	''' Runs proc_tblCampaignAdsLoadAll with no parameters and returns LoadFromSql's Boolean result.
	''' The schema prefix is placed inside the surrounding brackets.
	''' </summary>
	Public Function LoadAll() As Boolean


		Dim paramList As ListDictionary = Nothing
		
	
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblCampaignAdsLoadAll]", paramList, CommandType.StoredProcedure)
	
	End Function

	Public Overridable Function LoadByPrimaryKey(ByVal FldID As Int32) As Boolean

		Dim paramList As ListDictionary = New ListDictionary()
		paramList.Add(_tblCampaignAds.Parameters.FldID, FldID)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblCampaignAdsLoadByPrimaryKey]", paramList, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' A new instance on each read keeps one parameter object from being added to two commands,
	''' which ADO.NET rejects.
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
		
		Public Shared ReadOnly Property FldAdID() As OleDbParameter
			Get
				Return New OleDbParameter("@FldAdID", OleDbType.Numeric, 0)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Lower-case database names, used as keys for column access and as parameter source columns.
	''' </summary>
	Public class ColumnNames
		
		Public Const FldID As String = "fldID"
		Public Const FldCampaignID As String = "fldCampaignID"
		Public Const FldAdID As String = "fldAdID"

		''' <summary>
		''' The shared table is filled on the first call. Lookup is exact and case-sensitive, so
		''' "fldAdID" maps to "FldAdID" and any other spelling gives Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String
			
			If ht Is Nothing then
				
				ht = new Hashtable
				
				ht(FldID) = _tblCampaignAds.PropertyNames.FldID
				ht(FldCampaignID) = _tblCampaignAds.PropertyNames.FldCampaignID
				ht(FldAdID) = _tblCampaignAds.PropertyNames.FldAdID
			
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
		Public Const FldAdID As String = "FldAdID"

		''' <summary>
		''' Inverse mapping: ToColumnName("FldAdID") returns "fldAdID", and unknown names return
		''' Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String
			
			If ht Is Nothing then
				
				ht = new Hashtable
				
				ht(FldID) = _tblCampaignAds.ColumnNames.FldID
				ht(FldCampaignID) = _tblCampaignAds.ColumnNames.FldCampaignID
				ht(FldAdID) = _tblCampaignAds.ColumnNames.FldAdID
			
			End If
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht  As Hashtable = Nothing		

	End Class
	#End Region	

	#Region "StringPropertyNames"
	''' <summary>
	''' Property names of the string-typed accessors below.
	''' </summary>
	Public Class StringPropertyNames
		
		Public Const FldID As String = "s_FldID"
		Public Const FldCampaignID As String = "s_FldCampaignID"
		Public Const FldAdID As String = "s_FldAdID"

	End Class
	#End Region	
	
	#Region "Properties" 
		''' <summary>
		''' Reads and writes the key as Int32 without a null check; s_FldID is the null-aware form.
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
		Public Overridable Property FldAdID As Int32
			Get
				Return MyBase.GetInteger(ColumnNames.FldAdID)
			End Get
			Set(ByVal Value As Int32)
				MyBase.SetInteger(ColumnNames.FldAdID, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' An empty string stands for database null in both directions. Because Visual Basic treats
		''' Nothing as equal to an empty string, assigning Nothing also nulls the column. Other
		''' text, such as "8", is converted by SetIntegerAsString and written through FldID.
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
		''' Same null handling for fldAdID; reading a null fldAdID gives "" rather than a number.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property s_FldAdID As String
			Get
				If Me.IsColumnNull(ColumnNames.FldAdID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.FldAdID)
				End If
			End Get
			Set(ByVal Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldAdID)
				Else
					Me.FldAdID = MyBase.SetIntegerAsString(ColumnNames.FldAdID, Value)
				End If
			End Set
		End Property


	#End Region  	

	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As OleDbCommand = New OleDbCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCampaignAdsInsert]"
	
		CreateParameters(cmd)
	
		Return cmd
	
	End Function
	
	Protected Overrides Function GetUpdateCommand() As IDbCommand

		Dim cmd As OleDbCommand = New OleDbCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCampaignAdsUpdate]"
	
		CreateParameters(cmd)
	
		Return cmd

	End Function
	
	Protected Overrides Function GetDeleteCommand() As IDbCommand
		
		Dim cmd As OleDbCommand = New OleDbCommand()
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCampaignAdsDelete]"
	
		Dim p As OleDbParameter
		p = cmd.Parameters.Add(Parameters.FldID)
		p.SourceColumn = ColumnNames.FldID
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
	End Function	
	
	''' <summary>
	''' The parameter order (fldID, fldCampaignID, fldAdID) matters because OleDb binds by position.
	''' Each SourceColumn lets an adapter copy the row's current value into the parameter.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As OleDbCommand)
	
		Dim p As OleDbParameter
		p = cmd.Parameters.Add(Parameters.FldID)
		p.SourceColumn = ColumnNames.FldID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FldCampaignID)
		p.SourceColumn = ColumnNames.FldCampaignID
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FldAdID)
		p.SourceColumn = ColumnNames.FldAdID
		p.SourceVersion = DataRowVersion.Current


	End Sub	
	
End Class
