Imports System.ComponentModel

''' <summary>
''' Abstract entity for the tblCampaigns table, so code must use a subclass. Typed properties read
''' and write columns of the loaded data by column name. The Where and Aggregate builders register
''' parameters on the entity's Query. The Get*Command overrides give the base class stored-procedure
''' commands whose parameters are bound to row columns.
''' </summary>
Public MustInherit Class _tblCampaigns
    Inherits MyGeneration.dOOdads.OleDbEntity

    ''' <summary>
    ''' Both the query source and the mapping name are set to the same table name, so dynamic
    ''' queries and column mapping point at one table.
    ''' </summary>
    Public Sub New()
        MyBase.QuerySource = "tblCampaigns"
        MyBase.MappingName = "tblCampaigns"

    End Sub

	''' <summary>
	''' Only calls the base, so a new row gets just what the base gives it; any per-row defaults
	''' would go after this call.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
	End Sub

	''' <summary>
	''' The literal must stay equal to ColumnNames.FldID; it is a separate string, so renaming the
	''' key column means changing both.
	''' </summary>
	Public Overrides Function GetAutoKeyColumn() As String
		Return "fldID"
	End Function

	''' <summary>
	''' No parameters are passed (the list stays Nothing). The procedure name is the schema prefix
	''' plus a fixed suffix, all inside one pair of brackets; with a prefix of "dbo." the text is
	''' "[dbo.proc_tblCampaignsLoadAll]". The Boolean result is passed straight back from
	''' LoadFromSql.
	''' </summary>
	Public Function LoadAll() As Boolean

		Dim paramList As System.Collections.Specialized.ListDictionary = Nothing
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblCampaignsLoadAll]", paramList, CommandType.StoredProcedure)

	End Function

	''' <summary>
	''' Overridable, so a subclass can change how a single row is fetched.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal FldID As Integer) As Boolean

		' The dictionary key is a new "@FldID" OleDbParameter and the value is the caller's
		' integer. Parameters.FldID builds a fresh object on every read, so this key is never
		' shared with another command or list.
		Dim paramList As System.Collections.Specialized.ListDictionary = New System.Collections.Specialized.ListDictionary
		paramList.Add(Parameters.FldID, FldID)

		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblCampaignsLoadByPrimaryKey]", paramList, CommandType.StoredProcedure)

	End Function

#Region "Where Clause"
    ''' <summary>
    ''' Per-entity filter builder: reading a column property adds a WhereParameter to the entity's
    ''' Query once, then hands back the cached object on later reads. Setting its value or operator
    ''' is left to the caller.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As MyGeneration.dOOdads.BusinessEntity)
            Me._entity = entity
        End Sub
		
		''' <summary>
		''' Created on first use and kept for the life of this clause; it holds no per-column state,
		''' so sharing it across reads is harmless.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffWhereParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffWhereParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		#Region "TearOff's"
		''' <summary>
		''' Uncached builder: every read of a column property creates and registers a new
		''' WhereParameter. Reading TearOff.FldStartDate twice therefore adds two separate
		''' conditions on fldStartDate, which the cached properties of WhereClause cannot do.
		''' </summary>
		Public class TearOffWhereParameter

	
			Public Sub New(ByVal clause As WhereClause)
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property FldID() As MyGeneration.dOOdads.WhereParameter
				Get
					Dim where As MyGeneration.dOOdads.WhereParameter = New MyGeneration.dOOdads.WhereParameter(ColumnNames.FldID, Parameters.FldID)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Same pattern for fldTitle; the parameter it carries is VarWChar of size 50.
			''' </summary>
			Public ReadOnly Property FldTitle() As MyGeneration.dOOdads.WhereParameter
				Get
					Dim where As MyGeneration.dOOdads.WhereParameter = New MyGeneration.dOOdads.WhereParameter(ColumnNames.FldTitle, Parameters.FldTitle)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Same pattern for fldDescription; the parameter it carries is VarWChar of size 255.
			''' </summary>
			Public ReadOnly Property FldDescription() As MyGeneration.dOOdads.WhereParameter
				Get
					Dim where As MyGeneration.dOOdads.WhereParameter = New MyGeneration.dOOdads.WhereParameter(ColumnNames.FldDescription, Parameters.FldDescription)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Same pattern for fldStartDate, typed as an OleDb Date.
			''' </summary>
			Public ReadOnly Property FldStartDate() As MyGeneration.dOOdads.WhereParameter
				Get
					Dim where As MyGeneration.dOOdads.WhereParameter = New MyGeneration.dOOdads.WhereParameter(ColumnNames.FldStartDate, Parameters.FldStartDate)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Same pattern for fldEndDate, typed as an OleDb Date.
			''' </summary>
			Public ReadOnly Property FldEndDate() As MyGeneration.dOOdads.WhereParameter
				Get
					Dim where As MyGeneration.dOOdads.WhereParameter = New MyGeneration.dOOdads.WhereParameter(ColumnNames.FldEndDate, Parameters.FldEndDate)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Same pattern for fldSubmissionTime, typed as an OleDb Date.
			''' </summary>
			Public ReadOnly Property FldSubmissionTime() As MyGeneration.dOOdads.WhereParameter
				Get
					Dim where As MyGeneration.dOOdads.WhereParameter = New MyGeneration.dOOdads.WhereParameter(ColumnNames.FldSubmissionTime, Parameters.FldSubmissionTime)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Same pattern for fldSchedule, typed as Numeric.
			''' </summary>
			Public ReadOnly Property FldSchedule() As MyGeneration.dOOdads.WhereParameter
				Get
					Dim where As MyGeneration.dOOdads.WhereParameter = New MyGeneration.dOOdads.WhereParameter(ColumnNames.FldSchedule, Parameters.FldSchedule)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property

			''' <summary>
			''' Same pattern for fldIntervalBetweenPosts, typed as Numeric.
			''' </summary>
			Public ReadOnly Property FldIntervalBetweenPosts() As MyGeneration.dOOdads.WhereParameter
				Get
					Dim where As MyGeneration.dOOdads.WhereParameter = New MyGeneration.dOOdads.WhereParameter(ColumnNames.FldIntervalBetweenPosts, Parameters.FldIntervalBetweenPosts)
					Me._clause._entity.Query.AddWhereParemeter(where)
					Return where
				End Get
			End Property


			''' <summary>
			''' Back-reference to the owning clause, set only in the constructor; it is the only
			''' route to the entity's Query.
			''' </summary>
			Private _clause as WhereClause
		End Class
		#End Region	

		''' <summary>
		''' The first read goes through TearOff and so registers a condition; later reads return the
		''' cached object and add nothing. Where.FldID read three times yields one condition, not
		''' three.
		''' </summary>
		Public ReadOnly Property FldID() As MyGeneration.dOOdads.WhereParameter 
			Get
				If _FldID_W Is Nothing Then
					_FldID_W = TearOff.FldID
				End If
				Return _FldID_W
			End Get
		End Property

		''' <summary>
		''' Cached like FldID: one registered condition on fldTitle until WhereClauseReset.
		''' </summary>
		Public ReadOnly Property FldTitle() As MyGeneration.dOOdads.WhereParameter 
			Get
				If _FldTitle_W Is Nothing Then
					_FldTitle_W = TearOff.FldTitle
				End If
				Return _FldTitle_W
			End Get
		End Property

		''' <summary>
		''' Cached like FldID: one registered condition on fldDescription.
		''' </summary>
		Public ReadOnly Property FldDescription() As MyGeneration.dOOdads.WhereParameter 
			Get
				If _FldDescription_W Is Nothing Then
					_FldDescription_W = TearOff.FldDescription
				End If
				Return _FldDescription_W
			End Get
		End Property

		''' <summary>
		''' Cached like FldID: one registered condition on fldStartDate. For a second bound on the
		''' same column, use TearOff.FldStartDate.
		''' </summary>
		Public ReadOnly Property FldStartDate() As MyGeneration.dOOdads.WhereParameter 
			Get
				If _FldStartDate_W Is Nothing Then
					_FldStartDate_W = TearOff.FldStartDate
				End If
				Return _FldStartDate_W
			End Get
		End Property

		''' <summary>
		''' Cached like FldID: one registered condition on fldEndDate.
		''' </summary>
		Public ReadOnly Property FldEndDate() As MyGeneration.dOOdads.WhereParameter 
			Get
				If _FldEndDate_W Is Nothing Then
					_FldEndDate_W = TearOff.FldEndDate
				End If
				Return _FldEndDate_W
			End Get
		End Property

		''' <summary>
		''' Cached like FldID: one registered condition on fldSubmissionTime.
		''' </summary>
		Public ReadOnly Property FldSubmissionTime() As MyGeneration.dOOdads.WhereParameter 
			Get
				If _FldSubmissionTime_W Is Nothing Then
					_FldSubmissionTime_W = TearOff.FldSubmissionTime
				End If
				Return _FldSubmissionTime_W
			End Get
		End Property

		''' <summary>
		''' Cached like FldID: one registered condition on fldSchedule.
		''' </summary>
		Public ReadOnly Property FldSchedule() As MyGeneration.dOOdads.WhereParameter 
			Get
				If _FldSchedule_W Is Nothing Then
					_FldSchedule_W = TearOff.FldSchedule
				End If
				Return _FldSchedule_W
			End Get
		End Property

		''' <summary>
		''' Cached like FldID: one registered condition on fldIntervalBetweenPosts.
		''' </summary>
		Public ReadOnly Property FldIntervalBetweenPosts() As MyGeneration.dOOdads.WhereParameter 
			Get
				If _FldIntervalBetweenPosts_W Is Nothing Then
					_FldIntervalBetweenPosts_W = TearOff.FldIntervalBetweenPosts
				End If
				Return _FldIntervalBetweenPosts_W
			End Get
		End Property

		''' <summary>
		''' Nothing means the column has no cached condition since this clause was made or last
		''' reset; a non-Nothing value is already registered on the Query.
		''' </summary>
		Private _FldID_W As MyGeneration.dOOdads.WhereParameter = Nothing
		Private _FldTitle_W As MyGeneration.dOOdads.WhereParameter = Nothing
		Private _FldDescription_W As MyGeneration.dOOdads.WhereParameter = Nothing
		Private _FldStartDate_W As MyGeneration.dOOdads.WhereParameter = Nothing
		Private _FldEndDate_W As MyGeneration.dOOdads.WhereParameter = Nothing
		Private _FldSubmissionTime_W As MyGeneration.dOOdads.WhereParameter = Nothing
		Private _FldSchedule_W As MyGeneration.dOOdads.WhereParameter = Nothing
		Private _FldIntervalBetweenPosts_W As MyGeneration.dOOdads.WhereParameter = Nothing

		''' <summary>
		''' Both halves are needed. Clearing only the caches would leave the old conditions in the
		''' Query. Flushing only the Query would leave cached objects that the properties return
		''' without registering them again, so a later filter would quietly be missing.
		''' </summary>
		Public Sub WhereClauseReset()

		_FldID_W = Nothing
		_FldTitle_W = Nothing
		_FldDescription_W = Nothing
		_FldStartDate_W = Nothing
		_FldEndDate_W = Nothing
		_FldSubmissionTime_W = Nothing
		_FldSchedule_W = Nothing
		_FldIntervalBetweenPosts_W = Nothing
				' Removes every registered where parameter from the Query, including any added
				' through TearOff, which the caches above never held.
				Me._entity.Query.FlushWhereParameters()

		End Sub
	
		''' <summary>
		''' The entity whose Query receives the parameters; set once in the constructor and read by
		''' the tear-off through the nested-class back-reference.
		''' </summary>
		Private _entity As MyGeneration.dOOdads.BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class

	''' <summary>
	''' Hidden from designer property grids. The clause is built on first access and dropped by
	''' FlushData, so after a flush a new clause with empty caches is made.
	''' </summary>
	<BrowsableAttribute(False)> _
    Public ReadOnly Property Where() As WhereClause
        Get
            If Me._whereClause Is Nothing Then
                Me._whereClause = New WhereClause(Me)
            End If

            Return Me._whereClause
        End Get
    End Property

	
	Private _whereClause As WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirror of WhereClause for aggregates: each column property registers an AggregateParameter
    ''' on the entity's Query once and caches it.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As MyGeneration.dOOdads.BusinessEntity)
            Me._entity = entity
        End Sub
		
		''' <summary>
		''' Lazily created once per clause, like the where tear-off; it carries no per-column state.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		#Region "AggregateParameter TearOff's"
		''' <summary>
		''' Uncached aggregate builder: each read creates and registers a new AggregateParameter, so
		''' one column can be aggregated more than once in a query.
		''' </summary>
		Public class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)
				Me._clause = clause
			End Sub
		
			''' <summary>
			''' The new AggregateParameter is registered through AddAggregateParameter, not the where
			''' list.
			''' </summary>
			Public ReadOnly Property FldID() As MyGeneration.dOOdads.AggregateParameter
				Get
					Dim aggregate As MyGeneration.dOOdads.AggregateParameter = New MyGeneration.dOOdads.AggregateParameter(ColumnNames.FldID, Parameters.FldID)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property

			Public ReadOnly Property FldTitle() As MyGeneration.dOOdads.AggregateParameter
				Get
					Dim aggregate As MyGeneration.dOOdads.AggregateParameter = New MyGeneration.dOOdads.AggregateParameter(ColumnNames.FldTitle, Parameters.FldTitle)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property

			Public ReadOnly Property FldDescription() As MyGeneration.dOOdads.AggregateParameter
				Get
					Dim aggregate As MyGeneration.dOOdads.AggregateParameter = New MyGeneration.dOOdads.AggregateParameter(ColumnNames.FldDescription, Parameters.FldDescription)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property

			Public ReadOnly Property FldStartDate() As MyGeneration.dOOdads.AggregateParameter
				Get
					Dim aggregate As MyGeneration.dOOdads.AggregateParameter = New MyGeneration.dOOdads.AggregateParameter(ColumnNames.FldStartDate, Parameters.FldStartDate)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property

			Public ReadOnly Property FldEndDate() As MyGeneration.dOOdads.AggregateParameter
				Get
					Dim aggregate As MyGeneration.dOOdads.AggregateParameter = New MyGeneration.dOOdads.AggregateParameter(ColumnNames.FldEndDate, Parameters.FldEndDate)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property

			Public ReadOnly Property FldSubmissionTime() As MyGeneration.dOOdads.AggregateParameter
				Get
					Dim aggregate As MyGeneration.dOOdads.AggregateParameter = New MyGeneration.dOOdads.AggregateParameter(ColumnNames.FldSubmissionTime, Parameters.FldSubmissionTime)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property

			Public ReadOnly Property FldSchedule() As MyGeneration.dOOdads.AggregateParameter
				Get
					Dim aggregate As MyGeneration.dOOdads.AggregateParameter = New MyGeneration.dOOdads.AggregateParameter(ColumnNames.FldSchedule, Parameters.FldSchedule)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property

			Public ReadOnly Property FldIntervalBetweenPosts() As MyGeneration.dOOdads.AggregateParameter
				Get
					Dim aggregate As MyGeneration.dOOdads.AggregateParameter = New MyGeneration.dOOdads.AggregateParameter(ColumnNames.FldIntervalBetweenPosts, Parameters.FldIntervalBetweenPosts)
					Me._clause._entity.Query.AddAggregateParameter(aggregate)
					Return aggregate
				End Get
			End Property


			''' <summary>
			''' Back-reference to the owning aggregate clause, set only in the constructor.
			''' </summary>
			Private _clause as AggregateClause
		End Class
		#End Region	

		''' <summary>
		''' The first read registers through TearOff and caches; later reads return the same
		''' AggregateParameter without adding another one.
		''' </summary>
		Public ReadOnly Property FldID() As MyGeneration.dOOdads.AggregateParameter 
			Get
				If _FldID_W Is Nothing Then
					_FldID_W = TearOff.FldID
				End If
				Return _FldID_W
			End Get
		End Property

		Public ReadOnly Property FldTitle() As MyGeneration.dOOdads.AggregateParameter 
			Get
				If _FldTitle_W Is Nothing Then
					_FldTitle_W = TearOff.FldTitle
				End If
				Return _FldTitle_W
			End Get
		End Property

		Public ReadOnly Property FldDescription() As MyGeneration.dOOdads.AggregateParameter 
			Get
				If _FldDescription_W Is Nothing Then
					_FldDescription_W = TearOff.FldDescription
				End If
				Return _FldDescription_W
			End Get
		End Property

		Public ReadOnly Property FldStartDate() As MyGeneration.dOOdads.AggregateParameter 
			Get
				If _FldStartDate_W Is Nothing Then
					_FldStartDate_W = TearOff.FldStartDate
				End If
				Return _FldStartDate_W
			End Get
		End Property

		Public ReadOnly Property FldEndDate() As MyGeneration.dOOdads.AggregateParameter 
			Get
				If _FldEndDate_W Is Nothing Then
					_FldEndDate_W = TearOff.FldEndDate
				End If
				Return _FldEndDate_W
			End Get
		End Property

		Public ReadOnly Property FldSubmissionTime() As MyGeneration.dOOdads.AggregateParameter 
			Get
				If _FldSubmissionTime_W Is Nothing Then
					_FldSubmissionTime_W = TearOff.FldSubmissionTime
				End If
				Return _FldSubmissionTime_W
			End Get
		End Property

		Public ReadOnly Property FldSchedule() As MyGeneration.dOOdads.AggregateParameter 
			Get
				If _FldSchedule_W Is Nothing Then
					_FldSchedule_W = TearOff.FldSchedule
				End If
				Return _FldSchedule_W
			End Get
		End Property

		Public ReadOnly Property FldIntervalBetweenPosts() As MyGeneration.dOOdads.AggregateParameter 
			Get
				If _FldIntervalBetweenPosts_W Is Nothing Then
					_FldIntervalBetweenPosts_W = TearOff.FldIntervalBetweenPosts
				End If
				Return _FldIntervalBetweenPosts_W
			End Get
		End Property

		''' <summary>
		''' Nothing means no aggregate is cached for that column since creation or the last
		''' AggregateClauseReset.
		''' </summary>
		Private _FldID_W As MyGeneration.dOOdads.AggregateParameter = Nothing
		Private _FldTitle_W As MyGeneration.dOOdads.AggregateParameter = Nothing
		Private _FldDescription_W As MyGeneration.dOOdads.AggregateParameter = Nothing
		Private _FldStartDate_W As MyGeneration.dOOdads.AggregateParameter = Nothing
		Private _FldEndDate_W As MyGeneration.dOOdads.AggregateParameter = Nothing
		Private _FldSubmissionTime_W As MyGeneration.dOOdads.AggregateParameter = Nothing
		Private _FldSchedule_W As MyGeneration.dOOdads.AggregateParameter = Nothing
		Private _FldIntervalBetweenPosts_W As MyGeneration.dOOdads.AggregateParameter = Nothing

		''' <summary>
		''' Clears the caches and flushes the Query's aggregate list together, for the same reason
		''' as WhereClauseReset: a cache left set would hand back a parameter that is no longer
		''' registered.
		''' </summary>
		Public Sub AggregateClauseReset()

		_FldID_W = Nothing
		_FldTitle_W = Nothing
		_FldDescription_W = Nothing
		_FldStartDate_W = Nothing
		_FldEndDate_W = Nothing
		_FldSubmissionTime_W = Nothing
		_FldSchedule_W = Nothing
		_FldIntervalBetweenPosts_W = Nothing
				Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		Private _entity As MyGeneration.dOOdads.BusinessEntity
		Private _tearOff As TearOffAggregateParameter
    End Class

	''' <summary>
	''' Hidden from designer property grids and built on first access; FlushData drops it so the
	''' next access starts with empty caches.
	''' </summary>
	<BrowsableAttribute(False)> _
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            If Me._aggregateClause Is Nothing Then
                Me._aggregateClause = New AggregateClause(Me)
            End If

            Return Me._aggregateClause
        End Get
    End Property

	
	Private _aggregateClause As AggregateClause = Nothing
#End Region	

	''' <summary>
	''' The insert procedure gets all eight columns, fldID included, from CreateParameters, each
	''' bound to the row's current value.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As System.Data.IDbCommand
    
		Dim cmd As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCampaignsInsert]" 
		
		Me.CreateParameters(cmd)
		
		Return cmd
    
	End Function
	
	''' <summary>
	''' Uses the same eight-parameter set as insert, so the update procedure receives the key
	''' together with every column value in the same order.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As System.Data.IDbCommand
    
		Dim cmd As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCampaignsUpdate]" 
		
		Me.CreateParameters(cmd)

		Return cmd
    
	End Function
	 
	Protected Overrides Function GetDeleteCommand() As System.Data.IDbCommand
    
		Dim cmd As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblCampaignsDelete]"  
		
		Dim p As System.Data.OleDb.OleDbParameter
		' A fresh parameter from Parameters.FldID is needed here. An OleDbParameter can belong to
		' only one command's collection, so reusing one object across commands would throw.
		p = cmd.Parameters.Add(Parameters.FldID)
		p.SourceColumn = ColumnNames.FldID
		p.SourceVersion = DataRowVersion.Current

		Return cmd
    
	End Function	
	 
	''' <summary>
	''' With CommandType.StoredProcedure the OleDb provider passes parameters by position, not by
	''' name. The order of the Add calls below must therefore match the procedures' parameter order.
	''' Adding, removing or reordering a column here means changing the procedures too.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As System.Data.OleDb.OleDbCommand)
    
		Dim p As System.Data.OleDb.OleDbParameter	
		' Each Add receives a new OleDbParameter, because every read of a Parameters property
		' constructs one.
		p = cmd.Parameters.Add(Parameters.FldID)
		' SourceColumn ties the parameter to the fldID column of the row being saved, so its value
		' is taken from that row.
		p.SourceColumn = ColumnNames.FldID
		' Current means the row's edited values are sent, not the values it held when loaded.
		p.SourceVersion = DataRowVersion.Current

		' Second positional parameter: fldTitle, sent as VarWChar with size 50.
		p = cmd.Parameters.Add(Parameters.FldTitle)
		p.SourceColumn = ColumnNames.FldTitle
		p.SourceVersion = DataRowVersion.Current

		' Third: fldDescription, VarWChar with size 255.
		p = cmd.Parameters.Add(Parameters.FldDescription)
		p.SourceColumn = ColumnNames.FldDescription
		p.SourceVersion = DataRowVersion.Current

		' Fourth to sixth: the three date columns, all typed as OleDb Date.
		p = cmd.Parameters.Add(Parameters.FldStartDate)
		p.SourceColumn = ColumnNames.FldStartDate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FldEndDate)
		p.SourceColumn = ColumnNames.FldEndDate
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FldSubmissionTime)
		p.SourceColumn = ColumnNames.FldSubmissionTime
		p.SourceVersion = DataRowVersion.Current

		' Seventh and eighth: fldSchedule and fldIntervalBetweenPosts, typed as Numeric.
		p = cmd.Parameters.Add(Parameters.FldSchedule)
		p.SourceColumn = ColumnNames.FldSchedule
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.FldIntervalBetweenPosts)
		p.SourceColumn = ColumnNames.FldIntervalBetweenPosts
		p.SourceVersion = DataRowVersion.Current


	End Sub	


    ''' <summary>
    ''' Dropping both clause objects discards their cached parameters. The next read of Where or
    ''' Aggregate then builds a new clause whose first property read registers again, instead of
    ''' returning a stale cache.
    ''' </summary>
    Public Overrides Sub FlushData()
        Me._whereClause = Nothing
        Me._aggregateClause = Nothing
        MyBase.FlushData()
    End Sub
	
