Imports System.Data.OleDb
Imports System.Collections.Specialized
Imports System.ComponentModel

Imports MyGeneration.dOOdads

''' <summary>
''' MustInherit, so the class is only used through a derived class, which inherits the loads, typed
''' properties, clauses and commands below and can override the Overridable members. Each column is
''' spelled out in six places: ColumnNames, PropertyNames, StringPropertyNames, Parameters, the
''' where and aggregate tear-offs, and CreateParameters. Adding or renaming a column means editing
''' all of them together, or one path will read or send the wrong cell.
''' </summary>
Public MustInherit Class _tblAccounts
    Inherits OleDbEntity

    ''' <summary>
    ''' QuerySource and MappingName both get the table name. The stored procedure names further down
    ''' embed the same "tblAccounts" text, so renaming the table means editing these literals and
    ''' every procedure string.
    ''' </summary>
    Public Sub New()
        Me.QuerySource = "tblAccounts"
        Me.MappingName = "tblAccounts"
    End Sub

    ''' <summary>
    ''' Only forwards to the base AddNew. Because it is an override, a derived class can override it
    ''' again and run its own steps after MyBase.AddNew has added the row.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()
    End Sub

    ''' <summary>
    ''' Setting both clause fields to Nothing means the next read of Where or Aggregate builds a new
    ''' clause object whose cached parameter fields all start at Nothing. Conditions cached on the
    ''' old object therefore cannot be handed back for a later query. The local fields are cleared
    ''' first, then the base flush runs.
    ''' </summary>
    Public Overrides Sub FlushData()
        Me._whereClause = Nothing
        Me._aggregateClause = Nothing
        MyBase.FlushData()
    End Sub

    ''' <summary>
    ''' Returns the same literal as ColumnNames.FldID. The typed FldID property, the delete command
    ''' and this override all address the key column by that text, so the values must stay
    ''' identical.
    ''' </summary>
    Public Overrides Function GetAutoKeyColumn() As String
        Return "fldID"
    End Function

#Region "Where Clause Implementation"
    ''' <summary>
    ''' Browsable(False) hides the property from property grids and from the columns Windows Forms
    ''' data binding discovers on this entity. Every public property in the class carries the same
    ''' attribute.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property Where As WhereClause
        Get
            ' Created on first read and then reused, so every caller adds conditions to one
            ' WhereClause until FlushData drops it.
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me) 
            End If
            Return _whereClause
        End Get
    End Property
		
    ''' <summary>
    ''' Backing field for Where. FlushData is the only code here that resets it to Nothing.
    ''' </summary>
    Private _whereClause As WhereClause = Nothing
#End Region	

#Region "Aggregate Clause Implementation"
    ''' <summary>
    ''' Hidden from designers and bound grids for the same reason as Where.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property Aggregate As AggregateClause
        Get
            ' Built lazily like the where clause, so all aggregate requests before the next
            ' FlushData share one AggregateClause and its cached parameters.
            If _aggregateClause Is Nothing Then
                _aggregateClause = New AggregateClause(Me)
            End If
            Return _aggregateClause
        End Get
    End Property
		
    ''' <summary>
    ''' Backing field for Aggregate. It is reset only by FlushData.
    ''' </summary>
    Private _aggregateClause As AggregateClause = Nothing
