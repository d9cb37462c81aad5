' Stand-in for MyGeneration dOOdads' OleDbEntity: instead of Access through OleDb it runs the
' generated classes' commands on a SQLite file (Mono.Data.Sqlite). The file is the application
' setting "dbConnection"; a stored procedure's SQL is looked up by name in tblStoredProcedures.
Imports System.Collections.Specialized
Imports System.Configuration
Imports System.Data.OleDb
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace MyGeneration.dOOdads

    Public MustInherit Class OleDbEntity
        Inherits BusinessEntity

        Shared Sub New()
            OleDbShim.Install()
        End Sub

        ''' <summary>Opens the database file named by the dbConnection setting (appSettings, else applicationSettings).</summary>
        Private Shared Function Connect() As SqliteConnection
            Dim file As String = ConfigurationManager.AppSettings("dbConnection")
            If file Is Nothing Then
                Dim group As ConfigurationSectionGroup = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).SectionGroups("applicationSettings")
                For i As Integer = 0 To If(group Is Nothing, 0, group.Sections.Count) - 1
                    Dim section As ClientSettingsSection = TryCast(group.Sections(i), ClientSettingsSection)
                    If section IsNot Nothing AndAlso section.Settings.Get("dbConnection") IsNot Nothing Then file = section.Settings.Get("dbConnection").Value.ValueXml.InnerText
                Next
            End If
            Dim cn As New SqliteConnection("Data Source=" & If(file, "Talvavex.db"))
            cn.Open()
            Return cn
        End Function

        ''' <summary>Builds the SQLite command: a stored procedure's text comes from tblStoredProcedures.</summary>
        Private Shared Function MakeCommand(ByVal cn As SqliteConnection, ByVal text As String, ByVal commandType As CommandType, ByVal values As IDictionary) As SqliteCommand
            Dim cmd As SqliteCommand = cn.CreateCommand()
            If commandType = CommandType.StoredProcedure Then
                Dim name As String = text.Trim("["c, "]"c)
                cmd.CommandText = "SELECT fldSQL FROM tblStoredProcedures WHERE fldName = @name"
                cmd.Parameters.Add(New SqliteParameter("@name", name.Substring(name.LastIndexOf("."c) + 1)))
                text = TryCast(cmd.ExecuteScalar(), String)
                If text Is Nothing Then Throw New InvalidOperationException("No saved query " & name & " in tblStoredProcedures")
                cmd.Parameters.Clear()
            End If
            cmd.CommandText = text
            For Each entry As DictionaryEntry In values
                cmd.Parameters.Add(New SqliteParameter(CStr(entry.Key), ToDb(entry.Value)))
            Next
            Return cmd
        End Function

        ''' <summary>Dates as ISO text (so they compare as text), Booleans as 1/0, Decimals as REAL.</summary>
        Private Shared Function ToDb(ByVal value As Object) As Object
            If value Is Nothing OrElse value Is DBNull.Value Then Return DBNull.Value
            If TypeOf value Is DateTime Then Return CDate(value).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
            If TypeOf value Is Decimal Then Return CDbl(value)
            If TypeOf value Is [Enum] Then Return Convert.ToInt64(value)
            Return value
        End Function

        Friend Overrides Function Fill(ByVal sql As String, ByVal values As IDictionary, ByVal commandType As CommandType) As Boolean
            Using cn As SqliteConnection = Connect(), cmd As SqliteCommand = MakeCommand(cn, sql, commandType, values), reader As SqliteDataReader = cmd.ExecuteReader()
                Dim table As New DataTable(MappingName)
                For i As Integer = 0 To reader.FieldCount - 1
                    ' Every column is typed Object and holds whatever value the SQLite reader
                    ' gives, whereas the OleDb data adapter that dOOdads fills with gives typed
                    ' columns taken from the provider's schema.
                    table.Columns.Add(reader.GetName(i), GetType(Object))
                Next
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    table.Rows.Add(row)
                End While
                table.AcceptChanges()
                Return SetTable(table)
            End Using
        End Function

        ''' <summary>Runs a generated load: its parameters are OleDbParameter keys mapped to values.</summary>
        Protected Function LoadFromSql(ByVal sql As String, ByVal parameters As ListDictionary, ByVal commandType As CommandType) As Boolean
            Dim values As New Hashtable
            If parameters IsNot Nothing Then
                For Each entry As DictionaryEntry In parameters
                    values(OleDbShim.State(entry.Key)("ParameterName")) = entry.Value
                Next
            End If
            Return Fill(sql, values, commandType)
        End Function

        ''' <summary>Runs the SQL as given, with {0}, {1}... bound as parameters.</summary>
        Protected Function LoadFromRawSql(ByVal sql As String, ByVal ParamArray parameters() As Object) As Boolean
            Dim names(parameters.Length - 1) As Object
            Dim values As New Hashtable
            For i As Integer = 0 To parameters.Length - 1
                names(i) = "@p" & i
                values(names(i)) = parameters(i)
            Next
            Return Fill(String.Format(sql, names), values, CommandType.Text)
        End Function

        ''' <summary>Inserts added rows (the new key goes into GetAutoKeyColumn), updates changed ones, deletes deleted ones.</summary>
        Public Overridable Sub Save()
            If Table Is Nothing Then Exit Sub
            ' Each Save opens its own connection and transaction and commits it before returning,
            ' whereas dOOdads enlists a save in the thread's TransactionMgr so that several
            ' entities can share one transaction.
            Using cn As SqliteConnection = Connect(), tx As SqliteTransaction = cn.BeginTransaction()
                For Each row As DataRow In Table.Rows
                    Dim command As OleDbCommand = Nothing
                    Select Case row.RowState
                        Case DataRowState.Added : command = CType(GetInsertCommand(), OleDbCommand)
                        Case DataRowState.Modified : command = CType(GetUpdateCommand(), OleDbCommand)
                        Case DataRowState.Deleted : command = CType(GetDeleteCommand(), OleDbCommand)
                    End Select
                    If command Is Nothing Then Continue For
                    Dim version As DataRowVersion = If(row.RowState = DataRowState.Deleted, DataRowVersion.Original, DataRowVersion.Current)
                    Dim values As New Hashtable
                    For Each p As OleDbParameter In OleDbShim.ParametersOf(command)
                        values(OleDbShim.State(p)("ParameterName")) = row(CStr(OleDbShim.State(p)("SourceColumn")), version)
                    Next
                    Dim text As Hashtable = OleDbShim.State(command)
                    Using cmd As SqliteCommand = MakeCommand(cn, CStr(text("CommandText")), CType(text("CommandType"), CommandType), values)
                        cmd.ExecuteNonQuery()
                    End Using
                    If row.RowState = DataRowState.Added AndAlso GetAutoKeyColumn() <> "" Then
                        Using cmd As SqliteCommand = MakeCommand(cn, "SELECT last_insert_rowid()", CommandType.Text, New Hashtable)
                            row(GetAutoKeyColumn()) = cmd.ExecuteScalar()
                        End Using
                    End If
                Next
                tx.Commit()
            End Using
            Table.AcceptChanges()
        End Sub

    End Class

End Namespace