#Region "Parameters"
    ''' <summary>
    ''' Parameter factory: every property read returns a new OleDbParameter, so commands, filters
    ''' and key lists never share an instance.
    ''' </summary>
    Protected class Parameters 
		
		Public Shared ReadOnly Property FldID As System.Data.OleDb.OleDbParameter
			Get
				' Numeric with size 0; the key is passed as the integer value set by the caller or
				' taken from the row.
				Return New System.Data.OleDb.OleDbParameter("@FldID", OleDb.OleDbType.[Numeric], 0)
			End Get
		End Property

		Public Shared ReadOnly Property FldTitle As System.Data.OleDb.OleDbParameter
			Get
				' Size 50 caps the characters this parameter sends for fldTitle.
				Return New System.Data.OleDb.OleDbParameter("@FldTitle", OleDb.OleDbType.VarWChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property FldDescription As System.Data.OleDb.OleDbParameter
			Get
				' Size 255 caps the characters sent for fldDescription.
				Return New System.Data.OleDb.OleDbParameter("@FldDescription", OleDb.OleDbType.VarWChar, 255)
			End Get
		End Property

		Public Shared ReadOnly Property FldStartDate As System.Data.OleDb.OleDbParameter
			Get
				' All three date parameters use OleDbType.Date with size 0.
				Return New System.Data.OleDb.OleDbParameter("@FldStartDate", OleDb.OleDbType.[Date], 0)
			End Get
		End Property

		Public Shared ReadOnly Property FldEndDate As System.Data.OleDb.OleDbParameter
			Get
				Return New System.Data.OleDb.OleDbParameter("@FldEndDate", OleDb.OleDbType.[Date], 0)
			End Get
		End Property

		Public Shared ReadOnly Property FldSubmissionTime As System.Data.OleDb.OleDbParameter
			Get
				Return New System.Data.OleDb.OleDbParameter("@FldSubmissionTime", OleDb.OleDbType.[Date], 0)
			End Get
		End Property

		''' <summary>
		''' fldSchedule and fldIntervalBetweenPosts are Integer properties but are sent as Numeric.
		''' </summary>
		Public Shared ReadOnly Property FldSchedule As System.Data.OleDb.OleDbParameter
			Get
				Return New System.Data.OleDb.OleDbParameter("@FldSchedule", OleDb.OleDbType.[Numeric], 0)
			End Get
		End Property

		Public Shared ReadOnly Property FldIntervalBetweenPosts As System.Data.OleDb.OleDbParameter
			Get
				Return New System.Data.OleDb.OleDbParameter("@FldIntervalBetweenPosts", OleDb.OleDbType.[Numeric], 0)
			End Get
		End Property


	End Class
#End Region	

#Region "ColumnNames"
    ''' <summary>
    ''' Database column names with a lowercase fld prefix. They are used as DataTable column keys by
    ''' the typed properties and as SourceColumn on command parameters.
    ''' </summary>
    Public class ColumnNames
        
		Public Const FldID As String = "fldID"
		Public Const FldTitle As String = "fldTitle"
		Public Const FldDescription As String = "fldDescription"
		Public Const FldStartDate As String = "fldStartDate"
		Public Const FldEndDate As String = "fldEndDate"
		Public Const FldSubmissionTime As String = "fldSubmissionTime"
		Public Const FldSchedule As String = "fldSchedule"
		Public Const FldIntervalBetweenPosts As String = "fldIntervalBetweenPosts"


		''' <summary>
		''' Maps a column name to its property name, such as "fldTitle" to "FldTitle". The map is
		''' built on the first call and reused. Hashtable keys are case-sensitive here, so
		''' "FLDTITLE", or any name not listed, gives Nothing, because the missing key returns
		''' Nothing and CType keeps it as Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			If ht Is Nothing Then
			
				ht = new Hashtable
							
				ht(FldID) = _tblCampaigns.PropertyNames.FldID
				ht(FldTitle) = _tblCampaigns.PropertyNames.FldTitle
				ht(FldDescription) = _tblCampaigns.PropertyNames.FldDescription
				ht(FldStartDate) = _tblCampaigns.PropertyNames.FldStartDate
				ht(FldEndDate) = _tblCampaigns.PropertyNames.FldEndDate
				ht(FldSubmissionTime) = _tblCampaigns.PropertyNames.FldSubmissionTime
				ht(FldSchedule) = _tblCampaigns.PropertyNames.FldSchedule
				ht(FldIntervalBetweenPosts) = _tblCampaigns.PropertyNames.FldIntervalBetweenPosts

			End If
			
			Return CType(ht(columnName), String)
			
		End Function
		
		
		''' <summary>
		''' Shared by all instances and filled only once, on the first ToPropertyName call;
		''' PropertyNames keeps its own separate table.
		''' </summary>
		Shared Private ht As Hashtable = Nothing			
	
	End Class
#End Region	

#Region "PropertyNames"
    ''' <summary>
    ''' Property names of the typed accessors, differing from ColumnNames only in the capital F.
    ''' </summary>
    Public class PropertyNames
	
		Public Const FldID As String = "FldID"
		Public Const FldTitle As String = "FldTitle"
		Public Const FldDescription As String = "FldDescription"
		Public Const FldStartDate As String = "FldStartDate"
		Public Const FldEndDate As String = "FldEndDate"
		Public Const FldSubmissionTime As String = "FldSubmissionTime"
		Public Const FldSchedule As String = "FldSchedule"
		Public Const FldIntervalBetweenPosts As String = "FldIntervalBetweenPosts"

		''' <summary>
		''' Reverse of ColumnNames.ToPropertyName: "FldSchedule" gives "fldSchedule", and an unknown
		''' or differently cased name gives Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			If ht Is Nothing Then
			
				ht = new Hashtable
							
				ht(FldID) = _tblCampaigns.ColumnNames.FldID
				ht(FldTitle) = _tblCampaigns.ColumnNames.FldTitle
				ht(FldDescription) = _tblCampaigns.ColumnNames.FldDescription
				ht(FldStartDate) = _tblCampaigns.ColumnNames.FldStartDate
				ht(FldEndDate) = _tblCampaigns.ColumnNames.FldEndDate
				ht(FldSubmissionTime) = _tblCampaigns.ColumnNames.FldSubmissionTime
				ht(FldSchedule) = _tblCampaigns.ColumnNames.FldSchedule
				ht(FldIntervalBetweenPosts) = _tblCampaigns.ColumnNames.FldIntervalBetweenPosts

			End If
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		''' <summary>
		''' Shared lookup for ToColumnName, filled on its first call.
		''' </summary>
		Shared Private ht As Hashtable = Nothing			
	End Class
#End Region	

#Region "StringPropertyNames"
    ''' <summary>
    ''' Names of the string-typed s_ properties, each being the typed property name with an "s_"
    ''' prefix.
    ''' </summary>
    Public class StringPropertyNames
	
		Public Const FldID As String = "s_FldID"
		Public Const FldTitle As String = "s_FldTitle"
		Public Const FldDescription As String = "s_FldDescription"
		Public Const FldStartDate As String = "s_FldStartDate"
		Public Const FldEndDate As String = "s_FldEndDate"
		Public Const FldSubmissionTime As String = "s_FldSubmissionTime"
		Public Const FldSchedule As String = "s_FldSchedule"
		Public Const FldIntervalBetweenPosts As String = "s_FldIntervalBetweenPosts"

	End Class
#End Region		

#Region "Properties" 
		''' <summary>
		''' Reads and writes the fldID column of the current row by name through the base integer
		''' accessors. It is Overridable, and the s_FldID setter goes through it, so an override
		''' also sees string assignments.
		''' </summary>
		<BrowsableAttribute(False)> _
		Public Overridable Property FldID As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.FldID)
			End Get
			Set(Value As Integer)
				MyBase.SetInteger(ColumnNames.FldID, Value)
			End Set
		End Property

		''' <summary>
		''' Same pattern as FldID for the string column fldTitle.
		''' </summary>
		<BrowsableAttribute(False)> _
		Public Overridable Property FldTitle As String
			Get
				Return MyBase.GetString(ColumnNames.FldTitle)
			End Get
			Set(Value As String)
				MyBase.SetString(ColumnNames.FldTitle, Value)
			End Set
		End Property

		<BrowsableAttribute(False)> _
		Public Overridable Property FldDescription As String
			Get
				Return MyBase.GetString(ColumnNames.FldDescription)
			End Get
			Set(Value As String)
				MyBase.SetString(ColumnNames.FldDescription, Value)
			End Set
		End Property

		''' <summary>
		''' Same pattern for the date column fldStartDate, through the base DateTime accessors.
		''' </summary>
		<BrowsableAttribute(False)> _
		Public Overridable Property FldStartDate As DateTime
			Get
				Return MyBase.GetDateTime(ColumnNames.FldStartDate)
			End Get
			Set(Value As DateTime)
				MyBase.SetDateTime(ColumnNames.FldStartDate, Value)
			End Set
		End Property

		<BrowsableAttribute(False)> _
		Public Overridable Property FldEndDate As DateTime
			Get
				Return MyBase.GetDateTime(ColumnNames.FldEndDate)
			End Get
			Set(Value As DateTime)
				MyBase.SetDateTime(ColumnNames.FldEndDate, Value)
			End Set
		End Property

		<BrowsableAttribute(False)> _
		Public Overridable Property FldSubmissionTime As DateTime
			Get
				Return MyBase.GetDateTime(ColumnNames.FldSubmissionTime)
			End Get
			Set(Value As DateTime)
				MyBase.SetDateTime(ColumnNames.FldSubmissionTime, Value)
			End Set
		End Property

		''' <summary>
		''' fldSchedule is handled as Integer here, while its command parameter is Numeric.
		''' </summary>
		<BrowsableAttribute(False)> _
		Public Overridable Property FldSchedule As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.FldSchedule)
			End Get
			Set(Value As Integer)
				MyBase.SetInteger(ColumnNames.FldSchedule, Value)
			End Set
		End Property

		<BrowsableAttribute(False)> _
		Public Overridable Property FldIntervalBetweenPosts As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.FldIntervalBetweenPosts)
			End Get
			Set(Value As Integer)
				MyBase.SetInteger(ColumnNames.FldIntervalBetweenPosts, Value)
			End Set
		End Property


#End Region  

#Region "String Properites" 

		''' <summary>
		''' String view of fldID: a null column reads as an empty string, so a caller can show or
		''' edit a missing value without a null check.
		''' </summary>
		<BrowsableAttribute(False)> _
		Public Overridable Property s_FldID As String
			Get
				If Me.IsColumnNull(ColumnNames.FldID) Then
					return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.FldID)
				End If
			End Get
			Set(Value As String)
				' An empty string stores a database null. In VB, comparing Nothing with
				' String.Empty is True, so assigning Nothing also nulls the column.
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.FldID)
				Else
					' Any other text is converted by SetIntegerAsString, and the result is
					' assigned through the typed FldID property. "42" stores 42, and "" stores
					' null.
					Me.FldID = MyBase.SetIntegerAsString(ColumnNames.FldID, Value)
				End If
			End Set
		End Property

		<BrowsableAttribute(False)> _
		Public Overridable Property s_FldTitle As String
			Get
				' A null fldTitle reads as an empty string, so a stored empty title and a null
				' title look the same through this property.
				If Me.IsColumnNull(ColumnNames.FldTitle) Then
					return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldTitle)
				End If
			End Get
			Set(Value As String)
				' Empty text stores null instead of an empty title, so s_FldTitle can never write
				' an empty string to the column.
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.FldTitle)
				Else
					Me.FldTitle = MyBase.SetStringAsString(ColumnNames.FldTitle, Value)
				End If
			End Set
		End Property

		<BrowsableAttribute(False)> _
		Public Overridable Property s_FldDescription As String
			Get
				If Me.IsColumnNull(ColumnNames.FldDescription) Then
					return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldDescription)
				End If
			End Get
			Set(Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.FldDescription)
				Else
					Me.FldDescription = MyBase.SetStringAsString(ColumnNames.FldDescription, Value)
				End If
			End Set
		End Property

		<BrowsableAttribute(False)> _
		Public Overridable Property s_FldStartDate As String
			Get
				' A null fldStartDate reads as an empty string; otherwise the base formats the
				' date as text.
				If Me.IsColumnNull(ColumnNames.FldStartDate) Then
					return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.FldStartDate)
				End If
			End Get
			Set(Value As String)
				' Empty text nulls the date. Any other text is converted by SetDateTimeAsString
				' and assigned through FldStartDate.
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.FldStartDate)
				Else
					Me.FldStartDate = MyBase.SetDateTimeAsString(ColumnNames.FldStartDate, Value)
				End If
			End Set
		End Property

		<BrowsableAttribute(False)> _
		Public Overridable Property s_FldEndDate As String
			Get
				' Same null-to-empty rule for fldEndDate.
				If Me.IsColumnNull(ColumnNames.FldEndDate) Then
					return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.FldEndDate)
				End If
			End Get
			Set(Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.FldEndDate)
				Else
					Me.FldEndDate = MyBase.SetDateTimeAsString(ColumnNames.FldEndDate, Value)
				End If
			End Set
		End Property

		<BrowsableAttribute(False)> _
		Public Overridable Property s_FldSubmissionTime As String
			Get
				' Same null-to-empty rule for fldSubmissionTime.
				If Me.IsColumnNull(ColumnNames.FldSubmissionTime) Then
					return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.FldSubmissionTime)
				End If
			End Get
			Set(Value As String)
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.FldSubmissionTime)
				Else
					Me.FldSubmissionTime = MyBase.SetDateTimeAsString(ColumnNames.FldSubmissionTime, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Null fldSchedule reads as an empty string; otherwise the integer is formatted by the
		''' base.
		''' </summary>
		<BrowsableAttribute(False)> _
		Public Overridable Property s_FldSchedule As String
			Get
				If Me.IsColumnNull(ColumnNames.FldSchedule) Then
					return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.FldSchedule)
				End If
			End Get
			Set(Value As String)
				' Empty text nulls fldSchedule; other text is converted and assigned through the
				' FldSchedule property.
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.FldSchedule)
				Else
					Me.FldSchedule = MyBase.SetIntegerAsString(ColumnNames.FldSchedule, Value)
				End If
			End Set
		End Property

		<BrowsableAttribute(False)> _
		Public Overridable Property s_FldIntervalBetweenPosts As String
			Get
				' Null fldIntervalBetweenPosts reads as an empty string.
				If Me.IsColumnNull(ColumnNames.FldIntervalBetweenPosts) Then
					return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.FldIntervalBetweenPosts)
				End If
			End Get
			Set(Value As String)
				' Empty text nulls fldIntervalBetweenPosts; other text is converted by
				' SetIntegerAsString and assigned through FldIntervalBetweenPosts.
				If String.Empty = Value Then
					Me.SetColumnNull(ColumnNames.FldIntervalBetweenPosts)
				Else
					Me.FldIntervalBetweenPosts = MyBase.SetIntegerAsString(ColumnNames.FldIntervalBetweenPosts, Value)
				End If
			End Set
		End Property

#End Region  	


End Class
