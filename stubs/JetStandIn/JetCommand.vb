' Stand-in for the Access (Jet) database engine: a command that turns Jet's SQL dialect into
' SQLite's (table!column becomes table.column, COUNTER becomes INTEGER, outside quoted literals) and
' runs it through a SqliteCommand.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Class JetCommand
    Inherits DbCommand

    Private ReadOnly inner As New SqliteCommand

    ''' <summary>
    ''' Unlike Jet, which reads its own SQL, the text is rewritten here. Literals land at odd
    ''' indexes of the split, so only even parts change: rules!xpath LIKE '%$X$%' becomes
    ''' rules.xpath LIKE '%$X$%'.
    ''' </summary>
    Public Shared Function ToSqlite(ByVal sql As String) As String
        Dim parts = Regex.Split(sql, "('(?:[^']|'')*')")
        For i = 0 To parts.Length - 1 Step 2
            parts(i) = Regex.Replace(Regex.Replace(parts(i), "(?<=[\w\]])!(?=[\w\[])", "."), "\bCOUNTER\b", "INTEGER", RegexOptions.IgnoreCase)
        Next
        Return String.Concat(parts)
    End Function

    Public Overrides Property CommandText As String
        Get
            ' Gives back the rewritten SQL, not the text that was set, as OleDbCommand would.
            Return inner.CommandText
        End Get
        Set(ByVal value As String)
            inner.CommandText = ToSqlite(value)
        End Set
    End Property

    Public Overrides Property CommandTimeout As Integer
        Get
            Return inner.CommandTimeout
        End Get
        Set(ByVal value As Integer)
            inner.CommandTimeout = value
        End Set
    End Property

    Public Overrides Property CommandType As CommandType
        Get
            Return inner.CommandType
        End Get
        Set(ByVal value As CommandType)
            inner.CommandType = value
        End Set
    End Property

    Public Overrides Property DesignTimeVisible As Boolean
        Get
            Return inner.DesignTimeVisible
        End Get
        Set(ByVal value As Boolean)
            inner.DesignTimeVisible = value
        End Set
    End Property

    Public Overrides Property UpdatedRowSource As UpdateRowSource
        Get
            Return inner.UpdatedRowSource
        End Get
        Set(ByVal value As UpdateRowSource)
            inner.UpdatedRowSource = value
        End Set
    End Property

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return inner.Connection
        End Get
        Set(ByVal value As DbConnection)
            inner.Connection = CType(value, SqliteConnection)
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return inner.Parameters
        End Get
    End Property

    Protected Overrides Property DbTransaction As DbTransaction
        Get
            Return inner.Transaction
        End Get
        Set(ByVal value As DbTransaction)
            inner.Transaction = CType(value, SqliteTransaction)
        End Set
    End Property

    Public Overrides Sub Cancel()
        inner.Cancel()
    End Sub

    Public Overrides Sub Prepare()
        inner.Prepare()
    End Sub

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return inner.CreateParameter()
    End Function

    Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
        Return inner.ExecuteReader(behavior)
    End Function

    Public Overrides Function ExecuteNonQuery() As Integer
        Return inner.ExecuteNonQuery()
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Return inner.ExecuteScalar()
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