#End Region	

	''' <summary>
	''' Loads every account row through the LoadAll stored procedure and returns whatever
	''' LoadFromSql reports. No filter comes from Where; the procedure alone decides which rows come
	''' back.
	''' </summary>
	Public Function LoadAll() As Boolean
	
		' Left as Nothing because the LoadAll procedure takes no arguments. No parameter
		' dictionary is built.
		Dim parms As ListDictionary = Nothing
		
	
    	' The schema prefix and the procedure name go inside one pair of brackets. For example, a
    	' prefix of "s." gives "[s.proc_tblAccountsLoadAll]". The insert, update and delete
    	' commands build their text the same way.
    	Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblAccountsLoadAll]", parms, CommandType.StoredProcedure)

	End Function

	''' <summary>
	''' Overridable, so a derived class can change how a single account is fetched. The result is
	''' the value LoadFromSql returns for the LoadByPrimaryKey procedure.
	''' </summary>
	Public Overridable Function LoadByPrimaryKey(ByVal FldID As Integer) As Boolean

		' The dictionary maps a parameter object to its value. The key is a fresh OleDbParameter
		' from Parameters.FldID, so nothing is shared with other commands.
		Dim parms As ListDictionary = New ListDictionary()
		' For example, LoadByPrimaryKey(7) adds one entry that sends @FldID with the value 7 to
		' the procedure.
		parms.Add(_tblAccounts.Parameters.FldID, FldID)

    	Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblAccountsLoadByPrimaryKey]", parms, CommandType.StoredProcedure)

	End Function

	#Region "Parameters"
	''' <summary>
	''' Every property builds a new OleDbParameter on each read rather than returning a stored one.
	''' An OleDbParameter can belong to only one parameter collection at a time, so fresh objects
	''' let the load, where, aggregate, insert, update and delete code each add their own without
	''' the second Add throwing.
	''' </summary>
	Protected class Parameters 
		
		''' <summary>
		''' The key parameter is declared as OleDbType.Numeric while the typed FldID property is an
		''' Integer. Both refer to the same fldID column.
		''' </summary>
		Public Shared ReadOnly Property FldID As OleDbParameter
			Get
				Return New OleDbParameter("@FldID", OleDbType.Numeric, 0)
			End Get
		End Property

		''' <summary>
		''' All seven text columns use VarWChar with size 50. If a column is widened in the
		''' database, the size here has to be raised with it, because the parameter is declared with
		''' this size.
		''' </summary>
		Public Shared ReadOnly Property FldFirstName As OleDbParameter
			Get
				Return New OleDbParameter("@FldFirstName", OleDbType.VarWChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property FldLastName As OleDbParameter
			Get
				Return New OleDbParameter("@FldLastName", OleDbType.VarWChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property FldPhoneNumber As OleDbParameter
			Get
				Return New OleDbParameter("@FldPhoneNumber", OleDbType.VarWChar, 50)
			End Get
		End Property

		''' <summary>
		''' The four flag columns (RecieveSms, HideMyInfo, Agent, AntiSpam) all use
		''' OleDbType.Boolean. The typed properties read and write them with GetBoolean and
		''' SetBoolean.
		''' </summary>
		Public Shared ReadOnly Property FldRecieveSms As OleDbParameter
			Get
				Return New OleDbParameter("@FldRecieveSms", OleDbType.[Boolean], 2)
			End Get
		End Property

		Public Shared ReadOnly Property FldEmail As OleDbParameter
			Get
				Return New OleDbParameter("@FldEmail", OleDbType.VarWChar, 50)
			End Get
		End Property

		''' <summary>
		''' Built the same way as the other text parameters. Password text travels as a VarWChar
		''' value of declared size 50, like any other text column.
		''' </summary>
		Public Shared ReadOnly Property FldPassword As OleDbParameter
			Get
				Return New OleDbParameter("@FldPassword", OleDbType.VarWChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property FldAdsEmail As OleDbParameter
			Get
				Return New OleDbParameter("@FldAdsEmail", OleDbType.VarWChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property FldAdsPhoneNumber As OleDbParameter
			Get
				Return New OleDbParameter("@FldAdsPhoneNumber", OleDbType.VarWChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property FldSkype As OleDbParameter
			Get
				Return New OleDbParameter("@FldSkype", OleDbType.VarWChar, 50)
			End Get
		End Property

		Public Shared ReadOnly Property FldHideMyInfo As OleDbParameter
			Get
				Return New OleDbParameter("@FldHideMyInfo", OleDbType.[Boolean], 2)
			End Get
		End Property

		Public Shared ReadOnly Property FldAgent As OleDbParameter
			Get
				Return New OleDbParameter("@FldAgent", OleDbType.[Boolean], 2)
			End Get
		End Property

		''' <summary>
		''' The last parameter defined. Its position among the Add calls in CreateParameters, not
		''' its place here, decides where it sits in the insert and update argument lists.
		''' </summary>
		Public Shared ReadOnly Property FldAntiSpam As OleDbParameter
			Get
				Return New OleDbParameter("@FldAntiSpam", OleDbType.[Boolean], 2)
			End Get
		End Property

	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' Holds the database column names, which start with a lower-case "fld". These are the keys the
	''' typed properties, the where and aggregate parameters and the command SourceColumn bindings
	''' use to find cells in the loaded rows.
	''' </summary>
	Public class ColumnNames
		
		''' <summary>
		''' ColumnNames.FldID and GetAutoKeyColumn return the same text. Changing one without the
		''' other splits the key column in two.
		''' </summary>
		Public Const FldID As String = "fldID"
		Public Const FldFirstName As String = "fldFirstName"
		Public Const FldLastName As String = "fldLastName"
		Public Const FldPhoneNumber As String = "fldPhoneNumber"
		Public Const FldRecieveSms As String = "fldRecieveSms"
		Public Const FldEmail As String = "fldEmail"
		Public Const FldPassword As String = "fldPassword"
		Public Const FldAdsEmail As String = "fldAdsEmail"
		Public Const FldAdsPhoneNumber As String = "fldAdsPhoneNumber"
		Public Const FldSkype As String = "fldSkype"
		Public Const FldHideMyInfo As String = "fldHideMyInfo"
		Public Const FldAgent As String = "fldAgent"
		Public Const FldAntiSpam As String = "fldAntiSpam"

		''' <summary>
		''' Maps a column name to the matching typed property name. For example,
		''' ToPropertyName("fldEmail") returns "FldEmail". Any name that is not one of the thirteen
		''' columns returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			' The lookup table is built on the first call only. Later calls skip straight to the
			' lookup.
			If ht Is Nothing Then
			
				' Each entry pairs a ColumnNames constant with the PropertyNames constant for the
				' same field. A column added to the class needs a line here, or its lookup returns
				' Nothing.
				ht = new Hashtable
				
				ht(FldID) = _tblAccounts.PropertyNames.FldID
				ht(FldFirstName) = _tblAccounts.PropertyNames.FldFirstName
				ht(FldLastName) = _tblAccounts.PropertyNames.FldLastName
				ht(FldPhoneNumber) = _tblAccounts.PropertyNames.FldPhoneNumber
				ht(FldRecieveSms) = _tblAccounts.PropertyNames.FldRecieveSms
				ht(FldEmail) = _tblAccounts.PropertyNames.FldEmail
				ht(FldPassword) = _tblAccounts.PropertyNames.FldPassword
				ht(FldAdsEmail) = _tblAccounts.PropertyNames.FldAdsEmail
				ht(FldAdsPhoneNumber) = _tblAccounts.PropertyNames.FldAdsPhoneNumber
				ht(FldSkype) = _tblAccounts.PropertyNames.FldSkype
				ht(FldHideMyInfo) = _tblAccounts.PropertyNames.FldHideMyInfo
				ht(FldAgent) = _tblAccounts.PropertyNames.FldAgent
				ht(FldAntiSpam) = _tblAccounts.PropertyNames.FldAntiSpam

			End If
			
			' A Hashtable read with a missing key yields Nothing, and CType of Nothing to String
			' stays Nothing, so unknown names do not throw. Keys compare case-sensitively, so
			' ToPropertyName("FldEmail") also returns Nothing.
			Return CType(ht(columnName), String)

		End Function

		''' <summary>
		''' Shared, so all instances of every derived class use one table. It is filled once by the
		''' first ToPropertyName call.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Names of the typed properties. They match ColumnNames except for the upper-case first
	''' letter.
	''' </summary>
	Public class PropertyNames
		
		Public Const FldID As String = "FldID"
		Public Const FldFirstName As String = "FldFirstName"
		Public Const FldLastName As String = "FldLastName"
		Public Const FldPhoneNumber As String = "FldPhoneNumber"
		Public Const FldRecieveSms As String = "FldRecieveSms"
		Public Const FldEmail As String = "FldEmail"
		Public Const FldPassword As String = "FldPassword"
		Public Const FldAdsEmail As String = "FldAdsEmail"
		Public Const FldAdsPhoneNumber As String = "FldAdsPhoneNumber"
		Public Const FldSkype As String = "FldSkype"
		Public Const FldHideMyInfo As String = "FldHideMyInfo"
		Public Const FldAgent As String = "FldAgent"
		Public Const FldAntiSpam As String = "FldAntiSpam"

		''' <summary>
		''' The reverse of ToPropertyName. For example, ToColumnName("FldAgent") returns "fldAgent",
		''' while ToColumnName("fldAgent") returns Nothing because the lookup is case-sensitive.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			' Built lazily on first use, like the ColumnNames table. The two tables are separate
			' objects, and each must list every field.
			If ht Is Nothing Then
			
				ht = new Hashtable
				
				ht(FldID) = _tblAccounts.ColumnNames.FldID
				ht(FldFirstName) = _tblAccounts.ColumnNames.FldFirstName
				ht(FldLastName) = _tblAccounts.ColumnNames.FldLastName
				ht(FldPhoneNumber) = _tblAccounts.ColumnNames.FldPhoneNumber
				ht(FldRecieveSms) = _tblAccounts.ColumnNames.FldRecieveSms
				ht(FldEmail) = _tblAccounts.ColumnNames.FldEmail
				ht(FldPassword) = _tblAccounts.ColumnNames.FldPassword
				ht(FldAdsEmail) = _tblAccounts.ColumnNames.FldAdsEmail
				ht(FldAdsPhoneNumber) = _tblAccounts.ColumnNames.FldAdsPhoneNumber
				ht(FldSkype) = _tblAccounts.ColumnNames.FldSkype
				ht(FldHideMyInfo) = _tblAccounts.ColumnNames.FldHideMyInfo
				ht(FldAgent) = _tblAccounts.ColumnNames.FldAgent
				ht(FldAntiSpam) = _tblAccounts.ColumnNames.FldAntiSpam

			End If
			
			' An unknown property name comes back as Nothing rather than an exception. Callers
			' must check the result before using it as a column name.
			Return CType(ht(propertyName), String)

		End Function

		''' <summary>
		''' A separate shared table from the one in ColumnNames, even though it has the same name.
		''' Each nested class owns its own ht.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties, formed as "s_" plus the property name. For example,
	''' StringPropertyNames.FldSkype is "s_FldSkype". A renamed s_ property needs its constant
	''' renamed too.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const FldID As String = "s_FldID"
		Public Const FldFirstName As String = "s_FldFirstName"
		Public Const FldLastName As String = "s_FldLastName"
		Public Const FldPhoneNumber As String = "s_FldPhoneNumber"
		Public Const FldRecieveSms As String = "s_FldRecieveSms"
		Public Const FldEmail As String = "s_FldEmail"
		Public Const FldPassword As String = "s_FldPassword"
		Public Const FldAdsEmail As String = "s_FldAdsEmail"
		Public Const FldAdsPhoneNumber As String = "s_FldAdsPhoneNumber"
		Public Const FldSkype As String = "s_FldSkype"
		Public Const FldHideMyInfo As String = "s_FldHideMyInfo"
		Public Const FldAgent As String = "s_FldAgent"
		Public Const FldAntiSpam As String = "s_FldAntiSpam"

	End Class
	#End Region		
	
	#Region "Properties" 
		''' <summary>
		''' The typed properties read and write the current row's cell named by ColumnNames, through
		''' the base Get and Set helpers. Null-aware text access lives in the s_ properties further
		''' down.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property FldID As Integer
			Get
				' GetInteger reads the fldID cell of the current row. How a null cell is treated
				' is left to the base class.
				Return MyBase.GetInteger(ColumnNames.FldID)
			End Get
			Set(Value As Integer)
				' Writing the key through this setter changes the cell that the delete, update and
				' insert commands bind through SourceColumn fldID.
				MyBase.SetInteger(ColumnNames.FldID, Value)
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property FldFirstName As String
			Get
				Return MyBase.GetString(ColumnNames.FldFirstName)
			End Get
			Set(Value As String)
				MyBase.SetString(ColumnNames.FldFirstName, Value)
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property FldLastName As String
			Get
				Return MyBase.GetString(ColumnNames.FldLastName)
			End Get
			Set(Value As String)
				MyBase.SetString(ColumnNames.FldLastName, Value)
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property FldPhoneNumber As String
			Get
				Return MyBase.GetString(ColumnNames.FldPhoneNumber)
			End Get
			Set(Value As String)
				MyBase.SetString(ColumnNames.FldPhoneNumber, Value)
			End Set
		End Property

		''' <summary>
		''' The flag columns map to Boolean properties. A null flag has no distinct Boolean value,
		''' so code that must tell null from False should use s_FldRecieveSms.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property FldRecieveSms As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.FldRecieveSms)
			End Get
			Set(Value As Boolean)
				MyBase.SetBoolean(ColumnNames.FldRecieveSms, Value)
			End Set
		End Property

		''' <summary>
		''' FldEmail and FldAdsEmail are separate columns with separate parameters, so changing one
		''' never touches the other.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property FldEmail As String
			Get
				Return MyBase.GetString(ColumnNames.FldEmail)
			End Get
			Set(Value As String)
				MyBase.SetString(ColumnNames.FldEmail, Value)
			End Set
		End Property

		''' <summary>
		''' Stored and read as plain text through GetString and SetString like every other string
		''' column. Nothing in this class transforms the value.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property FldPassword As String
			Get
				Return MyBase.GetString(ColumnNames.FldPassword)
			End Get
			Set(Value As String)
				MyBase.SetString(ColumnNames.FldPassword, Value)
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property FldAdsEmail As String
			Get
				Return MyBase.GetString(ColumnNames.FldAdsEmail)
			End Get
			Set(Value As String)
				MyBase.SetString(ColumnNames.FldAdsEmail, Value)
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property FldAdsPhoneNumber As String
			Get
				Return MyBase.GetString(ColumnNames.FldAdsPhoneNumber)
			End Get
			Set(Value As String)
				MyBase.SetString(ColumnNames.FldAdsPhoneNumber, Value)
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property FldSkype As String
			Get
				Return MyBase.GetString(ColumnNames.FldSkype)
			End Get
			Set(Value As String)
				MyBase.SetString(ColumnNames.FldSkype, Value)
			End Set
		End Property

		''' <summary>
		''' Read from the fldHideMyInfo cell. This class only stores and returns the flag.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property FldHideMyInfo As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.FldHideMyInfo)
			End Get
			Set(Value As Boolean)
				MyBase.SetBoolean(ColumnNames.FldHideMyInfo, Value)
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property FldAgent As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.FldAgent)
			End Get
			Set(Value As Boolean)
				MyBase.SetBoolean(ColumnNames.FldAgent, Value)
			End Set
		End Property

		''' <summary>
		''' The last typed property. Its setter is also what s_FldAntiSpam calls after parsing text.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property FldAntiSpam As Boolean
			Get
				Return MyBase.GetBoolean(ColumnNames.FldAntiSpam)
			End Get
			Set(Value As Boolean)
				MyBase.SetBoolean(ColumnNames.FldAntiSpam, Value)
			End Set
		End Property


	#End Region	

	#Region "String Properties"

		''' <summary>
		''' The s_ properties turn a null cell into String.Empty on read, and String.Empty into a
		''' null cell on write. A column therefore round-trips as null and "", and a string column
		''' can never be set to an empty, non-null value through them.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property s_FldID As String
			Get
				' The null check comes first so the typed conversion is never asked to format a
				' null cell.
				If Me.IsColumnNull(ColumnNames.FldID) Then
					Return String.Empty
				Else
					' Non-null values are formatted as text by the base GetIntegerAsString.
					Return MyBase.GetIntegerAsString(ColumnNames.FldID)
				End If
			End Get
			Set(Value As String)
				' Only the exact empty string counts as "clear". A string of spaces is passed on
				' to the conversion.
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldID)
				Else
					' The parsed value goes through the Overridable FldID property, not straight
					' to the cell, so a derived override of that setter also runs when the value
					' arrives as text.
					Me.FldID = MyBase.SetIntegerAsString(ColumnNames.FldID, Value)
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property s_FldFirstName As String
			Get
				If Me.IsColumnNull(ColumnNames.FldFirstName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldFirstName)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldFirstName)
				Else
					' For string columns SetStringAsString returns the text to store. Writing it
					' through FldFirstName keeps derived overrides of the typed setter in play.
					Me.FldFirstName = MyBase.SetStringAsString(ColumnNames.FldFirstName, Value)
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property s_FldLastName As String
			Get
				If Me.IsColumnNull(ColumnNames.FldLastName) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldLastName)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldLastName)
				Else
					Me.FldLastName = MyBase.SetStringAsString(ColumnNames.FldLastName, Value)
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property s_FldPhoneNumber As String
			Get
				If Me.IsColumnNull(ColumnNames.FldPhoneNumber) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldPhoneNumber)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldPhoneNumber)
				Else
					Me.FldPhoneNumber = MyBase.SetStringAsString(ColumnNames.FldPhoneNumber, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' The flag s_ properties use GetBooleanAsString and SetBooleanAsString, so the text
		''' produced and accepted for True and False is whatever those base helpers use. Only ""
		''' maps to null.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property s_FldRecieveSms As String
			Get
				If Me.IsColumnNull(ColumnNames.FldRecieveSms) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.FldRecieveSms)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldRecieveSms)
				Else
					' The parsed Boolean is assigned through the typed FldRecieveSms property, the
					' same path a direct Boolean assignment takes.
					Me.FldRecieveSms = MyBase.SetBooleanAsString(ColumnNames.FldRecieveSms, Value)
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property s_FldEmail As String
			Get
				If Me.IsColumnNull(ColumnNames.FldEmail) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldEmail)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldEmail)
				Else
					Me.FldEmail = MyBase.SetStringAsString(ColumnNames.FldEmail, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Same null and "" mapping as the other text columns. An empty password written here
		''' becomes a null cell, not an empty string.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property s_FldPassword As String
			Get
				If Me.IsColumnNull(ColumnNames.FldPassword) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldPassword)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldPassword)
				Else
					Me.FldPassword = MyBase.SetStringAsString(ColumnNames.FldPassword, Value)
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property s_FldAdsEmail As String
			Get
				If Me.IsColumnNull(ColumnNames.FldAdsEmail) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldAdsEmail)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldAdsEmail)
				Else
					Me.FldAdsEmail = MyBase.SetStringAsString(ColumnNames.FldAdsEmail, Value)
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property s_FldAdsPhoneNumber As String
			Get
				If Me.IsColumnNull(ColumnNames.FldAdsPhoneNumber) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldAdsPhoneNumber)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldAdsPhoneNumber)
				Else
					Me.FldAdsPhoneNumber = MyBase.SetStringAsString(ColumnNames.FldAdsPhoneNumber, Value)
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property s_FldSkype As String
			Get
				If Me.IsColumnNull(ColumnNames.FldSkype) Then
					Return String.Empty
				Else
					Return MyBase.GetStringAsString(ColumnNames.FldSkype)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldSkype)
				Else
					Me.FldSkype = MyBase.SetStringAsString(ColumnNames.FldSkype, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' Reading a null fldHideMyInfo gives "", which lets text-based callers tell an unset flag
		''' from False.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property s_FldHideMyInfo As String
			Get
				If Me.IsColumnNull(ColumnNames.FldHideMyInfo) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.FldHideMyInfo)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldHideMyInfo)
				Else
					Me.FldHideMyInfo = MyBase.SetBooleanAsString(ColumnNames.FldHideMyInfo, Value)
				End If
			End Set
		End Property

		<Browsable(False)> _
		Public Overridable Property s_FldAgent As String
			Get
				If Me.IsColumnNull(ColumnNames.FldAgent) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.FldAgent)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldAgent)
				Else
					Me.FldAgent = MyBase.SetBooleanAsString(ColumnNames.FldAgent, Value)
				End If
			End Set
		End Property

		''' <summary>
		''' The last string property. Its setter clears or parses exactly like the other three
		''' flags.
		''' </summary>
		<Browsable(False)> _
		Public Overridable Property s_FldAntiSpam As String
			Get
				If Me.IsColumnNull(ColumnNames.FldAntiSpam) Then
					Return String.Empty
				Else
					Return MyBase.GetBooleanAsString(ColumnNames.FldAntiSpam)
				End If
			End Get
			Set(Value As String)
				If String.Empty = value Then
					Me.SetColumnNull(ColumnNames.FldAntiSpam)
				Else
					Me.FldAntiSpam = MyBase.SetBooleanAsString(ColumnNames.FldAntiSpam, Value)
				End If
			End Set
		End Property


	#End Region  

