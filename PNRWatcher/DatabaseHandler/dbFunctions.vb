Imports System.Configuration
Imports System.Data.Common
Imports System.Windows.Forms
Imports System.Xml

''' <summary>
''' Reads and writes the PNR Watcher database that DBPath in the settings file names, through the
''' provider and connection string named PNRWatcher in the program's App.config.
''' </summary>
Public Class dbFunctions

    ''' <summary>
    ''' The program's settings file, which holds //PNRWatcher/DBPath.
    ''' </summary>
    Public Shared ConfigLocation As String = Application.StartupPath & "\PNRWatcherConfig.xml"

    ''' <summary>
    ''' The tables and columns the screens use, in the order they index them.
    ''' </summary>
    Private Shared ReadOnly Schema As New Dictionary(Of String, String()) From {
        {"rules", {"ID COUNTER PRIMARY KEY", "Rulename TEXT(255)", "xpath MEMO", "priority LONG",
                   "actiontype1 TEXT(255)", "actionargs1 MEMO", "actiontype2 TEXT(255)", "actionargs2 MEMO",
                   "actiontype3 TEXT(255)", "actionargs3 MEMO", "Department MEMO", "Expert YESNO", "Comment MEMO",
                   "Enabled YESNO", "Persistent YESNO", "Triggers MEMO", "ruleStart DATETIME", "ruleEnd DATETIME",
                   "actionsecret1 YESNO", "actionsecret2 YESNO", "actionsecret3 YESNO", "ruleCreation DATETIME",
                   "ruleCreatedBy TEXT(255)", "ruleModifiedDate DATETIME", "ruleModifiedBy TEXT(255)"}},
        {"lookUpTables", {"ID COUNTER PRIMARY KEY", "LookUpTableName TEXT(255)", "LookUpTableData MEMO"}},
        {"Users", {"ID COUNTER PRIMARY KEY", "UserName TEXT(255)", "SON TEXT(50)", "Department TEXT(255)"}},
        {"Departments", {"ID COUNTER PRIMARY KEY", "Department TEXT(255)"}},
        {"Commands", {"ID COUNTER PRIMARY KEY", "DisplayStarR YESNO", "OtherGalileo YESNO", "OtherGalileoPattern TEXT(255)",
                      "NonGalileo YESNO", "NonGalileoPattern TEXT(255)", "E YESNO", "ER YESNO", "ET YESNO", "EM YESNO",
                      "EL YESNO", "QEB YESNO"}}}

    Private Shared Function Factory() As DbProviderFactory
        Return DbProviderFactories.GetFactory(ConfigurationManager.ConnectionStrings("PNRWatcher").ProviderName)
    End Function

    Private Shared Function DBPath() As String
        Dim configXML As New XmlDocument
        configXML.Load(ConfigLocation)
        Return configXML.SelectSingleNode("//PNRWatcher/DBPath").InnerText
    End Function

    Private Shared Function OpenConnection() As DbConnection
        Dim connection As DbConnection = Factory().CreateConnection()
        connection.ConnectionString = String.Format(ConfigurationManager.ConnectionStrings("PNRWatcher").ConnectionString, DBPath())
        connection.Open()
        Return connection
    End Function

    Private Shared Function CreateCommand(ByVal connection As DbConnection, ByVal sql As String) As DbCommand
        Dim command As DbCommand = Factory().CreateCommand()
        command.Connection = connection
        command.CommandText = sql
        Return command
    End Function

    Private Shared Function CreateAdapter(ByVal connection As DbConnection, ByVal sql As String) As DbDataAdapter
        Dim adapter As DbDataAdapter = Factory().CreateDataAdapter()
        adapter.SelectCommand = CreateCommand(connection, sql)
        Return adapter
    End Function

    ''' <summary>
    ''' Runs the SELECT and returns its rows as the table tableName. Every caller passes Nothing and
    ''' False for the last two arguments.
    ''' </summary>
    Public Function getDataFromDB(ByVal sql As String, ByVal tableName As String, ByVal unusedArgument As Object, ByVal unusedFlag As Boolean) As DataSet
        Dim result As New DataSet
        Using connection As DbConnection = OpenConnection()
            CreateAdapter(connection, sql).Fill(result, tableName)
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Writes the added, changed and deleted rows of tableName back through the SELECT they came
    ''' from.
    ''' </summary>
    Public Sub UpdateDB(ByVal data As DataSet, ByVal tableName As String, ByVal sql As String)
        Using connection As DbConnection = OpenConnection()
            Dim adapter As DbDataAdapter = CreateAdapter(connection, sql)
            Dim builder As DbCommandBuilder = Factory().CreateCommandBuilder()
            builder.QuotePrefix = "["
            builder.QuoteSuffix = "]"
            builder.DataAdapter = adapter
            adapter.Update(data, tableName)
        End Using
    End Sub

    ''' <summary>
    ''' Creates each missing table and column of the schema in the chosen database, and its single
    ''' Commands row. Does nothing while DBPath names no existing file.
    ''' </summary>
    Public Sub CheckAndUpdateDatabase()
        If Not IO.File.Exists(DBPath()) Then Exit Sub
        Using connection As DbConnection = OpenConnection()
            Dim existing As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each row As DataRow In connection.GetSchema("Columns").Rows
                existing.Add(row("TABLE_NAME") & "." & row("COLUMN_NAME"))
                existing.Add(row("TABLE_NAME"))
            Next
            For Each table In Schema
                If Not existing.Contains(table.Key) Then
                    Execute(connection, "CREATE TABLE [" & table.Key & "] (" & String.Join(", ", table.Value.Select(AddressOf QuotedDefinition)) & ")")
                Else
                    For Each column In table.Value.Where(Function(definition) Not existing.Contains(table.Key & "." & ColumnName(definition)))
                        Execute(connection, "ALTER TABLE [" & table.Key & "] ADD COLUMN " & QuotedDefinition(column))
                    Next
                End If
            Next
            Using count As DbCommand = CreateCommand(connection, "SELECT COUNT(*) FROM Commands")
                If CInt(count.ExecuteScalar()) = 0 Then
                    Dim settings = Schema("Commands").Skip(1).Select(AddressOf ColumnName).ToArray
                    Using insert As DbCommand = CreateCommand(connection, "INSERT INTO Commands ([" & String.Join("], [", settings) & "]) VALUES (" & String.Join(", ", settings.Select(Function(s) "?")) & ")")
                        For Each setting In settings
                            Dim parameter As DbParameter = insert.CreateParameter()
                            parameter.Value = If(setting.EndsWith("Pattern"), CObj(""), CObj(False))
                            insert.Parameters.Add(parameter)
                        Next
                        insert.ExecuteNonQuery()
                    End Using
                End If
            End Using
        End Using
    End Sub

    Private Shared Function ColumnName(ByVal definition As String) As String
        Return definition.Split(" "c)(0)
    End Function

    ''' <summary>
    ''' A column definition of the schema with its name quoted, e.g. [Rulename] TEXT(255).
    ''' </summary>
    Private Shared Function QuotedDefinition(ByVal definition As String) As String
        Return "[" & ColumnName(definition) & "]" & definition.Substring(ColumnName(definition).Length)
    End Function

    Private Shared Sub Execute(ByVal connection As DbConnection, ByVal sql As String)
        Using command As DbCommand = CreateCommand(connection, sql)
            command.ExecuteNonQuery()
        End Using
    End Sub
End Class
