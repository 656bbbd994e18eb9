' Stand-in for the Access (Jet) database engine: a data adapter that raises RowUpdating, so that
' JetCommandBuilder can hand it the commands it builds.
Imports System.Data.Common

Public Class JetDataAdapter
    Inherits DbDataAdapter

    Public Event RowUpdating As EventHandler(Of RowUpdatingEventArgs)

    Protected Overrides Sub OnRowUpdating(ByVal value As RowUpdatingEventArgs)
        RaiseEvent RowUpdating(Me, value)
    End Sub
End Class
