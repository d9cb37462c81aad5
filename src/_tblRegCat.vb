Imports System.ComponentModel

Imports MyGeneration.dOOdads

''' <summary>
''' MustInherit base over tblRegCat (fldID, fldRegionID, fldSiteID: which site categories each
''' region has), in the pattern of the other generated classes but with only the members its
''' callers use; RegCat loads it with LoadFromRawSql.
''' </summary>
Public MustInherit Class _tblRegCat
    Inherits OleDbEntity

    Public Sub New()
        Me.QuerySource = "tblRegCat"
        Me.MappingName = "tblRegCat"
    End Sub

    Public Overrides Function GetAutoKeyColumn() As String
        Return "fldID"
    End Function

#Region "ColumnNames"
    Public Class ColumnNames

        Public Const FldID As String = "fldID"
        Public Const FldRegionID As String = "fldRegionID"
        Public Const FldSiteID As String = "fldSiteID"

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
    Public Overridable Property FldRegionID As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.FldRegionID)
        End Get
        Set(Value As Integer)
            MyBase.SetInteger(ColumnNames.FldRegionID, Value)
        End Set
    End Property

    ''' <summary>
    ''' The site's category ID (tblCategories.fldID).
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property FldSiteID As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.FldSiteID)
        End Get
        Set(Value As Integer)
            MyBase.SetInteger(ColumnNames.FldSiteID, Value)
        End Set
    End Property
#End Region

End Class
