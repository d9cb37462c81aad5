Option Strict On
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

''' <summary>
''' Abstract base for the tbPostHistory entity, so a derived class must be created to use it. Every
''' column is read and written through the inherited getters and setters, keyed by the ColumnNames
''' constants.
''' </summary>
Public MustInherit Class _tbPostHistory
    Inherits OleDbEntity

    ''' <summary>
    ''' Runs before any load, so queries and row mapping already point at the table when the first
    ''' method is called.
    ''' </summary>
    Public Sub New()
        Me.QuerySource = "tbPostHistory"
        Me.MappingName = "tbPostHistory"
    End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Builds filters for the entity's Query, one column per property. Each property is created
    ''' once and cached. Creating a parameter registers it on the query, so merely reading a
    ''' property adds an equality condition, even before a value is assigned.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
        ''' <summary>
        ''' Unlike the cached properties of WhereClause, every read here builds a new WhereParameter
        ''' and registers it. Reading FldDate twice therefore adds two separate conditions on
        ''' fldDate, which is how one column gets more than one filter.
        ''' </summary>
        Public class TearOffWhereParameter

            ''' <summary>
            ''' Keeps the owning clause so that the properties can reach its private _entity. A
            ''' nested class may access private members of the class that contains it.
            ''' </summary>
            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
        
	
            Public ReadOnly Property FldRefNumber() As WhereParameter
                Get
                    ' Pairs the database column name with a freshly built OleDbParameter. The
                    ' operand defaults to Equal.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldRefNumber, Parameters.FldRefNumber, WhereParameter.Operand.Equal)
                    ' Registers the parameter on the owning entity's query at once. Returning it
                    ' lets the caller set a value or change the operand on the object the query
                    ' already holds.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldDate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldDate, Parameters.FldDate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldAdTitle() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldAdTitle, Parameters.FldAdTitle, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldAccountName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldAccountName, Parameters.FldAccountName, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldCamaignTitle() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldCamaignTitle, Parameters.FldCamaignTitle, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            Private _clause as WhereClause
        End Class
		
        ''' <summary>
        ''' Reads after the first return the same cached parameter and add nothing. Reading
        ''' Where.FldRefNumber twice still gives one condition, not two.
        ''' </summary>
        Public ReadOnly Property FldRefNumber() As WhereParameter 
            Get
                If _FldRefNumber_W Is Nothing Then
                    _FldRefNumber_W = TearOff.FldRefNumber
                End If
                Return _FldRefNumber_W
            End Get
        End Property

        Public ReadOnly Property FldDate() As WhereParameter 
            Get
                If _FldDate_W Is Nothing Then
                    _FldDate_W = TearOff.FldDate
                End If
                Return _FldDate_W
            End Get
        End Property

        Public ReadOnly Property FldAdTitle() As WhereParameter 
            Get
                If _FldAdTitle_W Is Nothing Then
                    _FldAdTitle_W = TearOff.FldAdTitle
                End If
                Return _FldAdTitle_W
            End Get
        End Property

        Public ReadOnly Property FldAccountName() As WhereParameter 
            Get
                If _FldAccountName_W Is Nothing Then
                    _FldAccountName_W = TearOff.FldAccountName
                End If
                Return _FldAccountName_W
            End Get
        End Property

        Public ReadOnly Property FldCamaignTitle() As WhereParameter 
            Get
                If _FldCamaignTitle_W Is Nothing Then
                    _FldCamaignTitle_W = TearOff.FldCamaignTitle
                End If
                Return _FldCamaignTitle_W
            End Get
        End Property

        ''' <summary>
        ''' One cache slot per column. Nothing means that no filter for that column has been created
        ''' since the last reset.
        ''' </summary>
        Private _FldRefNumber_W As WhereParameter = Nothing
        Private _FldDate_W As WhereParameter = Nothing
        Private _FldAdTitle_W As WhereParameter = Nothing
        Private _FldAccountName_W As WhereParameter = Nothing
        Private _FldCamaignTitle_W As WhereParameter = Nothing

        ''' <summary>
        ''' Both steps are needed. Clearing only the caches would leave the old conditions in the
        ''' query. Flushing only the query would leave the cached properties returning parameters
        ''' the query no longer holds, so later values set on them would be ignored.
        ''' </summary>
        Public Sub WhereClauseReset()

            _FldRefNumber_W = Nothing
            _FldDate_W = Nothing
            _FldAdTitle_W = Nothing
            _FldAccountName_W = Nothing
            _FldCamaignTitle_W = Nothing
                Me._entity.Query.FlushWhereParameters()

        End Sub
	
        ''' <summary>
        ''' The entity whose Query receives every parameter. It is set once in the constructor and
        ''' shared with the tear-off.
        ''' </summary>
        Private _entity As BusinessEntity
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
        
		
        ''' <summary>
        ''' The tear-off is created on first use and kept for the life of the clause, so the cached
        ''' properties and direct tear-off reads go through the same object.
        ''' </summary>
        Private _tearOff As TearOffWhereParameter = Nothing
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

#End Region	

    End Class

#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirrors WhereClause for aggregate parameters. The cached properties add one parameter per
    ''' column on first read, and TearOff adds a new one on every read. All of them go to the same
    ''' entity's query.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
		
        ''' <summary>
        ''' The first read creates and registers the parameter through TearOff. Later reads return
        ''' that instance without registering it again.
        ''' </summary>
        Public ReadOnly Property FldRefNumber() As AggregateParameter
            Get
                If _FldRefNumber_W Is Nothing Then
                    _FldRefNumber_W = TearOff.FldRefNumber
                End If
                Return _FldRefNumber_W
            End Get
        End Property

        Public ReadOnly Property FldDate() As AggregateParameter
            Get
                If _FldDate_W Is Nothing Then
                    _FldDate_W = TearOff.FldDate
                End If
                Return _FldDate_W
            End Get
        End Property

        Public ReadOnly Property FldAdTitle() As AggregateParameter
            Get
                If _FldAdTitle_W Is Nothing Then
                    _FldAdTitle_W = TearOff.FldAdTitle
                End If
                Return _FldAdTitle_W
            End Get
        End Property

        Public ReadOnly Property FldAccountName() As AggregateParameter
            Get
                If _FldAccountName_W Is Nothing Then
                    _FldAccountName_W = TearOff.FldAccountName
                End If
                Return _FldAccountName_W
            End Get
        End Property

        Public ReadOnly Property FldCamaignTitle() As AggregateParameter
            Get
                If _FldCamaignTitle_W Is Nothing Then
                    _FldCamaignTitle_W = TearOff.FldCamaignTitle
                End If
                Return _FldCamaignTitle_W
            End Get
        End Property

        ''' <summary>
        ''' Nothing in a slot means no aggregate parameter has been created for that column since
        ''' the last reset.
        ''' </summary>
        Private _FldRefNumber_W As AggregateParameter = Nothing
        Private _FldDate_W As AggregateParameter = Nothing
        Private _FldAdTitle_W As AggregateParameter = Nothing
        Private _FldAccountName_W As AggregateParameter = Nothing
        Private _FldCamaignTitle_W As AggregateParameter = Nothing

        ''' <summary>
        ''' Clears the cached parameters and flushes them from the query together, for the same
        ''' reason as WhereClauseReset: cache and query must stay in step.
        ''' </summary>
        Public Sub AggregateClauseReset()

        _FldRefNumber_W = Nothing
        _FldDate_W = Nothing
        _FldAdTitle_W = Nothing
        _FldAccountName_W = Nothing
        _FldCamaignTitle_W = Nothing
            Me._entity.Query.FlushAggregateParameters()

        End Sub
	
        ''' <summary>
        ''' Set only by the constructor. TearOffAggregateParameter reaches it through _clause to
        ''' register new parameters.
        ''' </summary>
        Private _entity As BusinessEntity

		
		
        Private _tearOff As TearOffAggregateParameter = Nothing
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
        ''' Each property read constructs and registers a new AggregateParameter. Use this class to
        ''' apply more than one aggregate to the same column.
        ''' </summary>
        Public class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
		
            Public ReadOnly Property FldRefNumber() As AggregateParameter
                Get
                    ' Unlike the where tear-off, no operand is passed here. Only the column name
                    ' and a parameter template are given.
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldRefNumber, Parameters.FldRefNumber)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldDate() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldDate, Parameters.FldDate)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldAdTitle() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldAdTitle, Parameters.FldAdTitle)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldAccountName() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldAccountName, Parameters.FldAccountName)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldCamaignTitle() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldCamaignTitle, Parameters.FldCamaignTitle)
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
        ''' Only forwards to the base class. Being Overrides, it is the place where a subclass can
        ''' add defaults for a new row.
        ''' </summary>
        Public Overrides Sub AddNew()
          MyBase.AddNew()
        End Sub
		
		''' <summary>
		''' Dropping both clause objects means the next read of Where or Aggregate builds a new
		''' clause with empty caches. Parameters cached before the flush are therefore never handed
		''' out again.
		''' </summary>
		Public Overrides Sub FlushData()
	        Me._whereClause = nothing
	        Me._aggregateClause = nothing		
			MyBase.FlushData()
		End Sub
		
		Public Overrides Function GetAutoKeyColumn() As String
		  Return ""
		End Function
		
		#Region "Where Clause"
		''' <summary>
		''' Created on first read of Where and kept until FlushData clears it.
		''' </summary>
		Private _whereClause As WhereClause = Nothing
		''' <summary>
		''' Browsable(False) keeps this property out of designer property grids and bound-control
		''' column lists.
		''' </summary>
		<ComponentModel.Browsable(False)> _
		Public ReadOnly Property Where() As WhereClause
			Get
				If _whereClause Is Nothing Then
					_whereClause = New WhereClause(Me)
				End If
		
				Return _whereClause
			End Get
		End Property
		#End Region	
		
		#Region "Aggregate Clause"
		Private _aggregateClause As AggregateClause = Nothing
		<ComponentModel.Browsable(False)> _
		Public ReadOnly Property Aggregate() As AggregateClause
			Get
				If _aggregateClause Is Nothing Then
					_aggregateClause = New AggregateClause(Me)
				End If
		
				Return _aggregateClause
			End Get
		End Property
		#End Region	
				
		''' <summary>
		''' The procedure name is the SchemaStoredProcedure prefix followed by the procedure name,
		''' all in brackets. With a prefix of "dbo." the name becomes
		''' [dbo.proc_tbPostHistoryLoadAll]. No parameters are passed, and the Boolean from
		''' LoadFromSql is returned as is.
		''' </summary>
		Public Function LoadAll() As Boolean
			
			Dim parameters As ListDictionary = Nothing
			
			
    		Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tbPostHistoryLoadAll]", parameters, CommandType.StoredProcedure)
        	
		End Function

		''' <summary>
		''' The primary key is fldRefNumber alone. The method is Overridable, so a subclass can
		''' change how a single record is loaded.
		''' </summary>
		Public Overridable Function LoadByPrimaryKey(ByVal FldRefNumber As Int32) As Boolean
			Dim parameters As ListDictionary = New ListDictionary()
			
			' The dictionary key is a new OleDbParameter template, and the value is the Int32 that
			' is bound to it.
			parameters.Add(_tbPostHistory.Parameters.FldRefNumber, FldRefNumber)
					    
		    ' Call the Stored Procedure with the Parameter Context
			Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tbPostHistoryLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)
			
		End Function

		#Region "Parameters"
		''' <summary>
		''' Every property returns a new OleDbParameter on each read. This matters because an
		''' OleDbParameter can belong to only one parameter collection at a time, so commands and
		''' filters never share an instance. The string columns have a size of 50, and the numeric
		''' and date columns have a size of 0.
		''' </summary>
		Protected class Parameters 
		
			Public Shared ReadOnly Property FldRefNumber() As OleDbParameter
				Get
					Return New OleDbParameter("@FldRefNumber", OleDbType.Numeric, 0)
				End Get
			End Property
	
			Public Shared ReadOnly Property FldDate() As OleDbParameter
				Get
					Return New OleDbParameter("@FldDate", OleDbType.Date, 0)
				End Get
			End Property
	
			Public Shared ReadOnly Property FldAdTitle() As OleDbParameter
				Get
					Return New OleDbParameter("@FldAdTitle", OleDbType.VarWChar, 50)
				End Get
			End Property
	
			Public Shared ReadOnly Property FldAccountName() As OleDbParameter
				Get
					Return New OleDbParameter("@FldAccountName", OleDbType.VarWChar, 50)
				End Get
			End Property
	
			Public Shared ReadOnly Property FldCamaignTitle() As OleDbParameter
				Get
					Return New OleDbParameter("@FldCamaignTitle", OleDbType.VarWChar, 50)
				End Get
			End Property
	
		End Class
		#End Region	

		#Region "ColumnNames"
		''' <summary>
		''' Database column names all start with a lower-case "fld". PropertyNames holds the
		''' matching property names with an upper-case "Fld", so the two sets differ only in their
		''' first letter.
		''' </summary>
		Public class ColumnNames
		
		    Public Const FldRefNumber As String = "fldRefNumber"
		    Public Const FldDate As String = "fldDate"
		    Public Const FldAdTitle As String = "fldAdTitle"
		    Public Const FldAccountName As String = "fldAccountName"
		    Public Const FldCamaignTitle As String = "fldCamaignTitle"

			''' <summary>
			''' Builds the lookup table on the first call and reuses it afterwards. The Hashtable
			''' compares keys case-sensitively, so "fldDate" maps to "FldDate" while "FldDate" is
			''' not found. An unknown name returns Nothing, because the indexer yields Nothing and
			''' CType turns it into a Nothing String.
			''' </summary>
			Shared Public Function ToPropertyName(ByVal columnName As String) As String

				If(ht Is Nothing) Then

					ht = new Hashtable
					
					ht(FldRefNumber) = PropertyNames.FldRefNumber
					ht(FldDate) = PropertyNames.FldDate
					ht(FldAdTitle) = PropertyNames.FldAdTitle
					ht(FldAccountName) = PropertyNames.FldAccountName
					ht(FldCamaignTitle) = PropertyNames.FldCamaignTitle

				End If
				
				Return CType(ht(columnName),String)
				
			End Function
			
			''' <summary>
			''' Shared by all instances and all calls, so the table is built only once per
			''' application domain.
			''' </summary>
			Shared Private ht As Hashtable = nothing			
		End Class		
		#End Region	
		
		#Region "PropertyNames"
		Public class PropertyNames
		
		    Public Const FldRefNumber As String = "FldRefNumber"
		    Public Const FldDate As String = "FldDate"
		    Public Const FldAdTitle As String = "FldAdTitle"
		    Public Const FldAccountName As String = "FldAccountName"
		    Public Const FldCamaignTitle As String = "FldCamaignTitle"

			''' <summary>
			''' The inverse of ColumnNames.ToPropertyName. For example, "FldAdTitle" returns
			''' "fldAdTitle". Any name not in the table, including one that differs only in case,
			''' returns Nothing.
			''' </summary>
			Shared Public Function ToColumnName(ByVal propertyName As String) As String

				If(ht Is Nothing) Then

					ht = new Hashtable
					
					ht(FldRefNumber) = ColumnNames.FldRefNumber
					ht(FldDate) = ColumnNames.FldDate
					ht(FldAdTitle) = ColumnNames.FldAdTitle
					ht(FldAccountName) = ColumnNames.FldAccountName
					ht(FldCamaignTitle) = ColumnNames.FldCamaignTitle

				End If
				
				Return CType(ht(propertyName),String)
				
			End Function
			
			Shared Private ht As Hashtable = nothing			
		End Class		
		#End Region	
		
		#Region "StringPropertyNames"
		''' <summary>
		''' Names of the s_ string properties below, for code that binds to those properties by
		''' name.
		''' </summary>
		Public class StringPropertyNames
		
		    Public Const FldRefNumber As String = "s_FldRefNumber"
		    Public Const FldDate As String = "s_FldDate"
		    Public Const FldAdTitle As String = "s_FldAdTitle"
		    Public Const FldAccountName As String = "s_FldAccountName"
		    Public Const FldCamaignTitle As String = "s_FldCamaignTitle"

		End Class		
		#End Region	

		#Region "Properties" 
			''' <summary>
			''' The typed properties read and write the row column named by ColumnNames, through the
			''' base class accessors for each type.
			''' </summary>
			<ComponentModel.Browsable(False)> _
			Public Overridable Property FldRefNumber As Int32
				Get
					Return MyBase.GetInteger(ColumnNames.FldRefNumber)
				End Get
				Set(ByVal Value As Int32)
					MyBase.SetInteger(ColumnNames.FldRefNumber, Value)
				End Set
			End Property

			<ComponentModel.Browsable(False)> _
			Public Overridable Property FldDate As DateTime
				Get
					Return MyBase.GetDateTime(ColumnNames.FldDate)
				End Get
				Set(ByVal Value As DateTime)
					MyBase.SetDateTime(ColumnNames.FldDate, Value)
				End Set
			End Property

			<ComponentModel.Browsable(False)> _
			Public Overridable Property FldAdTitle As String
				Get
					Return MyBase.GetString(ColumnNames.FldAdTitle)
				End Get
				Set(ByVal Value As String)
					MyBase.SetString(ColumnNames.FldAdTitle, Value)
				End Set
			End Property

			<ComponentModel.Browsable(False)> _
			Public Overridable Property FldAccountName As String
				Get
					Return MyBase.GetString(ColumnNames.FldAccountName)
				End Get
				Set(ByVal Value As String)
					MyBase.SetString(ColumnNames.FldAccountName, Value)
				End Set
			End Property

			<ComponentModel.Browsable(False)> _
			Public Overridable Property FldCamaignTitle As String
				Get
					Return MyBase.GetString(ColumnNames.FldCamaignTitle)
				End Get
				Set(ByVal Value As String)
					MyBase.SetString(ColumnNames.FldCamaignTitle, Value)
				End Set
			End Property


		#End Region  
		
		#Region "String Properties" 

			''' <summary>
			''' A null column reads as an empty string. On write, an empty string sets the column to
			''' null. In Visual Basic, String.Empty = Nothing is True, so assigning Nothing also
			''' nulls the column.
			''' </summary>
			<ComponentModel.Browsable(False)> _
			Public Overridable Property s_FldRefNumber As String
				Get
					If Me.IsColumnNull(ColumnNames.FldRefNumber) Then
						Return String.Empty
					Else
						Return MyBase.GetIntegerAsString(ColumnNames.FldRefNumber)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value then
						Me.SetColumnNull(ColumnNames.FldRefNumber)
					Else
						' The text is converted by SetIntegerAsString, and the result is stored
						' through the Overridable FldRefNumber property, so an override in a
						' subclass also runs. For example, assigning "42" stores 42.
						Me.FldRefNumber = MyBase.SetIntegerAsString(ColumnNames.FldRefNumber, Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Follows the same null and empty-string rules as s_FldRefNumber. Non-empty text is
			''' converted to a DateTime by SetDateTimeAsString and stored through the FldDate
			''' property.
			''' </summary>
			<ComponentModel.Browsable(False)> _
			Public Overridable Property s_FldDate As String
				Get
					If Me.IsColumnNull(ColumnNames.FldDate) Then
						Return String.Empty
					Else
						Return MyBase.GetDateTimeAsString(ColumnNames.FldDate)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value then
						Me.SetColumnNull(ColumnNames.FldDate)
					Else
						Me.FldDate = MyBase.SetDateTimeAsString(ColumnNames.FldDate, Value)
					End If
				End Set
			End Property

			''' <summary>
			''' A null column reads as an empty string, so an empty title and a null title look the
			''' same through this property. Writing an empty string always stores null, never an
			''' empty title.
			''' </summary>
			<ComponentModel.Browsable(False)> _
			Public Overridable Property s_FldAdTitle As String
				Get
					If Me.IsColumnNull(ColumnNames.FldAdTitle) Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString(ColumnNames.FldAdTitle)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value then
						Me.SetColumnNull(ColumnNames.FldAdTitle)
					Else
						Me.FldAdTitle = MyBase.SetStringAsString(ColumnNames.FldAdTitle, Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Same rules as s_FldAdTitle. Empty or Nothing input nulls fldAccountName, and any
			''' other text is stored through the FldAccountName property.
			''' </summary>
			<ComponentModel.Browsable(False)> _
			Public Overridable Property s_FldAccountName As String
				Get
					If Me.IsColumnNull(ColumnNames.FldAccountName) Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString(ColumnNames.FldAccountName)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value then
						Me.SetColumnNull(ColumnNames.FldAccountName)
					Else
						Me.FldAccountName = MyBase.SetStringAsString(ColumnNames.FldAccountName, Value)
					End If
				End Set
			End Property

			''' <summary>
			''' Same rules as s_FldAdTitle. Empty or Nothing input nulls fldCamaignTitle, and any
			''' other text is stored through the FldCamaignTitle property.
			''' </summary>
			<ComponentModel.Browsable(False)> _
			Public Overridable Property s_FldCamaignTitle As String
				Get
					If Me.IsColumnNull(ColumnNames.FldCamaignTitle) Then
						Return String.Empty
					Else
						Return MyBase.GetStringAsString(ColumnNames.FldCamaignTitle)
					End If
				End Get
				Set(ByVal Value As String)
					If String.Empty = value then
						Me.SetColumnNull(ColumnNames.FldCamaignTitle)
					Else
						Me.FldCamaignTitle = MyBase.SetStringAsString(ColumnNames.FldCamaignTitle, Value)
					End If
				End Set
			End Property


		#End Region  	
		
		''' <summary>
		''' The insert sends all five columns, including fldRefNumber. The reference number must
		''' therefore be set on the row before saving, because this command does not produce it.
		''' </summary>
		Protected Overrides Function GetInsertCommand() As IDbCommand
		
			Dim cmd As OleDbCommand = New OleDbCommand
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tbPostHistoryInsert]"
		
			CreateParameters(cmd)
		    
			Return cmd
		
		End Function
	
		''' <summary>
		''' Uses the same five parameters as the insert. Every column's current value is sent on
		''' each update, whether or not it changed.
		''' </summary>
		Protected Overrides Function GetUpdateCommand() As IDbCommand
		
			Dim cmd As OleDbCommand = New OleDbCommand
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tbPostHistoryUpdate]"
		
			CreateParameters(cmd) 
		    
			Return cmd
		
		End Function	
	
		''' <summary>
		''' Only the key is sent, so the delete procedure can identify the record by fldRefNumber
		''' alone.
		''' </summary>
		Protected Overrides Function GetDeleteCommand() As IDbCommand
		
			Dim cmd As OleDbCommand = New OleDbCommand
			cmd.CommandType = CommandType.StoredProcedure
			cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tbPostHistoryDelete]"
		
			Dim p As OleDbParameter 
			p = cmd.Parameters.Add(Parameters.FldRefNumber)
			p.SourceColumn = ColumnNames.FldRefNumber
			' The key is read from the row's Current version.
			p.SourceVersion = DataRowVersion.Current

		    
			Return cmd
		
		End Function	
	
		''' <summary>
		''' The OLE DB provider binds parameters by position, not by name. The order here (reference
		''' number, date, ad title, account name, campaign title) must therefore match the parameter
		''' order of both the insert and update procedures.
		''' </summary>
		Private Sub CreateParameters(ByVal cmd As OleDbCommand)
		
			Dim p As OleDbParameter
			' SourceColumn ties each parameter to a row column, so the value is taken from the
			' row's Current version when the command runs.
			p = cmd.Parameters.Add(Parameters.FldRefNumber)
			p.SourceColumn = ColumnNames.FldRefNumber
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.FldDate)
			p.SourceColumn = ColumnNames.FldDate
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.FldAdTitle)
			p.SourceColumn = ColumnNames.FldAdTitle
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.FldAccountName)
			p.SourceColumn = ColumnNames.FldAccountName
			p.SourceVersion = DataRowVersion.Current

			p = cmd.Parameters.Add(Parameters.FldCamaignTitle)
			p.SourceColumn = ColumnNames.FldCamaignTitle
			p.SourceVersion = DataRowVersion.Current

		
		End Sub	
	
End Class
