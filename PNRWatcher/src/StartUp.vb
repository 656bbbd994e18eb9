' Reads a database path from an XML config file into a text box and runs a database check through
' dbFunctions at start-up. Four buttons open the same editing form, mainRuleScreen, each setting a
' page type, a select query and a table name. This form is hidden while that modal dialog is open
' and shown again once it closes. The path is written back to the config file when a file is
' picked or the text box loses focus, which needs configXML to have been loaded in StartUp_Load
' first.
Imports System.Data.OleDb.OleDbCommand
Imports System.Data.OleDb
Imports System.Xml
Imports DatabaseHandler
Imports DatabaseHandler.dbFunctions
Imports System.Drawing.SystemIcons



Public Class StartUp

    ''' <summary>
    ''' Kept from Load so that SaveConfigXML edits and saves the same document; it is Nothing until
    ''' Load has run.
    ''' </summary>
    Dim configXML As XmlDocument

    Private Sub Btn_Rules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Rules.Click
        ' perform a simple error check - has db been selected?
        If (Not tb_CurrentDB.Text.ToUpper.EndsWith(".MDB")) Then
            ' Only the extension is tested, case-insensitively through ToUpper, so "c:\data\x.mdb"
            ' passes; whether the file exists is not checked here.
            MessageBox.Show("Please select/enter the full path to the PNRWatcher MDB file you wish to edit", "Incorrect Path", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' if we reach here then continue to rules window
        Dim RulesScreen As New mainRuleScreen
        ' The four table buttons differ only in these three values, and the table in each query
        ' matches its tablename.
        RulesScreen.pageType = "rules"
        RulesScreen.sqlString = "SELECT * FROM rules ORDER BY Rulename;"
        RulesScreen.tablename = "rules"
        ' ShowDialog blocks until the editor closes, so Me.Show runs only then and one window
        ' stays visible at a time.
        Me.Hide()
        RulesScreen.ShowDialog()
        Me.Show()
    End Sub


    Private Sub btn_Tables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Tables.Click
        ' perform a simple error check - has db been selected?
        If (Not tb_CurrentDB.Text.ToUpper.EndsWith(".MDB")) Then
            MessageBox.Show("Please select/enter the full path to the PNRWatcher MDB file you wish to edit", "Incorrect Path", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' if we reach here then continue to tables window
        Dim TablesScreen As New mainRuleScreen
        TablesScreen.pageType = "tables"
        TablesScreen.sqlString = "SELECT * FROM lookUpTables ORDER BY LookUpTableName;"
        TablesScreen.tablename = "lookUpTables"
        Me.Hide()
        TablesScreen.ShowDialog()
        Me.Show()
    End Sub

    Private Sub Btn_Departments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Department.Click
        ' perform a simple error check - has db been selected?
        If (Not tb_CurrentDB.Text.ToUpper.EndsWith(".MDB")) Then
            MessageBox.Show("Please select/enter the full path to the PNRWatcher MDB file you wish to edit", "Incorrect Path", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' if we reach here then continue to Department window
        Dim deptsScreen As New mainRuleScreen
        deptsScreen.pageType = "departments"
        deptsScreen.sqlString = "SELECT * FROM Departments ORDER BY Department;"
        deptsScreen.tablename = "Departments"
        Me.Hide()
        deptsScreen.ShowDialog()
        Me.Show()
    End Sub

    Private Sub btn_users_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_users.Click
        ' perform a simple error check - has db been selected?
        If (Not tb_CurrentDB.Text.ToUpper.EndsWith(".MDB")) Then
            MessageBox.Show("Please select/enter the full path to the PNRWatcher MDB file you wish to edit", "Incorrect Path", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' if we reach here then continue to users window
        Dim usersScreen As New mainRuleScreen
        usersScreen.pageType = "users"
        usersScreen.sqlString = "SELECT * FROM Users ORDER BY UserName;"
        usersScreen.tablename = "users"
        Me.Hide()
        usersScreen.ShowDialog()
        Me.Show()
    End Sub


    Private Sub btn_Configuration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Configuration.Click
        ' Unlike the table buttons, this opens without the .mdb path check.
        Dim frmConfig As New Config
        Me.Hide()
        frmConfig.ShowDialog()
        Me.Show()
    End Sub

    Private Sub btn_selectDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_selectDB.Click
        Dim objectFD As New OpenFileDialog
        With objectFD
            .Title = "Please select the PNR Watcher database you wish to edit"
            .Filter = "PNR Watcher Database (*.mdb)|*.mdb"

            ' Only an OK result changes anything; cancelling leaves both the text box and the
            ' config file as they were.
            If (.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                tb_CurrentDB.Text = .FileName
                ' The new path is saved to the config file before the database check runs.
                Call SaveConfigXML()
                Call CheckAndUpdateDatabase()
            End If
        End With
    End Sub

    Private Sub StartUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        configXML = New XmlDocument
        ' XmlDocument.Load throws if the file is missing, and SelectSingleNode returns Nothing
        ' when DBPath is absent, so reading InnerText would then throw.
        configXML.Load(ConfigLocation)
        tb_CurrentDB.Text = configXML.SelectSingleNode("//PNRWatcher/DBPath").InnerText
        ' This runs at every start-up, even when the stored path fails the .mdb test.
        Call CheckAndUpdateDatabase()
    End Sub

    Private Sub SaveConfigXML()
        ' save config
        configXML.SelectSingleNode("//PNRWatcher/DBPath").InnerText = tb_CurrentDB.Text
        configXML.Save(ConfigLocation)
    End Sub

    Private Sub tb_CurrentDB_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_CurrentDB.Leave
        ' Typed paths are saved without the .mdb check, so any text in the box is stored.
        Call SaveConfigXML()
    End Sub

    Private Sub CheckAndUpdateDatabase()
        ' A new dbFunctions is created for each check, so nothing is kept from one check to the
        ' next.
        Dim dbf As New dbFunctions
        dbf.CheckAndUpdateDatabase()
    End Sub

    Private Sub lblVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblVersion.Click
        ' Opens the release notes page in the default browser.
        System.Diagnostics.Process.Start("https://helpdesk.example/articles/pnr-watcher-release-notes")
    End Sub
End Class
