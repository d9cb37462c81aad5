Imports System.Data.OleDb
Imports System.Collections.Specialized
Imports System.ComponentModel

Imports MyGeneration.dOOdads

''' <summary>
''' MustInherit base over tblRegions (fldID, fldRegion, fldDomain), in the pattern of the other
''' generated classes but with only the members its callers use: the load by key and the typed
''' column properties.
''' </summary>
Public MustInherit Class _tblRegions
    Inherits OleDbEntity

    Public Sub New()
        Me.QuerySource = "tblRegions"
        Me.MappingName = "tblRegions"
    End Sub

    Public Overrides Function GetAutoKeyColumn() As String
        Return "fldID"
    End Function

    ''' <summary>
    ''' Loads one region through the LoadByPrimaryKey stored procedure.
    ''' </summary>
    Public Overridable Function LoadByPrimaryKey(ByVal FldID As Integer) As Boolean
        Dim parms As ListDictionary = New ListDictionary()
        parms.Add(_tblRegions.Parameters.FldID, FldID)
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_tblRegionsLoadByPrimaryKey]", parms, CommandType.StoredProcedure)
    End Function

#Region "Parameters"
    Protected Class Parameters

        Public Shared ReadOnly Property FldID As OleDbParameter
            Get
                Return New OleDbParameter("@FldID", OleDbType.Numeric, 0)
            End Get
        End Property

    End Class
#End Region

#Region "ColumnNames"
    Public Class ColumnNames

        Public Const FldID As String = "fldID"
        Public Const FldRegion As String = "fldRegion"
        Public Const FldDomain As String = "fldDomain"

    End Class
#End Region

#Region "Properties"
    <Browsable(False)> _
    Public Overridable Property FldID As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.FldID)
        End Get
        Set(Value As Integer)
            MyBase.SetInteger(ColumnNames.FldID, Value)
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property FldRegion As String
        Get
            Return MyBase.GetString(ColumnNames.FldRegion)
        End Get
        Set(Value As String)
            MyBase.SetString(ColumnNames.FldRegion, Value)
        End Set
    End Property

    ''' <summary>
    ''' The region's site address with a trailing slash, e.g. "http://localhost:8642/london/".
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property FldDomain As String
        Get
            Return MyBase.GetString(ColumnNames.FldDomain)
        End Get
        Set(Value As String)
            MyBase.SetString(ColumnNames.FldDomain, Value)
        End Set
    End Property
#End Region

End Class
