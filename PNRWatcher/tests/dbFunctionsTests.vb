Imports DatabaseHandler
Imports Xunit

''' <summary>
''' Tests dbFunctions against a fresh database: CheckAndUpdateDatabase creating and upgrading the
''' schema, UpdateDB saving edits, and getDataFromDB running Jet-style table!column SQL. xUnit
''' builds a new instance for each test, so each test gets its own TestDatabase folder. The database
''' field is declared before db because field initializers run in order, so
''' dbFunctions.ConfigLocation already names this test's settings file when dbFunctions is created.
''' </summary>
Public Class dbFunctionsTests
    Private ReadOnly database As New TestDatabase
    Private ReadOnly db As New dbFunctions

    <Fact>
    Public Sub CheckAndUpdateDatabase_GivesAnEmptyDatabaseTheSchema()
        db.CheckAndUpdateDatabase()
        Assert.Equal(25, db.getDataFromDB("SELECT * FROM rules;", "rules", Nothing, False).Tables("rules").Columns.Count)
        Dim commands = db.getDataFromDB("SELECT * FROM Commands;", "Commands", Nothing, False).Tables("Commands")
        Assert.Equal(12, commands.Columns.Count)
        Assert.Equal(1, commands.Rows.Count)
        ' Run a second time, the update must not seed the Commands row again.
        db.CheckAndUpdateDatabase()
        Assert.Equal(1, db.getDataFromDB("SELECT * FROM Commands;", "Commands", Nothing, False).Tables("Commands").Rows.Count)
    End Sub

    <Fact>
    Public Sub CheckAndUpdateDatabase_AddsTheColumnsAnOlderDatabaseLacks()
        ' An older Users shape without Department, holding one row that the upgrade must keep.
        database.Execute("CREATE TABLE Users (ID INTEGER PRIMARY KEY, UserName TEXT, SON TEXT)")
        database.Execute("INSERT INTO Users (UserName, SON) VALUES ('Ann', 'AB')")
        db.CheckAndUpdateDatabase()
        Dim users = db.getDataFromDB("SELECT * FROM Users;", "Users", Nothing, False).Tables("Users")
        Assert.Equal({"ID", "UserName", "SON", "Department"}, users.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal("Ann", users.Rows(0)("UserName"))
    End Sub

    <Fact>
    Public Sub CheckAndUpdateDatabase_DoesNothingWithoutADatabaseFile()
        ' The settings file still names this path, yet the missing file must not be created.
        IO.File.Delete(database.Path)
        db.CheckAndUpdateDatabase()
        Assert.False(IO.File.Exists(database.Path))
    End Sub

    <Fact>
    Public Sub RowsAddedChangedAndDeleted_Persist()
        db.CheckAndUpdateDatabase()
        Dim sql = "SELECT * FROM Departments ORDER BY Department;"
        Dim data = db.getDataFromDB(sql, "Departments", Nothing, False)
        For Each name In {"Sales", "Accounts", "Support"}
            Dim row = data.Tables("Departments").NewRow
            row("Department") = name
            data.Tables("Departments").Rows.Add(row)
        Next
        db.UpdateDB(data, "Departments", sql)

        data = db.getDataFromDB(sql, "Departments", Nothing, False)
        Assert.Equal({"Accounts", "Sales", "Support"}, data.Tables("Departments").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Department"))))
        ' ORDER BY returns Accounts, Sales, Support, so row 0 is Accounts, renamed here, and row 2
        ' is Support, deleted.
        data.Tables("Departments").Rows(0)("Department") = "Finance"
        data.Tables("Departments").Rows(2).Delete()
        db.UpdateDB(data, "Departments", sql)

        data = db.getDataFromDB(sql, "Departments", Nothing, False)
        Assert.Equal({"Finance", "Sales"}, data.Tables("Departments").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Department"))))
    End Sub

    <Fact>
    Public Sub BangQuery_FindsTheRulesThatUseATable()
        db.CheckAndUpdateDatabase()
        database.Execute("INSERT INTO rules (Rulename, xpath) VALUES ('uses X', 'count(//A[.=$X$]) > 0'), ('uses XY', '//A[.=$XY$]'), ('plain', '//A[.=''X'']')")
        ' Only 'uses X' holds the text $X$: $XY$ does not contain it, and 'plain' has just a
        ' quoted X. rules!xpath is the Jet form of rules.xpath.
        Dim found = db.getDataFromDB("SELECT rules.Rulename FROM rules WHERE rules!xpath LIKE '%$X$%';", "rules", Nothing, False).Tables("rules")
        Assert.Equal({"uses X"}, found.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Sub
End Class
