Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

''' <summary>
''' Abstract base that maps the tblAds table onto the OleDbEntity base class. It exposes one typed
''' property per column, plus a string form of each. It builds WHERE and aggregate conditions per
''' column and supplies the stored-procedure commands the base class uses to load, insert, update
''' and delete rows. A concrete subclass is required before any of it can be instantiated.
''' </summary>
Public MustInherit Class _tblAds
    Inherits OleDbEntity

    ''' <summary>
    ''' Both the query source and the mapping name are set to the same table name. Queries and row
    ''' mapping therefore both address tblAds directly.
    ''' </summary>
    Public Sub New()
        Me.QuerySource = "tblAds"
        Me.MappingName = "tblAds"
    End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Column-by-column builder for WHERE conditions on the owning entity's query. Each public
    ''' property hands out one cached WhereParameter per column. The TearOff object creates a fresh
    ''' parameter on every access.
    ''' </summary>
    Public Class WhereClause

        ''' <summary>
        ''' The entity is held so every condition created here can be added to that entity's Query.
        ''' Nothing is added at construction time; conditions appear only when a column property is
        ''' read.
        ''' </summary>
        Public Sub New (ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Created lazily and then reused. A single TearOffWhereParameter serves all column
        ''' properties of this clause, and it keeps a back reference to this clause to reach the
        ''' entity's query.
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
        ''' Clears every cached column condition and then flushes the where parameters held by the
        ''' query. Both steps are needed together. Suppose the query were flushed but the caches
        ''' kept: a later Where.FldID would return the old object, which is no longer registered
        ''' with the query, so that filter would be silently dropped.
        ''' </summary>
        Public Sub WhereClauseReset()

            _FldID_W = Nothing
            _FldTitle_W = Nothing
            _FldDescription_W = Nothing
            _FldYouTubeURL_W = Nothing
            _FldLocation_W = Nothing
            _FldLocationRequired_W = Nothing
            _FldPricePounds_W = Nothing
            _FldFrequency_W = Nothing
            _FldContractType_W = Nothing
            _FldStartDate_W = Nothing
            _FldEndDate_W = Nothing
            _FldHouseType_W = Nothing
            _FldNumOfBedrooms_W = Nothing
            _FldRoomType_W = Nothing
            _FldAge_W = Nothing
            _FldCouples_W = Nothing
            ' Runs after the caches are cleared, so the clause and the query end up empty
            ' together. The next read of any column property then builds and registers a new
            ' condition.
            Me._entity.Query.FlushWhereParameters()

        End Sub
	
		''' <summary>
		''' The first read creates the condition through TearOff, which also registers it with the
		''' query. Later reads return the same object. Reading Where.FldID twice therefore yields
		''' one condition, not two.
		''' </summary>
		Public ReadOnly Property FldID() As WhereParameter 
			Get
				' The Nothing test is what limits this column to a single registered condition per
				' clause until WhereClauseReset or FlushData clears it.
				If _FldID_W Is Nothing Then
					_FldID_W = TearOff.FldID
				End If
				Return _FldID_W
			End Get
		End Property

		''' <summary>
		''' Same cache-then-reuse pattern as FldID, for the title column. Use TearOff.FldTitle when
		''' a second, independent condition on this column is needed.
		''' </summary>
		Public ReadOnly Property FldTitle() As WhereParameter 
			Get
				If _FldTitle_W Is Nothing Then
					_FldTitle_W = TearOff.FldTitle
				End If
				Return _FldTitle_W
			End Get
		End Property

		Public ReadOnly Property FldDescription() As WhereParameter 
			Get
				If _FldDescription_W Is Nothing Then
					_FldDescription_W = TearOff.FldDescription
				End If
				Return _FldDescription_W
			End Get
		End Property

		''' <summary>
		''' Cached condition for the video link column. It is registered with the query on first
		''' read only.
		''' </summary>
		Public ReadOnly Property FldYouTubeURL() As WhereParameter 
			Get
				If _FldYouTubeURL_W Is Nothing Then
					_FldYouTubeURL_W = TearOff.FldYouTubeURL
				End If
				Return _FldYouTubeURL_W
			End Get
		End Property

		Public ReadOnly Property FldLocation() As WhereParameter 
			Get
				If _FldLocation_W Is Nothing Then
					_FldLocation_W = TearOff.FldLocation
				End If
				Return _FldLocation_W
			End Get
		End Property

		Public ReadOnly Property FldLocationRequired() As WhereParameter 
			Get
				If _FldLocationRequired_W Is Nothing Then
					_FldLocationRequired_W = TearOff.FldLocationRequired
				End If
				Return _FldLocationRequired_W
			End Get
		End Property

		''' <summary>
		''' Cached condition for the price column. Reading Where.FldPricePounds twice still gives
		''' one condition, so both reads refer to a single comparison. Two comparisons on price,
		''' such as a lower and an upper bound, need two TearOff reads instead.
		''' </summary>
		Public ReadOnly Property FldPricePounds() As WhereParameter 
			Get
				If _FldPricePounds_W Is Nothing Then
					_FldPricePounds_W = TearOff.FldPricePounds
				End If
				Return _FldPricePounds_W
			End Get
		End Property

		Public ReadOnly Property FldFrequency() As WhereParameter 
			Get
				If _FldFrequency_W Is Nothing Then
					_FldFrequency_W = TearOff.FldFrequency
				End If
				Return _FldFrequency_W
			End Get
		End Property

		Public ReadOnly Property FldContractType() As WhereParameter 
			Get
				If _FldContractType_W Is Nothing Then
					_FldContractType_W = TearOff.FldContractType
				End If
				Return _FldContractType_W
			End Get
		End Property

		''' <summary>
		''' Cached condition for the start date. A date range needs two separate conditions, so this
		''' column is a typical case for using TearOff rather than this cached property.
		''' </summary>
		Public ReadOnly Property FldStartDate() As WhereParameter 
			Get
				If _FldStartDate_W Is Nothing Then
					_FldStartDate_W = TearOff.FldStartDate
				End If
				Return _FldStartDate_W
			End Get
		End Property

		Public ReadOnly Property FldEndDate() As WhereParameter 
			Get
				If _FldEndDate_W Is Nothing Then
					_FldEndDate_W = TearOff.FldEndDate
				End If
				Return _FldEndDate_W
			End Get
		End Property

		Public ReadOnly Property FldHouseType() As WhereParameter 
			Get
				If _FldHouseType_W Is Nothing Then
					_FldHouseType_W = TearOff.FldHouseType
				End If
				Return _FldHouseType_W
			End Get
		End Property

		''' <summary>
		''' Cached condition for the bedrooms column. The matching OleDbParameter is a
		''' three-character text type, so comparisons on it are string comparisons, not numeric
		''' ones.
		''' </summary>
		Public ReadOnly Property FldNumOfBedrooms() As WhereParameter 
			Get
				If _FldNumOfBedrooms_W Is Nothing Then
					_FldNumOfBedrooms_W = TearOff.FldNumOfBedrooms
				End If
				Return _FldNumOfBedrooms_W
			End Get
		End Property

		Public ReadOnly Property FldRoomType() As WhereParameter 
			Get
				If _FldRoomType_W Is Nothing Then
					_FldRoomType_W = TearOff.FldRoomType
				End If
				Return _FldRoomType_W
			End Get
		End Property

		Public ReadOnly Property FldAge() As WhereParameter 
			Get
				If _FldAge_W Is Nothing Then
					_FldAge_W = TearOff.FldAge
				End If
				Return _FldAge_W
			End Get
		End Property

		''' <summary>
		''' Last cached column condition. Every column in the table has exactly one such property,
		''' and each has a backing field cleared by WhereClauseReset.
		''' </summary>
		Public ReadOnly Property FldCouples() As WhereParameter 
			Get
				If _FldCouples_W Is Nothing Then
					_FldCouples_W = TearOff.FldCouples
				End If
				Return _FldCouples_W
			End Get
		End Property


		''' <summary>
		''' Backing caches for the column properties above. Nothing means no condition has been
		''' created for that column since construction or the last reset.
		''' </summary>
		Private _FldID_W As WhereParameter = Nothing
		Private _FldTitle_W As WhereParameter = Nothing
		Private _FldDescription_W As WhereParameter = Nothing
		Private _FldYouTubeURL_W As WhereParameter = Nothing
		Private _FldLocation_W As WhereParameter = Nothing
		Private _FldLocationRequired_W As WhereParameter = Nothing
		Private _FldPricePounds_W As WhereParameter = Nothing
		Private _FldFrequency_W As WhereParameter = Nothing
		Private _FldContractType_W As WhereParameter = Nothing
		Private _FldStartDate_W As WhereParameter = Nothing
		Private _FldEndDate_W As WhereParameter = Nothing
		Private _FldHouseType_W As WhereParameter = Nothing
		Private _FldNumOfBedrooms_W As WhereParameter = Nothing
		Private _FldRoomType_W As WhereParameter = Nothing
		Private _FldAge_W As WhereParameter = Nothing
		Private _FldCouples_W As WhereParameter = Nothing

			''' <summary>
			''' Factory for uncached conditions. Each property read builds a new WhereParameter,
			''' adds it to the entity's query and returns it. Reading the same property twice
			''' therefore registers two conditions on that column.
			''' </summary>
			Public Class TearOffWhereParameter

				''' <summary>
				''' Keeps the owning clause, whose private _entity field is reachable here because
				''' this class is nested inside WhereClause.
				''' </summary>
				Public Sub New(ByVal clause As WhereClause)
					Me._clause = clause
				End Sub
		
	
				''' <summary>
				''' Builds a condition on the key column with the default operand Equal and a fresh
				''' OleDbParameter from Parameters. It is added to the query before it is returned,
				''' so the caller only adjusts the returned object.
				''' </summary>
				Public ReadOnly Property FldID() As WhereParameter
					Get
						' Parameters.FldID returns a new OleDbParameter each time. Two conditions
						' on the same column therefore never share one parameter object.
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldID, Parameters.FldID, WhereParameter.Operand.Equal)
						' Registration happens inside the getter itself. Any read of this
						' property, even one used only for inspection, adds a condition to the
						' query.
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FldTitle() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldTitle, Parameters.FldTitle, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FldDescription() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldDescription, Parameters.FldDescription, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FldYouTubeURL() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldYouTubeURL, Parameters.FldYouTubeURL, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FldLocation() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldLocation, Parameters.FldLocation, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FldLocationRequired() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldLocationRequired, Parameters.FldLocationRequired, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' Uncached price condition. Each read adds another Equal condition on the price
				''' column, which is how two comparisons on the same column can coexist in one
				''' query.
				''' </summary>
				Public ReadOnly Property FldPricePounds() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldPricePounds, Parameters.FldPricePounds, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FldFrequency() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldFrequency, Parameters.FldFrequency, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FldContractType() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldContractType, Parameters.FldContractType, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' Uncached start-date condition. Two reads here give two independent date
				''' conditions on the same column.
				''' </summary>
				Public ReadOnly Property FldStartDate() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldStartDate, Parameters.FldStartDate, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FldEndDate() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldEndDate, Parameters.FldEndDate, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FldHouseType() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldHouseType, Parameters.FldHouseType, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FldNumOfBedrooms() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldNumOfBedrooms, Parameters.FldNumOfBedrooms, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FldRoomType() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldRoomType, Parameters.FldRoomType, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				Public ReadOnly Property FldAge() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldAge, Parameters.FldAge, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property

				''' <summary>
				''' Uncached condition for the couples flag. It is built the same way as the other
				''' columns, with the Boolean-typed parameter from Parameters.
				''' </summary>
				Public ReadOnly Property FldCouples() As WhereParameter
					Get
						Dim where As WhereParameter = New WhereParameter(ColumnNames.FldCouples, Parameters.FldCouples, WhereParameter.Operand.Equal)
						Me._clause._entity.Query.AddWhereParemeter(where)
						Return where
					End Get
				End Property


				''' <summary>
				''' Back reference to the clause that created this factory. It is used only to reach
				''' the clause's entity and its Query.
				''' </summary>
				Private _clause as WhereClause
			End Class


		''' <summary>
		''' Entity whose Query receives every condition built by this clause and its TearOff.
		''' </summary>
		Private _entity As BusinessEntity
		Private _tearOff As TearOffWhereParameter
    End Class

    ''' <summary>
    ''' Lazily created and then reused, so all column conditions built through Where accumulate on
    ''' one clause. FlushData sets the backing field back to Nothing. Browsable(False) keeps the
    ''' property out of designer property grids.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property Where As WhereClause
		Get
			If _whereClause Is Nothing Then
				_whereClause = New WhereClause(Me)
			End If
	
			Return _whereClause
		End Get
	End Property
	
	''' <summary>
	''' Nothing until Where is first read, and again after FlushData.
	''' </summary>
	Private _whereClause As WhereClause = Nothing	
#End Region	

#Region "Aggregate Clause"
	''' <summary>
	''' Counterpart of WhereClause for aggregate columns. Each column property hands out one cached
	''' AggregateParameter registered with the entity's query. TearOff registers a fresh one on
	''' every read.
	''' </summary>
	Public Class AggregateClause

		Public Sub New (ByVal entity As BusinessEntity)
			Me._entity = entity
		End Sub
	
		''' <summary>
		''' Created once per clause and reused. It holds this clause so it can reach the entity's
		''' query.
		''' </summary>
		Public ReadOnly Property TearOff As TearOffAggregateParameter
			Get
				If _tearOff Is Nothing Then
					_tearOff = new TearOffAggregateParameter(Me)
				End If

				Return _tearOff
			End Get
		End Property

		''' <summary>
		''' The first read creates and registers an aggregate on the key column through TearOff.
		''' Later reads return the same object, so one aggregate per column exists until
		''' AggregateClauseReset.
		''' </summary>
		Public ReadOnly Property FldID() As AggregateParameter 
			Get
				If _FldID_W Is Nothing Then
					_FldID_W = TearOff.FldID
				End If
				Return _FldID_W
			End Get
		End Property

		Public ReadOnly Property FldTitle() As AggregateParameter 
			Get
				If _FldTitle_W Is Nothing Then
					_FldTitle_W = TearOff.FldTitle
				End If
				Return _FldTitle_W
			End Get
		End Property

		Public ReadOnly Property FldDescription() As AggregateParameter 
			Get
				If _FldDescription_W Is Nothing Then
					_FldDescription_W = TearOff.FldDescription
				End If
				Return _FldDescription_W
			End Get
		End Property

		Public ReadOnly Property FldYouTubeURL() As AggregateParameter 
			Get
				If _FldYouTubeURL_W Is Nothing Then
					_FldYouTubeURL_W = TearOff.FldYouTubeURL
				End If
				Return _FldYouTubeURL_W
			End Get
		End Property

		Public ReadOnly Property FldLocation() As AggregateParameter 
			Get
				If _FldLocation_W Is Nothing Then
					_FldLocation_W = TearOff.FldLocation
				End If
				Return _FldLocation_W
			End Get
		End Property

		Public ReadOnly Property FldLocationRequired() As AggregateParameter 
			Get
				If _FldLocationRequired_W Is Nothing Then
					_FldLocationRequired_W = TearOff.FldLocationRequired
				End If
				Return _FldLocationRequired_W
			End Get
		End Property

		''' <summary>
		''' Cached aggregate on the price column. Repeated reads of Aggregate.FldPricePounds refer
		''' to one registered aggregate. A second aggregate on price needs TearOff.
		''' </summary>
		Public ReadOnly Property FldPricePounds() As AggregateParameter 
			Get
				If _FldPricePounds_W Is Nothing Then
					_FldPricePounds_W = TearOff.FldPricePounds
				End If
				Return _FldPricePounds_W
			End Get
		End Property

		Public ReadOnly Property FldFrequency() As AggregateParameter 
			Get
				If _FldFrequency_W Is Nothing Then
					_FldFrequency_W = TearOff.FldFrequency
				End If
				Return _FldFrequency_W
			End Get
		End Property

		Public ReadOnly Property FldContractType() As AggregateParameter 
			Get
				If _FldContractType_W Is Nothing Then
					_FldContractType_W = TearOff.FldContractType
				End If
				Return _FldContractType_W
			End Get
		End Property

		Public ReadOnly Property FldStartDate() As AggregateParameter 
			Get
				If _FldStartDate_W Is Nothing Then
					_FldStartDate_W = TearOff.FldStartDate
				End If
				Return _FldStartDate_W
			End Get
		End Property

		Public ReadOnly Property FldEndDate() As AggregateParameter 
			Get
				If _FldEndDate_W Is Nothing Then
					_FldEndDate_W = TearOff.FldEndDate
				End If
				Return _FldEndDate_W
			End Get
		End Property

		Public ReadOnly Property FldHouseType() As AggregateParameter 
			Get
				If _FldHouseType_W Is Nothing Then
					_FldHouseType_W = TearOff.FldHouseType
				End If
				Return _FldHouseType_W
			End Get
		End Property

		''' <summary>
		''' Cached aggregate on the bedrooms column, which is stored as short text according to the
		''' parameter definitions below.
		''' </summary>
		Public ReadOnly Property FldNumOfBedrooms() As AggregateParameter 
			Get
				If _FldNumOfBedrooms_W Is Nothing Then
					_FldNumOfBedrooms_W = TearOff.FldNumOfBedrooms
				End If
				Return _FldNumOfBedrooms_W
			End Get
		End Property

		Public ReadOnly Property FldRoomType() As AggregateParameter 
			Get
				If _FldRoomType_W Is Nothing Then
					_FldRoomType_W = TearOff.FldRoomType
				End If
				Return _FldRoomType_W
			End Get
		End Property

		Public ReadOnly Property FldAge() As AggregateParameter 
			Get
				If _FldAge_W Is Nothing Then
					_FldAge_W = TearOff.FldAge
				End If
				Return _FldAge_W
			End Get
		End Property

		''' <summary>
		''' Last cached aggregate property. Each has a backing field that AggregateClauseReset
		''' clears.
		''' </summary>
		Public ReadOnly Property FldCouples() As AggregateParameter 
			Get
				If _FldCouples_W Is Nothing Then
					_FldCouples_W = TearOff.FldCouples
				End If
				Return _FldCouples_W
			End Get
		End Property


		''' <summary>
		''' Backing caches for the aggregate properties. Nothing means the column has no aggregate
		''' registered through this clause.
		''' </summary>
		Private _FldID_W As AggregateParameter = Nothing
		Private _FldTitle_W As AggregateParameter = Nothing
		Private _FldDescription_W As AggregateParameter = Nothing
		Private _FldYouTubeURL_W As AggregateParameter = Nothing
		Private _FldLocation_W As AggregateParameter = Nothing
		Private _FldLocationRequired_W As AggregateParameter = Nothing
		Private _FldPricePounds_W As AggregateParameter = Nothing
		Private _FldFrequency_W As AggregateParameter = Nothing
		Private _FldContractType_W As AggregateParameter = Nothing
		Private _FldStartDate_W As AggregateParameter = Nothing
		Private _FldEndDate_W As AggregateParameter = Nothing
		Private _FldHouseType_W As AggregateParameter = Nothing
		Private _FldNumOfBedrooms_W As AggregateParameter = Nothing
		Private _FldRoomType_W As AggregateParameter = Nothing
		Private _FldAge_W As AggregateParameter = Nothing
		Private _FldCouples_W As AggregateParameter = Nothing

		''' <summary>
		''' Clears every cached aggregate and then flushes the query's aggregate parameters. This
		''' mirrors WhereClauseReset: without clearing the caches, a later read would return an
		''' object no longer registered with the query.
		''' </summary>
		Public Sub AggregateClauseReset()

		_FldID_W = Nothing
		_FldTitle_W = Nothing
		_FldDescription_W = Nothing
		_FldYouTubeURL_W = Nothing
		_FldLocation_W = Nothing
		_FldLocationRequired_W = Nothing
		_FldPricePounds_W = Nothing
		_FldFrequency_W = Nothing
		_FldContractType_W = Nothing
		_FldStartDate_W = Nothing
		_FldEndDate_W = Nothing
		_FldHouseType_W = Nothing
		_FldNumOfBedrooms_W = Nothing
		_FldRoomType_W = Nothing
		_FldAge_W = Nothing
		_FldCouples_W = Nothing
			' The flush follows the cache clearing, so the next read of any aggregate property
			' creates and registers a new parameter.
			Me._entity.Query.FlushAggregateParameters()

		End Sub
	
		''' <summary>
		''' Entity whose Query collects the aggregates, reached through this field by
		''' TearOffAggregateParameter.
		''' </summary>
		Private _entity As BusinessEntity
		Private _tearOff As TearOffAggregateParameter
	
			''' <summary>
			''' Uncached aggregate factory. Every read constructs a new AggregateParameter from the
			''' column name and a new OleDbParameter, registers it with the query and returns it.
			''' </summary>
			Public Class TearOffAggregateParameter

				Public Sub New(ByVal clause As AggregateClause)
					Me._clause = clause
				End Sub
		
			
				''' <summary>
				''' Unlike the where factory, no operand is passed here. The aggregate is built from
				''' the column name and the parameter alone.
				''' </summary>
				Public ReadOnly Property FldID() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldID, Parameters.FldID)
						' Registered before it is returned, so the caller only configures the
						' returned object. A second read adds a second aggregate on the same
						' column.
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				Public ReadOnly Property FldTitle() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldTitle, Parameters.FldTitle)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				Public ReadOnly Property FldDescription() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldDescription, Parameters.FldDescription)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				Public ReadOnly Property FldYouTubeURL() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldYouTubeURL, Parameters.FldYouTubeURL)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				Public ReadOnly Property FldLocation() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldLocation, Parameters.FldLocation)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				Public ReadOnly Property FldLocationRequired() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldLocationRequired, Parameters.FldLocationRequired)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				''' <summary>
				''' Uncached aggregate on price. Reading it twice registers two aggregates on that
				''' column.
				''' </summary>
				Public ReadOnly Property FldPricePounds() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldPricePounds, Parameters.FldPricePounds)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				Public ReadOnly Property FldFrequency() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldFrequency, Parameters.FldFrequency)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				Public ReadOnly Property FldContractType() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldContractType, Parameters.FldContractType)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				Public ReadOnly Property FldStartDate() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldStartDate, Parameters.FldStartDate)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				Public ReadOnly Property FldEndDate() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldEndDate, Parameters.FldEndDate)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				Public ReadOnly Property FldHouseType() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldHouseType, Parameters.FldHouseType)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				Public ReadOnly Property FldNumOfBedrooms() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldNumOfBedrooms, Parameters.FldNumOfBedrooms)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				Public ReadOnly Property FldRoomType() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldRoomType, Parameters.FldRoomType)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				Public ReadOnly Property FldAge() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldAge, Parameters.FldAge)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property

				''' <summary>
				''' Uncached aggregate on the couples flag, built the same way as the others.
				''' </summary>
				Public ReadOnly Property FldCouples() As AggregateParameter
					Get
						Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldCouples, Parameters.FldCouples)
						Me._clause._entity.Query.AddAggregateParameter(aggregate)
						Return aggregate			
					End Get
				End Property


			''' <summary>
			''' Link back to the owning AggregateClause, used to reach _entity.
			''' </summary>
			Private _clause as AggregateClause
		End Class

	End Class

	''' <summary>
	''' Lazily created and reused, so aggregates from several reads collect on one clause. It is
	''' hidden from designers like Where, and FlushData discards it.
	''' </summary>
	<Browsable(False)>
	Public ReadOnly Property Aggregate As AggregateClause
		Get
			If _aggregateClause Is Nothing Then
				_aggregateClause = New AggregateClause(Me)
			End If
			Return _aggregateClause
		End Get
	End Property
	
	''' <summary>
	''' Nothing until Aggregate is first read, and again after FlushData.
	''' </summary>
	Private _aggregateClause As AggregateClause = Nothing	
#End Region	
		
	''' <summary>
	''' Only forwards to the base implementation. Subclasses that override it should call it so the
	''' base still adds the new row.
	''' </summary>
	Public Overrides Sub AddNew()
		MyBase.AddNew()
		
	End Sub
	
	''' <summary>
	''' Discards both clause objects before the base flush. Any cached conditions they held
	''' therefore cannot be returned after the data is reset, and the next Where or Aggregate read
	''' starts with empty caches.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = Nothing
		Me._aggregateClause = Nothing		
		MyBase.FlushData()
	End Sub

	''' <summary>
	''' Returns the same literal as ColumnNames.FldID. This is the column the base class treats as
	''' the auto key, and it is the only parameter the delete command sends.
	''' </summary>
	Public Overrides Function GetAutoKeyColumn() As String
		Return "fldID"
	End Function
	

	''' <summary>
	''' Insert goes through a stored procedure whose name is built from SchemaStoredProcedure and a
	''' fixed suffix, both inside one pair of square brackets. Its parameters come from
	''' CreateParameters, shared with update.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand
	
		Dim cmd As OleDbCommand = New OleDbCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblAdsInsert]" 
	
		' Because insert and update share CreateParameters, the insert procedure receives FldID
		' too. Both procedures must accept the same sixteen parameters in the same order.
		CreateParameters(cmd)
	
		Return cmd
	   
	End Function
	
	''' <summary>
	''' Update uses the same parameter set and order as insert. Each value is taken from the row's
	''' current version through SourceColumn.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
	
		Dim cmd As OleDbCommand = New OleDbCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblAdsUpdate]" 
	
		CreateParameters(cmd) 
	
		Return cmd

	End Function	
	
	''' <summary>
	''' Delete sends only the key. Its single parameter is bound to the fldID column of each row
	''' being removed.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
	
		Dim cmd As OleDbCommand = New OleDbCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblAdsDelete]" 
	
		Dim p As OleDbParameter
		p = cmd.Parameters.Add(Parameters.FldID)
		p.SourceColumn = ColumnNames.FldID
		' Current version is used here as well, so the key value passed comes from the row's
		' current data.
		p.SourceVersion = DataRowVersion.Current

	
		Return cmd
	
	End Function
	
	''' <summary>
	''' Adds one parameter per column, each bound to its column through SourceColumn so the adapter
	''' fills values row by row. The OLE DB provider binds stored-procedure parameters by position,
	''' not by name. This order must therefore match the procedures' parameter lists exactly;
	''' swapping two lines would write values into the wrong columns.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As OleDbCommand)
	
		' FldID
		Dim p As OleDbParameter
		' cmd.Parameters.Add returns the parameter it was given. The freshly built OleDbParameter
		' from Parameters is configured through p after being added.
		p = cmd.Parameters.Add(Parameters.FldID)
		p.SourceColumn = ColumnNames.FldID
		' Current version means the value sent is the row's present value, including edits made
		' since loading.
		p.SourceVersion = DataRowVersion.Current
		
		' FldTitle
		p = cmd.Parameters.Add(Parameters.FldTitle)
		p.SourceColumn = ColumnNames.FldTitle
		p.SourceVersion = DataRowVersion.Current
		
		' FldDescription
		p = cmd.Parameters.Add(Parameters.FldDescription)
		p.SourceColumn = ColumnNames.FldDescription
		p.SourceVersion = DataRowVersion.Current
		
		' FldYouTubeURL
		p = cmd.Parameters.Add(Parameters.FldYouTubeURL)
		p.SourceColumn = ColumnNames.FldYouTubeURL
		p.SourceVersion = DataRowVersion.Current
		
		' FldLocation
		p = cmd.Parameters.Add(Parameters.FldLocation)
		p.SourceColumn = ColumnNames.FldLocation
		p.SourceVersion = DataRowVersion.Current
		
		' FldLocationRequired
		p = cmd.Parameters.Add(Parameters.FldLocationRequired)
		p.SourceColumn = ColumnNames.FldLocationRequired
		p.SourceVersion = DataRowVersion.Current
		
		' FldPricePounds
		p = cmd.Parameters.Add(Parameters.FldPricePounds)
		p.SourceColumn = ColumnNames.FldPricePounds
		p.SourceVersion = DataRowVersion.Current
		
		' FldFrequency
		p = cmd.Parameters.Add(Parameters.FldFrequency)
		p.SourceColumn = ColumnNames.FldFrequency
		p.SourceVersion = DataRowVersion.Current
		
		' FldContractType
		p = cmd.Parameters.Add(Parameters.FldContractType)
		p.SourceColumn = ColumnNames.FldContractType
		p.SourceVersion = DataRowVersion.Current
		
		' FldStartDate
		p = cmd.Parameters.Add(Parameters.FldStartDate)
		p.SourceColumn = ColumnNames.FldStartDate
		p.SourceVersion = DataRowVersion.Current
		
		' FldEndDate
		p = cmd.Parameters.Add(Parameters.FldEndDate)
		p.SourceColumn = ColumnNames.FldEndDate
		p.SourceVersion = DataRowVersion.Current
		
		' FldHouseType
		p = cmd.Parameters.Add(Parameters.FldHouseType)
		p.SourceColumn = ColumnNames.FldHouseType
		p.SourceVersion = DataRowVersion.Current
		
		' FldNumOfBedrooms
		p = cmd.Parameters.Add(Parameters.FldNumOfBedrooms)
		p.SourceColumn = ColumnNames.FldNumOfBedrooms
		p.SourceVersion = DataRowVersion.Current
		
		' FldRoomType
		p = cmd.Parameters.Add(Parameters.FldRoomType)
		p.SourceColumn = ColumnNames.FldRoomType
		p.SourceVersion = DataRowVersion.Current
		
		' FldAge
		p = cmd.Parameters.Add(Parameters.FldAge)
		p.SourceColumn = ColumnNames.FldAge
		p.SourceVersion = DataRowVersion.Current
		
		' FldCouples
		p = cmd.Parameters.Add(Parameters.FldCouples)
		p.SourceColumn = ColumnNames.FldCouples
		p.SourceVersion = DataRowVersion.Current
		
	End Sub	

	''' <summary>
	''' Loads every row through the load-all procedure. Nothing is passed as the parameter list
	''' because the procedure takes no arguments. The Boolean result is whatever LoadFromSql
	''' returns.
	''' </summary>
	Public Function LoadAll() As Boolean
	
	    Dim parameters As ListDictionary = Nothing
	    
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblAdsLoadAll]" , parameters, CommandType.StoredProcedure)

	End Function

	''' <summary>
	''' Loads one row by key. The ListDictionary pairs a new FldID OleDbParameter with the key
	''' value, and that pair is the only argument sent to the procedure.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal FldID As Integer) As Boolean

		Dim parameters As ListDictionary = New ListDictionary()
		' The key is the parameter object itself. Since Parameters.FldID builds a new one on each
		' read, no parameter is shared with any other command.
		parameters.Add(_tblAds.Parameters.FldID, FldID)

		
		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblAdsLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Factory of OleDbParameter definitions. Each property constructs a new parameter on every
	''' read because an ADO.NET parameter can belong to only one parameter collection at a time.
	''' Reusing one instance across commands would throw on the second Add.
	''' </summary>
	Protected class Parameters 
		
		Public Shared ReadOnly Property FldID As OleDbParameter
			Get
				' The key is declared as Numeric with size 0, while the FldID property reads and
				' writes it as Integer.
				Return New OleDbParameter("@FldID", OleDbType.Numeric, 0)
			End Get
		End Property

		Public Shared ReadOnly Property FldTitle As OleDbParameter
			Get
				Return New OleDbParameter("@FldTitle", OleDbType.VarWChar, 255)
			End Get
		End Property

		Public Shared ReadOnly Property FldDescription As OleDbParameter
			Get
				' LongVarWChar with size 0 is used for the long description text, unlike the sized
				' VarWChar columns around it.
				Return New OleDbParameter("@FldDescription", OleDbType.LongVarWChar, 0)
			End Get
		End Property

		Public Shared ReadOnly Property FldYouTubeURL As OleDbParameter
			Get
				Return New OleDbParameter("@FldYouTubeURL", OleDbType.VarWChar, 255)
			End Get
		End Property

		Public Shared ReadOnly Property FldLocation As OleDbParameter
			Get
				' The sizes given to VarWChar parameters set how many characters the parameter
				' carries, for example 100 for location and 255 for title.
				Return New OleDbParameter("@FldLocation", OleDbType.VarWChar, 100)
			End Get
		End Property

		Public Shared ReadOnly Property FldLocationRequired As OleDbParameter
			Get
				Return New OleDbParameter("@FldLocationRequired", OleDbType.VarWChar, 20)
			End Get
		End Property

		Public Shared ReadOnly Property FldPricePounds As OleDbParameter
			Get
				Return New OleDbParameter("@FldPricePounds", OleDbType.Numeric, 0)
			End Get
		End Property

		Public Shared ReadOnly Property FldFrequency As OleDbParameter
			Get
				Return New OleDbParameter("@FldFrequency", OleDbType.VarWChar, 5)
			End Get
		End Property

		Public Shared ReadOnly Property FldContractType As OleDbParameter
			Get
				Return New OleDbParameter("@FldContractType", OleDbType.VarWChar, 15)
			End Get
		End Property

		Public Shared ReadOnly Property FldStartDate As OleDbParameter
			Get
				' Date type with size 0. Both start and end dates use this same definition.
				Return New OleDbParameter("@FldStartDate", OleDbType.Date, 0)
			End Get
		End Property

		Public Shared ReadOnly Property FldEndDate As OleDbParameter
			Get
				Return New OleDbParameter("@FldEndDate", OleDbType.Date, 0)
			End Get
		End Property

		Public Shared ReadOnly Property FldHouseType As OleDbParameter
			Get
				Return New OleDbParameter("@FldHouseType", OleDbType.VarWChar, 10)
			End Get
		End Property

		Public Shared ReadOnly Property FldNumOfBedrooms As OleDbParameter
			Get
				' The bedrooms count is passed as text of up to three characters, matching the
				' String type of the FldNumOfBedrooms property.
				Return New OleDbParameter("@FldNumOfBedrooms", OleDbType.VarWChar, 3)
			End Get
		End Property

		Public Shared ReadOnly Property FldRoomType As OleDbParameter
			Get
				Return New OleDbParameter("@FldRoomType", OleDbType.VarWChar, 15)
			End Get
		End Property

		Public Shared ReadOnly Property FldAge As OleDbParameter
			Get
				' SmallInt matches the Short type used by FldAge and its string wrapper.
				Return New OleDbParameter("@FldAge", OleDbType.SmallInt, 0)
			End Get
		End Property

		Public Shared ReadOnly Property FldCouples As OleDbParameter
			Get
				' Boolean parameter for the couples flag, declared with size 2.
				Return New OleDbParameter("@FldCouples", OleDbType.Boolean, 2)
			End Get
		End Property

	End Class
	#End Region	
	
	#Region "ColumnNames"
	''' <summary>
	''' Database column names as constants, plus a lookup that turns a column name into the matching
	''' property name.
	''' </summary>
	Public class ColumnNames
		
		Public Const FldID As String = "fldID"
		Public Const FldTitle As String = "fldTitle"
		Public Const FldDescription As String = "fldDescription"
		Public Const FldYouTubeURL As String = "fldYouTubeURL"
		Public Const FldLocation As String = "fldLocation"
		Public Const FldLocationRequired As String = "fldLocationRequired"
		Public Const FldPricePounds As String = "fldPricePounds"
		Public Const FldFrequency As String = "fldFrequency"
		Public Const FldContractType As String = "fldContractType"
		Public Const FldStartDate As String = "fldStartDate"
		Public Const FldEndDate As String = "fldEndDate"
		Public Const FldHouseType As String = "fldHouseType"
		Public Const FldNumOfBedrooms As String = "fldNumOfBedrooms"
		Public Const FldRoomType As String = "fldRoomType"
		Public Const FldAge As String = "fldAge"
		Public Const FldCouples As String = "fldCouples"

		''' <summary>
		''' Maps a column name to its property name through a Hashtable built on the first call.
		''' Hashtable keys are case-sensitive by default. For example, "fldID" returns "FldID",
		''' while "FldID" or any unknown name finds no key and returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The table is filled once and then reused by every later call, since ht is Shared.
			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(FldID) = _tblAds.PropertyNames.FldID
				ht(FldTitle) = _tblAds.PropertyNames.FldTitle
				ht(FldDescription) = _tblAds.PropertyNames.FldDescription
				ht(FldYouTubeURL) = _tblAds.PropertyNames.FldYouTubeURL
				ht(FldLocation) = _tblAds.PropertyNames.FldLocation
				ht(FldLocationRequired) = _tblAds.PropertyNames.FldLocationRequired
				ht(FldPricePounds) = _tblAds.PropertyNames.FldPricePounds
				ht(FldFrequency) = _tblAds.PropertyNames.FldFrequency
				ht(FldContractType) = _tblAds.PropertyNames.FldContractType
				ht(FldStartDate) = _tblAds.PropertyNames.FldStartDate
				ht(FldEndDate) = _tblAds.PropertyNames.FldEndDate
				ht(FldHouseType) = _tblAds.PropertyNames.FldHouseType
				ht(FldNumOfBedrooms) = _tblAds.PropertyNames.FldNumOfBedrooms
				ht(FldRoomType) = _tblAds.PropertyNames.FldRoomType
				ht(FldAge) = _tblAds.PropertyNames.FldAge
				ht(FldCouples) = _tblAds.PropertyNames.FldCouples

			End If
			
			' A missing key gives Nothing from the Hashtable, and CType of Nothing to String stays
			' Nothing. Callers get Nothing rather than an exception for an unknown column.
			Return CType(ht(columnName), String)

		End Function
		
		''' <summary>
		''' Shared lazily built lookup. It stays Nothing until the first ToPropertyName call.
		''' </summary>
		Shared ht As Hashtable = Nothing		

	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Property names as constants, plus the reverse lookup to column names.
	''' </summary>
	Public class PropertyNames
		
		Public Const FldID As String = "FldID"
		Public Const FldTitle As String = "FldTitle"
		Public Const FldDescription As String = "FldDescription"
		Public Const FldYouTubeURL As String = "FldYouTubeURL"
		Public Const FldLocation As String = "FldLocation"
		Public Const FldLocationRequired As String = "FldLocationRequired"
		Public Const FldPricePounds As String = "FldPricePounds"
		Public Const FldFrequency As String = "FldFrequency"
		Public Const FldContractType As String = "FldContractType"
		Public Const FldStartDate As String = "FldStartDate"
		Public Const FldEndDate As String = "FldEndDate"
		Public Const FldHouseType As String = "FldHouseType"
		Public Const FldNumOfBedrooms As String = "FldNumOfBedrooms"
		Public Const FldRoomType As String = "FldRoomType"
		Public Const FldAge As String = "FldAge"
		Public Const FldCouples As String = "FldCouples"

		''' <summary>
		''' Reverse of ColumnNames.ToPropertyName. For example, "FldPricePounds" maps to
		''' "fldPricePounds". Any other casing or an unknown name returns Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			If ht Is Nothing Then
				
				ht = new Hashtable
				
				ht(FldID) = _tblAds.ColumnNames.FldID
				ht(FldTitle) = _tblAds.ColumnNames.FldTitle
				ht(FldDescription) = _tblAds.ColumnNames.FldDescription
				ht(FldYouTubeURL) = _tblAds.ColumnNames.FldYouTubeURL
				ht(FldLocation) = _tblAds.ColumnNames.FldLocation
				ht(FldLocationRequired) = _tblAds.ColumnNames.FldLocationRequired
				ht(FldPricePounds) = _tblAds.ColumnNames.FldPricePounds
				ht(FldFrequency) = _tblAds.ColumnNames.FldFrequency
				ht(FldContractType) = _tblAds.ColumnNames.FldContractType
				ht(FldStartDate) = _tblAds.ColumnNames.FldStartDate
				ht(FldEndDate) = _tblAds.ColumnNames.FldEndDate
				ht(FldHouseType) = _tblAds.ColumnNames.FldHouseType
				ht(FldNumOfBedrooms) = _tblAds.ColumnNames.FldNumOfBedrooms
				ht(FldRoomType) = _tblAds.ColumnNames.FldRoomType
				ht(FldAge) = _tblAds.ColumnNames.FldAge
				ht(FldCouples) = _tblAds.ColumnNames.FldCouples

			End If
			
			Return CType(ht(propertyName), String)

		End Function
		
		''' <summary>
		''' Separate Shared table from the one in ColumnNames. Each direction is built on its own
		''' first use.
		''' </summary>
		Shared ht As Hashtable = Nothing		

	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string-wrapper properties. Each is the typed property name prefixed with
	''' "s_".
	''' </summary>
	Public class StringPropertyNames
		
		Public Const FldID As String = "s_FldID"
		Public Const FldTitle As String = "s_FldTitle"
		Public Const FldDescription As String = "s_FldDescription"
		Public Const FldYouTubeURL As String = "s_FldYouTubeURL"
		Public Const FldLocation As String = "s_FldLocation"
		Public Const FldLocationRequired As String = "s_FldLocationRequired"
		Public Const FldPricePounds As String = "s_FldPricePounds"
		Public Const FldFrequency As String = "s_FldFrequency"
		Public Const FldContractType As String = "s_FldContractType"
		Public Const FldStartDate As String = "s_FldStartDate"
		Public Const FldEndDate As String = "s_FldEndDate"
		Public Const FldHouseType As String = "s_FldHouseType"
		Public Const FldNumOfBedrooms As String = "s_FldNumOfBedrooms"
		Public Const FldRoomType As String = "s_FldRoomType"
		Public Const FldAge As String = "s_FldAge"
		Public Const FldCouples As String = "s_FldCouples"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' Typed key accessor. The get and set both go through the base's integer helpers on the
		''' fldID column.
		''' </summary>
		<Browsable(False)>
		Public Overridable Property FldID As Integer
			Get
				Return MyBase.GetInteger(ColumnNames.FldID)
			End Get
			Set(ByVal Value As Integer)
				MyBase.SetInteger(ColumnNames.FldID, Value)
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property FldTitle As String
			Get
				Return MyBase.GetString(ColumnNames.FldTitle)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FldTitle, Value)
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property FldDescription As String
			Get
				Return MyBase.GetString(ColumnNames.FldDescription)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FldDescription, Value)
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property FldYouTubeURL As String
			Get
				Return MyBase.GetString(ColumnNames.FldYouTubeURL)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FldYouTubeURL, Value)
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property FldLocation As String
			Get
				Return MyBase.GetString(ColumnNames.FldLocation)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FldLocation, Value)
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property FldLocationRequired As String
			Get
				Return MyBase.GetString(ColumnNames.FldLocationRequired)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FldLocationRequired, Value)
			End Set
		End Property

		''' <summary>
		''' The price is read and written as Decimal, matching the Numeric parameter used by the
		''' stored procedures.
		''' </summary>
		<Browsable(False)>
		Public Overridable Property FldPricePounds As Decimal
			Get
				Return MyBase.GetDecimal(ColumnNames.FldPricePounds)
			End Get
			Set(ByVal Value As Decimal)
				MyBase.SetDecimal(ColumnNames.FldPricePounds, Value)
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property FldFrequency As String
			Get
				Return MyBase.GetString(ColumnNames.FldFrequency)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FldFrequency, Value)
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property FldContractType As String
			Get
				Return MyBase.GetString(ColumnNames.FldContractType)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FldContractType, Value)
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property FldStartDate As DateTime
			Get
				Return MyBase.GetDateTime(ColumnNames.FldStartDate)
			End Get
			Set(ByVal Value As DateTime)
				MyBase.SetDateTime(ColumnNames.FldStartDate, Value)
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property FldEndDate As DateTime
			Get
				Return MyBase.GetDateTime(ColumnNames.FldEndDate)
			End Get
			Set(ByVal Value As DateTime)
				MyBase.SetDateTime(ColumnNames.FldEndDate, Value)
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property FldHouseType As String
			Get
				Return MyBase.GetString(ColumnNames.FldHouseType)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FldHouseType, Value)
			End Set
		End Property

		''' <summary>
		''' Kept as String rather than a number, in line with the three-character text parameter for
		''' this column.
		''' </summary>
		<Browsable(False)>
		Public Overridable Property FldNumOfBedrooms As String
			Get
				Return MyBase.GetString(ColumnNames.FldNumOfBedrooms)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FldNumOfBedrooms, Value)
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property FldRoomType As String
			Get
				Return MyBase.GetString(ColumnNames.FldRoomType)
			End Get
			Set(ByVal Value As String)
				MyBase.SetString(ColumnNames.FldRoomType, Value)
			End Set
		End Property

		''' <summary>
		''' Age is a Short, matching the SmallInt parameter.
		''' </summary>
		<Browsable(False)>
		Public Overridable Property FldAge As Short
			Get
				Return MyBase.GetShort(ColumnNames.FldAge)
			End Get
			Set(ByVal Value As Short)
				MyBase.SetShort(ColumnNames.FldAge, Value)
			End Set
		End Property

		''' <summary>
		''' Boolean flag read and written through the base's Boolean helpers.
		''' </summary>
		<Browsable(False)>
		Public Overridable Property FldCouples As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.FldCouples)
			End Get
			Set(ByVal Value As Boolean)
				MyBase.SetBoolean(ColumnNames.FldCouples, Value)
			End Set
		End Property


	#End Region  
	
	#Region "String Properties" 

		''' <summary>
		''' String view of the key. A null column reads as String.Empty. Assigning String.Empty, or
		''' Nothing, which VB's = treats as equal to String.Empty, sets the column to null. Any
		''' other text goes through SetIntegerAsString, and the result is assigned through the typed
		''' FldID property.
		''' </summary>
		<Browsable(False)>
		Public Overridable Property s_FldID As String
			Get
				If Me.IsColumnNull(ColumnNames.FldID) Then
					Return String.Empty
				Else
					Return MyBase.GetIntegerAsString(ColumnNames.FldID)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldID)
				Else
					' The converted value is written through Me.FldID rather than directly. An
					' override of the typed property in a subclass therefore still runs for string
					' assignments.
					Me.FldID = MyBase.SetIntegerAsString(ColumnNames.FldID, value)
				End If
			End Set
		End Property

		''' <summary>
		''' String view of the title. Null reads as String.Empty, and an empty or Nothing assignment
		''' stores null rather than an empty string.
		''' </summary>
		<Browsable(False)>
		Public Overridable Property s_FldTitle As String
			Get
				If Me.IsColumnNull(ColumnNames.FldTitle) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldTitle)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldTitle)
				Else
					Me.FldTitle = MyBase.SetStringAsString(ColumnNames.FldTitle, value)
				End If
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property s_FldDescription As String
			Get
				If Me.IsColumnNull(ColumnNames.FldDescription) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldDescription)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldDescription)
				Else
					Me.FldDescription = MyBase.SetStringAsString(ColumnNames.FldDescription, value)
				End If
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property s_FldYouTubeURL As String
			Get
				If Me.IsColumnNull(ColumnNames.FldYouTubeURL) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldYouTubeURL)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldYouTubeURL)
				Else
					Me.FldYouTubeURL = MyBase.SetStringAsString(ColumnNames.FldYouTubeURL, value)
				End If
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property s_FldLocation As String
			Get
				If Me.IsColumnNull(ColumnNames.FldLocation) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldLocation)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldLocation)
				Else
					Me.FldLocation = MyBase.SetStringAsString(ColumnNames.FldLocation, value)
				End If
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property s_FldLocationRequired As String
			Get
				If Me.IsColumnNull(ColumnNames.FldLocationRequired) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldLocationRequired)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldLocationRequired)
				Else
					Me.FldLocationRequired = MyBase.SetStringAsString(ColumnNames.FldLocationRequired, value)
				End If
			End Set
		End Property

		''' <summary>
		''' String view of the price. Null reads as String.Empty. Other text is converted by
		''' SetDecimalAsString before being written through the typed FldPricePounds property.
		''' </summary>
		<Browsable(False)>
		Public Overridable Property s_FldPricePounds As String
			Get
				If Me.IsColumnNull(ColumnNames.FldPricePounds) Then
					Return String.Empty
				Else
					Return MyBase.GetDecimalAsString(ColumnNames.FldPricePounds)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldPricePounds)
				Else
					Me.FldPricePounds = MyBase.SetDecimalAsString(ColumnNames.FldPricePounds, value)
				End If
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property s_FldFrequency As String
			Get
				If Me.IsColumnNull(ColumnNames.FldFrequency) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldFrequency)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldFrequency)
				Else
					Me.FldFrequency = MyBase.SetStringAsString(ColumnNames.FldFrequency, value)
				End If
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property s_FldContractType As String
			Get
				If Me.IsColumnNull(ColumnNames.FldContractType) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldContractType)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldContractType)
				Else
					Me.FldContractType = MyBase.SetStringAsString(ColumnNames.FldContractType, value)
				End If
			End Set
		End Property

		''' <summary>
		''' String view of the start date. An empty or Nothing value nulls the column. Otherwise the
		''' text is converted by SetDateTimeAsString and stored through FldStartDate.
		''' </summary>
		<Browsable(False)>
		Public Overridable Property s_FldStartDate As String
			Get
				If Me.IsColumnNull(ColumnNames.FldStartDate) Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.FldStartDate)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldStartDate)
				Else
					Me.FldStartDate = MyBase.SetDateTimeAsString(ColumnNames.FldStartDate, value)
				End If
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property s_FldEndDate As String
			Get
				If Me.IsColumnNull(ColumnNames.FldEndDate) Then
					Return String.Empty
				Else
					Return MyBase.GetDateTimeAsString(ColumnNames.FldEndDate)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldEndDate)
				Else
					Me.FldEndDate = MyBase.SetDateTimeAsString(ColumnNames.FldEndDate, value)
				End If
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property s_FldHouseType As String
			Get
				If Me.IsColumnNull(ColumnNames.FldHouseType) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldHouseType)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldHouseType)
				Else
					Me.FldHouseType = MyBase.SetStringAsString(ColumnNames.FldHouseType, value)
				End If
			End Set
		End Property

		''' <summary>
		''' String view of the bedrooms text. Assigning String.Empty stores null, so an empty
		''' bedrooms value can never be saved as an empty string through this property.
		''' </summary>
		<Browsable(False)>
		Public Overridable Property s_FldNumOfBedrooms As String
			Get
				If Me.IsColumnNull(ColumnNames.FldNumOfBedrooms) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldNumOfBedrooms)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldNumOfBedrooms)
				Else
					Me.FldNumOfBedrooms = MyBase.SetStringAsString(ColumnNames.FldNumOfBedrooms, value)
				End If
			End Set
		End Property

		<Browsable(False)>
		Public Overridable Property s_FldRoomType As String
			Get
				If Me.IsColumnNull(ColumnNames.FldRoomType) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldRoomType)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldRoomType)
				Else
					Me.FldRoomType = MyBase.SetStringAsString(ColumnNames.FldRoomType, value)
				End If
			End Set
		End Property

		''' <summary>
		''' String view of age. Null reads as String.Empty, and non-empty text is converted by
		''' SetShortAsString before being written through FldAge.
		''' </summary>
		<Browsable(False)>
		Public Overridable Property s_FldAge As String
			Get
				If Me.IsColumnNull(ColumnNames.FldAge) Then
					Return String.Empty
				Else
					Return MyBase.GetShortAsString(ColumnNames.FldAge)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldAge)
				Else
					Me.FldAge = MyBase.SetShortAsString(ColumnNames.FldAge, value)
				End If
			End Set
		End Property

		''' <summary>
		''' String view of the couples flag. Null reads as String.Empty. Non-empty text is converted
		''' by SetBooleanAsString and stored through the typed FldCouples property.
		''' </summary>
		<Browsable(False)>
		Public Overridable Property s_FldCouples As String
			Get
				If Me.IsColumnNull(ColumnNames.FldCouples) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.FldCouples)
				End If
			End Get
			Set(value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldCouples)
				Else
					Me.FldCouples = MyBase.SetBooleanAsString(ColumnNames.FldCouples, value)
				End If
			End Set
		End Property


	#End Region  	


End Class
