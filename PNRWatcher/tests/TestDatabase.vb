Imports DatabaseHandler

''' <summary>
''' A new, empty PNR Watcher database in a folder of its own, named by a settings file that
''' dbFunctions.ConfigLocation points at.
''' </summary>
Public Class TestDatabase
    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "pnrwatcher-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Path As String = IO.Path.Combine(Folder, "PNRWatcher.mdb")

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        IO.File.WriteAllBytes(Path, {})
        dbFunctions.ConfigLocation = IO.Path.Combine(Folder, "PNRWatcherConfig.xml")
        IO.File.WriteAllText(dbFunctions.ConfigLocation, "<PNRWatcher><DBPath>" & Path & "</DBPath></PNRWatcher>")
    End Sub

    Public Sub Execute(ByVal sql As String)
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path)
            connection.Open()
            Using command = connection.CreateCommand()
                command.CommandText = sql
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
