' Stand-in for the Access (Jet) database engine: builds the INSERT, UPDATE and DELETE commands of a
' JetDataAdapter from its SELECT, with named SQLite parameters.
Imports System.Data.Common

Public Class JetCommandBuilder
    Inherits DbCommandBuilder

    Protected Overrides Sub ApplyParameterInfo(ByVal parameter As DbParameter, ByVal row As DataRow, ByVal statementType As StatementType, ByVal whereClause As Boolean)
    End Sub

    Protected Overrides Function GetParameterName(ByVal parameterOrdinal As Integer) As String
        Return "@param" & parameterOrdinal
    End Function

    Protected Overrides Function GetParameterName(ByVal parameterName As String) As String
        Return "@" & parameterName
    End Function

    Protected Overrides Function GetParameterPlaceholder(ByVal parameterOrdinal As Integer) As String
        Return GetParameterName(parameterOrdinal)
    End Function

    Protected Overrides Sub SetRowUpdatingHandler(ByVal adapter As DbDataAdapter)
        Dim jetAdapter = CType(adapter, JetDataAdapter)
        If adapter Is DataAdapter Then
            RemoveHandler jetAdapter.RowUpdating, AddressOf OnRowUpdating
        Else
            AddHandler jetAdapter.RowUpdating, AddressOf OnRowUpdating
        End If
    End Sub

    Private Sub OnRowUpdating(ByVal sender As Object, ByVal e As RowUpdatingEventArgs)
        RowUpdatingHandler(e)
    End Sub
End Class