#Region "Where Clause"
    ''' <summary>
    ''' Holds the per-column where conditions for one entity. Each column has a cached property that
    ''' reuses one WhereParameter, while TearOff returns a new, separately registered parameter on
    ''' every read. WhereClauseReset drops both the cached parameters and the query's registered
    ''' ones.
    ''' </summary>
    Public Class WhereClause

        ''' <summary>
        ''' The entity is kept so the tear-offs can reach entity.Query and register each condition
        ''' there as soon as it is created.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

#Region "TearOff's"
        ''' <summary>
        ''' A tear-off creates and registers a new condition on every property read. This is how one
        ''' column can carry two conditions at once, such as a lower and an upper bound.
        ''' </summary>
        Public class TearOffWhereParameter

            ''' <summary>
            ''' Holds the owning WhereClause. The nested class reaches its private _entity through
            ''' this reference.
            ''' </summary>
            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
	

            Public ReadOnly Property FldID() As WhereParameter
                Get
                    ' Every condition starts with the Equal operand and a fresh parameter from
                    ' Parameters. Reading TearOff.FldID twice registers two separate FldID
                    ' conditions on the query.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldID, Parameters.FldID, WhereParameter.Operand.Equal)
                    ' Registration happens inside the getter, so merely reading the property adds
                    ' a condition. A stray read in a watch or log line changes the query.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldFirstName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldFirstName, Parameters.FldFirstName, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldLastName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldLastName, Parameters.FldLastName, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldPhoneNumber() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldPhoneNumber, Parameters.FldPhoneNumber, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldRecieveSms() As WhereParameter
                Get
                    ' Flag conditions pair the column name with a Boolean parameter. The value and
                    ' operand are set on the returned WhereParameter by the caller.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldRecieveSms, Parameters.FldRecieveSms, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldEmail() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldEmail, Parameters.FldEmail, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldPassword() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldPassword, Parameters.FldPassword, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldAdsEmail() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldAdsEmail, Parameters.FldAdsEmail, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldAdsPhoneNumber() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldAdsPhoneNumber, Parameters.FldAdsPhoneNumber, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldSkype() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldSkype, Parameters.FldSkype, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldHideMyInfo() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldHideMyInfo, Parameters.FldHideMyInfo, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldAgent() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldAgent, Parameters.FldAgent, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FldAntiSpam() As WhereParameter
                Get
                    ' The last tear-off. Like the others, it adds to the query as a side effect of
                    ' being read.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FldAntiSpam, Parameters.FldAntiSpam, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            ''' <summary>
            ''' Back-reference to the clause. It is the only route from a tear-off to the entity's
            ''' Query.
            ''' </summary>
            Private _clause as WhereClause
        End Class
#End Region	

        ''' <summary>
        ''' The first read takes a condition from TearOff, which registers it. Later reads return
        ''' the same object, so setting a value through Where.FldID several times updates one
        ''' condition instead of adding more.
        ''' </summary>
        Public ReadOnly Property FldID() As WhereParameter 
            Get
                ' The Nothing check is what limits the cached path to a single registration per
                ' column between resets.
                If _FldID_W Is Nothing Then
                    _FldID_W = TearOff.FldID
                End If
                Return _FldID_W
            End Get
        End Property

        Public ReadOnly Property FldFirstName() As WhereParameter 
            Get
                If _FldFirstName_W Is Nothing Then
                    _FldFirstName_W = TearOff.FldFirstName
                End If
                Return _FldFirstName_W
            End Get
        End Property

        Public ReadOnly Property FldLastName() As WhereParameter 
            Get
                If _FldLastName_W Is Nothing Then
                    _FldLastName_W = TearOff.FldLastName
                End If
                Return _FldLastName_W
            End Get
        End Property

        Public ReadOnly Property FldPhoneNumber() As WhereParameter 
            Get
                If _FldPhoneNumber_W Is Nothing Then
                    _FldPhoneNumber_W = TearOff.FldPhoneNumber
                End If
                Return _FldPhoneNumber_W
            End Get
        End Property

        Public ReadOnly Property FldRecieveSms() As WhereParameter 
            Get
                If _FldRecieveSms_W Is Nothing Then
                    _FldRecieveSms_W = TearOff.FldRecieveSms
                End If
                Return _FldRecieveSms_W
            End Get
        End Property

        Public ReadOnly Property FldEmail() As WhereParameter 
            Get
                If _FldEmail_W Is Nothing Then
                    _FldEmail_W = TearOff.FldEmail
                End If
                Return _FldEmail_W
            End Get
        End Property

        Public ReadOnly Property FldPassword() As WhereParameter 
            Get
                If _FldPassword_W Is Nothing Then
                    _FldPassword_W = TearOff.FldPassword
                End If
                Return _FldPassword_W
            End Get
        End Property

        Public ReadOnly Property FldAdsEmail() As WhereParameter 
            Get
                If _FldAdsEmail_W Is Nothing Then
                    _FldAdsEmail_W = TearOff.FldAdsEmail
                End If
                Return _FldAdsEmail_W
            End Get
        End Property

        Public ReadOnly Property FldAdsPhoneNumber() As WhereParameter 
            Get
                If _FldAdsPhoneNumber_W Is Nothing Then
                    _FldAdsPhoneNumber_W = TearOff.FldAdsPhoneNumber
                End If
                Return _FldAdsPhoneNumber_W
            End Get
        End Property

        Public ReadOnly Property FldSkype() As WhereParameter 
            Get
                If _FldSkype_W Is Nothing Then
                    _FldSkype_W = TearOff.FldSkype
                End If
                Return _FldSkype_W
            End Get
        End Property

        Public ReadOnly Property FldHideMyInfo() As WhereParameter 
            Get
                If _FldHideMyInfo_W Is Nothing Then
                    _FldHideMyInfo_W = TearOff.FldHideMyInfo
                End If
                Return _FldHideMyInfo_W
            End Get
        End Property

        Public ReadOnly Property FldAgent() As WhereParameter 
            Get
                If _FldAgent_W Is Nothing Then
                    _FldAgent_W = TearOff.FldAgent
                End If
                Return _FldAgent_W
            End Get
        End Property

        Public ReadOnly Property FldAntiSpam() As WhereParameter 
            Get
                If _FldAntiSpam_W Is Nothing Then
                    ' The last cached property. It behaves like the others: one FldAntiSpam
                    ' condition until WhereClauseReset clears it.
                    _FldAntiSpam_W = TearOff.FldAntiSpam
                End If
                Return _FldAntiSpam_W
            End Get
        End Property

        ''' <summary>
        ''' Cache of the first condition handed out for each column. Reads of TearOff do not touch
        ''' these fields.
        ''' </summary>
        Private _FldID_W As WhereParameter = Nothing
        Private _FldFirstName_W As WhereParameter = Nothing
        Private _FldLastName_W As WhereParameter = Nothing
        Private _FldPhoneNumber_W As WhereParameter = Nothing
        Private _FldRecieveSms_W As WhereParameter = Nothing
        Private _FldEmail_W As WhereParameter = Nothing
        Private _FldPassword_W As WhereParameter = Nothing
        Private _FldAdsEmail_W As WhereParameter = Nothing
        Private _FldAdsPhoneNumber_W As WhereParameter = Nothing
        Private _FldSkype_W As WhereParameter = Nothing
        Private _FldHideMyInfo_W As WhereParameter = Nothing
        Private _FldAgent_W As WhereParameter = Nothing
        Private _FldAntiSpam_W As WhereParameter = Nothing

        ''' <summary>
        ''' Clears every cached condition and the query's list. The next read of a column property
        ''' then creates and registers a new condition instead of returning one the query no longer
        ''' holds.
        ''' </summary>
        Public Sub WhereClauseReset()


            _FldID_W = Nothing
            _FldFirstName_W = Nothing
            _FldLastName_W = Nothing
            _FldPhoneNumber_W = Nothing
            _FldRecieveSms_W = Nothing
            _FldEmail_W = Nothing
            _FldPassword_W = Nothing
            _FldAdsEmail_W = Nothing
            _FldAdsPhoneNumber_W = Nothing
            _FldSkype_W = Nothing
            _FldHideMyInfo_W = Nothing
            _FldAgent_W = Nothing
            _FldAntiSpam_W = Nothing
            ' Both halves are needed. Without this flush the old conditions stay on the query, and
            ' without clearing the fields above the properties would keep returning parameters
            ' that are no longer registered.
            Me._entity.Query.FlushWhereParameters()

        End Sub
	
        ''' <summary>
        ''' The entity whose Query receives every registered condition. It is set once in the
        ''' constructor.
        ''' </summary>
        Private _entity As BusinessEntity
        Private _tearOff As TearOffWhereParameter
        ''' <summary>
        ''' The tear-off object is created once per clause. It has no state of its own besides the
        ''' back-reference, so sharing it is enough.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                if _tearOff Is Nothing then
                    _tearOff = new TearOffWhereParameter(Me)
                end if

                return _tearOff
            End Get
        End Property

    End Class
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Works like WhereClause, but for aggregate parameters. Cached column properties register
    ''' once, the tear-off registers on every read, and AggregateClauseReset clears both the caches
    ''' and the query's aggregate list.
    ''' </summary>
    Public Class AggregateClause

        ''' <summary>
        ''' Keeps the entity so aggregate parameters can be added to its Query.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

#Region "AggregateParameter TearOff's"
        ''' <summary>
        ''' Each read of one of these properties adds a new aggregate parameter, so the same column
        ''' can take part in more than one aggregate.
        ''' </summary>
        Public class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
	
            Public ReadOnly Property FldID() As AggregateParameter
                Get
                    ' An aggregate parameter gets the column name and a fresh typed parameter,
                    ' with no operand. Further settings are made by the caller on the returned
                    ' object.
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldID, Parameters.FldID)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldFirstName() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldFirstName, Parameters.FldFirstName)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldLastName() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldLastName, Parameters.FldLastName)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldPhoneNumber() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldPhoneNumber, Parameters.FldPhoneNumber)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldRecieveSms() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldRecieveSms, Parameters.FldRecieveSms)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldEmail() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldEmail, Parameters.FldEmail)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldPassword() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldPassword, Parameters.FldPassword)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldAdsEmail() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldAdsEmail, Parameters.FldAdsEmail)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldAdsPhoneNumber() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldAdsPhoneNumber, Parameters.FldAdsPhoneNumber)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldSkype() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldSkype, Parameters.FldSkype)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldHideMyInfo() As AggregateParameter
                Get
                    ' Flag columns can be aggregated like any other column. The parameter here is
                    ' the Boolean one from Parameters.
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldHideMyInfo, Parameters.FldHideMyInfo)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldAgent() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldAgent, Parameters.FldAgent)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property

            Public ReadOnly Property FldAntiSpam() As AggregateParameter
                Get
                    Dim aggregate As AggregateParameter = New AggregateParameter(ColumnNames.FldAntiSpam, Parameters.FldAntiSpam)
                    Me._clause._entity.Query.AddAggregateParameter(aggregate)
                    Return aggregate
                End Get
            End Property


            ''' <summary>
            ''' Back-reference used to reach the owning clause's entity and its Query.
            ''' </summary>
            Private _clause as AggregateClause
        End Class
