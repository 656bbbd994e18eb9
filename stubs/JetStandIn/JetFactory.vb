' Stand-in for the Access (Jet) database engine: the provider factory. The .mdb file is an SQLite
' database, opened through Mono.Data.Sqlite with the Jet connection string as it is.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Public Class JetFactory
    Inherits DbProviderFactory

    ''' <summary>Read by DbProviderFactories.</summary>
    Public Shared ReadOnly Instance As New JetFactory

    Public Overrides Function CreateConnection() As DbConnection
        Return New SqliteConnection
    End Function

    Public Overrides Function CreateCommand() As DbCommand
        Return New JetCommand
    End Function

    Public Overrides Function CreateDataAdapter() As DbDataAdapter
        Return New JetDataAdapter
    End Function

    Public Overrides Function CreateCommandBuilder() As DbCommandBuilder
        Return New JetCommandBuilder
    End Function
End Class