#End Region	

        ''' <summary>
        ''' Returns the same AggregateParameter on every read until AggregateClauseReset, so
        ''' repeated access configures a single aggregate for the column.
        ''' </summary>
        Public ReadOnly Property FldID() As AggregateParameter
            Get
                If _FldID_W Is Nothing Then
                    _FldID_W = TearOff.FldID
                End If
                Return _FldID_W
            End Get
        End Property

        Public ReadOnly Property FldFirstName() As AggregateParameter
            Get
                If _FldFirstName_W Is Nothing Then
                    _FldFirstName_W = TearOff.FldFirstName
                End If
                Return _FldFirstName_W
            End Get
        End Property

        Public ReadOnly Property FldLastName() As AggregateParameter
            Get
                If _FldLastName_W Is Nothing Then
                    _FldLastName_W = TearOff.FldLastName
                End If
                Return _FldLastName_W
            End Get
        End Property

        Public ReadOnly Property FldPhoneNumber() As AggregateParameter
            Get
                If _FldPhoneNumber_W Is Nothing Then
                    _FldPhoneNumber_W = TearOff.FldPhoneNumber
                End If
                Return _FldPhoneNumber_W
            End Get
        End Property

        Public ReadOnly Property FldRecieveSms() As AggregateParameter
            Get
                If _FldRecieveSms_W Is Nothing Then
                    _FldRecieveSms_W = TearOff.FldRecieveSms
                End If
                Return _FldRecieveSms_W
            End Get
        End Property

        Public ReadOnly Property FldEmail() As AggregateParameter
            Get
                If _FldEmail_W Is Nothing Then
                    _FldEmail_W = TearOff.FldEmail
                End If
                Return _FldEmail_W
            End Get
        End Property

        Public ReadOnly Property FldPassword() As AggregateParameter
            Get
                If _FldPassword_W Is Nothing Then
                    _FldPassword_W = TearOff.FldPassword
                End If
                Return _FldPassword_W
            End Get
        End Property

        Public ReadOnly Property FldAdsEmail() As AggregateParameter
            Get
                If _FldAdsEmail_W Is Nothing Then
                    _FldAdsEmail_W = TearOff.FldAdsEmail
                End If
                Return _FldAdsEmail_W
            End Get
        End Property

        Public ReadOnly Property FldAdsPhoneNumber() As AggregateParameter
            Get
                If _FldAdsPhoneNumber_W Is Nothing Then
                    _FldAdsPhoneNumber_W = TearOff.FldAdsPhoneNumber
                End If
                Return _FldAdsPhoneNumber_W
            End Get
        End Property

        Public ReadOnly Property FldSkype() As AggregateParameter
            Get
                If _FldSkype_W Is Nothing Then
                    _FldSkype_W = TearOff.FldSkype
                End If
                Return _FldSkype_W
            End Get
        End Property

        Public ReadOnly Property FldHideMyInfo() As AggregateParameter
            Get
                If _FldHideMyInfo_W Is Nothing Then
                    _FldHideMyInfo_W = TearOff.FldHideMyInfo
                End If
                Return _FldHideMyInfo_W
            End Get
        End Property

        Public ReadOnly Property FldAgent() As AggregateParameter
            Get
                If _FldAgent_W Is Nothing Then
                    _FldAgent_W = TearOff.FldAgent
                End If
                Return _FldAgent_W
            End Get
        End Property

        Public ReadOnly Property FldAntiSpam() As AggregateParameter
            Get
                If _FldAntiSpam_W Is Nothing Then
                    ' The last cached aggregate. The first read registers it through TearOff, and
                    ' later reads only return it.
                    _FldAntiSpam_W = TearOff.FldAntiSpam
                End If
                Return _FldAntiSpam_W
            End Get
        End Property

        ''' <summary>
        ''' The field names reuse the _W suffix from the where clause, but these hold aggregate
        ''' parameters. They are cleared only by AggregateClauseReset.
        ''' </summary>
        Private _FldID_W As AggregateParameter = Nothing
        Private _FldFirstName_W As AggregateParameter = Nothing
        Private _FldLastName_W As AggregateParameter = Nothing
        Private _FldPhoneNumber_W As AggregateParameter = Nothing
        Private _FldRecieveSms_W As AggregateParameter = Nothing
        Private _FldEmail_W As AggregateParameter = Nothing
        Private _FldPassword_W As AggregateParameter = Nothing
        Private _FldAdsEmail_W As AggregateParameter = Nothing
        Private _FldAdsPhoneNumber_W As AggregateParameter = Nothing
        Private _FldSkype_W As AggregateParameter = Nothing
        Private _FldHideMyInfo_W As AggregateParameter = Nothing
        Private _FldAgent_W As AggregateParameter = Nothing
        Private _FldAntiSpam_W As AggregateParameter = Nothing

        ''' <summary>
        ''' Nulls every cached aggregate and then flushes the query's aggregate list, so cache and
        ''' query stay empty together.
        ''' </summary>
        Public Sub AggregateClauseReset()


            _FldID_W = Nothing
            _FldFirstName_W = Nothing
            _FldLastName_W = Nothing
            _FldPhoneNumber_W = Nothing
            _FldRecieveSms_W = Nothing
            _FldEmail_W = Nothing
            _FldPassword_W = Nothing
            _FldAdsEmail_W = Nothing
            _FldAdsPhoneNumber_W = Nothing
            _FldSkype_W = Nothing
            _FldHideMyInfo_W = Nothing
            _FldAgent_W = Nothing
            _FldAntiSpam_W = Nothing
            ' Without this flush, aggregates registered earlier would stay on the query even
            ' though the properties above would hand out new ones.
            Me._entity.Query.FlushAggregateParameters()

        End Sub
	
        ''' <summary>
        ''' The entity set by the constructor. Every aggregate registration goes to its Query.
        ''' </summary>
        Private _entity As BusinessEntity
        Private _tearOff As TearOffAggregateParameter
        ''' <summary>
        ''' Created on first use and reused for the life of the clause.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffAggregateParameter
            Get
                if _tearOff Is Nothing then
                    _tearOff = new TearOffAggregateParameter(Me)
                end if

                return _tearOff
            End Get
        End Property

    End Class
#End Region	

    ''' <summary>
    ''' Builds the insert command. It uses the same thirteen-parameter list as the update command,
    ''' with the key included.
    ''' </summary>
    Protected Overrides Function GetInsertCommand() As IDbCommand
    
        Dim cmd As OleDbCommand = New OleDbCommand
        cmd.CommandType = CommandType.StoredProcedure
        ' The procedure name goes through the same bracketed schema prefix as the load calls.
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblAccountsInsert]"			
		
        ' Fills the parameters in the fixed order of CreateParameters. The insert procedure's
        ' argument list has to follow that order.
        CreateParameters(cmd)
	
        Return cmd
    
    End Function
	
    ''' <summary>
    ''' The update command differs from the insert only in the procedure name. Both take every
    ''' column, key first.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As IDbCommand
    
        Dim cmd As OleDbCommand = New OleDbCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblAccountsUpdate]"			
		
        CreateParameters(cmd)
	
        Return cmd
    
    End Function	
	
    ''' <summary>
    ''' Delete sends only the key. No other column reaches the delete procedure.
    ''' </summary>
    Protected Overrides Function GetDeleteCommand() As IDbCommand
    
        Dim cmd As OleDbCommand = New OleDbCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_tblAccountsDelete]"
        Dim p As OleDbParameter	
        ' Another fresh key parameter from Parameters, so it is not shared with any other
        ' command's collection.
        p = cmd.Parameters.Add(Parameters.FldID)
        ' SourceColumn ties the parameter to the fldID cell of each row the command is run for,
        ' instead of a fixed value.
        p.SourceColumn = ColumnNames.FldID
        ' Current picks the row's current values rather than the values it was loaded with.
        p.SourceVersion = DataRowVersion.Current

		
        Return cmd
  	
    End Function	
	
    ''' <summary>
    ''' With CommandType.StoredProcedure, the OleDb provider binds parameters by position, not by
    ''' their @ names. The order of the Add calls below must match the procedures' argument order
    ''' exactly, or values land in the wrong arguments.
    ''' </summary>
    Private Sub CreateParameters(ByVal cmd As OleDbCommand)
    
        Dim p As OleDbParameter
        ' The key comes first in both insert and update, taking its value from the fldID cell.
        p = cmd.Parameters.Add(Parameters.FldID)
        p.SourceColumn = ColumnNames.FldID
        ' Every parameter reads the row's current version, so edits made since loading are what
        ' get sent.
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.FldFirstName)
        p.SourceColumn = ColumnNames.FldFirstName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.FldLastName)
        p.SourceColumn = ColumnNames.FldLastName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.FldPhoneNumber)
        p.SourceColumn = ColumnNames.FldPhoneNumber
        p.SourceVersion = DataRowVersion.Current

        ' The first flag sits fifth in the list, between the phone number and the e-mail. Moving
        ' it here shifts every argument after it in both procedures.
        p = cmd.Parameters.Add(Parameters.FldRecieveSms)
        p.SourceColumn = ColumnNames.FldRecieveSms
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.FldEmail)
        p.SourceColumn = ColumnNames.FldEmail
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.FldPassword)
        p.SourceColumn = ColumnNames.FldPassword
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.FldAdsEmail)
        p.SourceColumn = ColumnNames.FldAdsEmail
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.FldAdsPhoneNumber)
        p.SourceColumn = ColumnNames.FldAdsPhoneNumber
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.FldSkype)
        p.SourceColumn = ColumnNames.FldSkype
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.FldHideMyInfo)
        p.SourceColumn = ColumnNames.FldHideMyInfo
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.FldAgent)
        p.SourceColumn = ColumnNames.FldAgent
        p.SourceVersion = DataRowVersion.Current

        ' The last argument of the insert and update calls. A new column added here becomes the
        ' final positional argument the procedures must accept.
        p = cmd.Parameters.Add(Parameters.FldAntiSpam)
        p.SourceColumn = ColumnNames.FldAntiSpam
        p.SourceVersion = DataRowVersion.Current


    End Sub	
	
End Class
