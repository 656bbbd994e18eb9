Imports System.Reflection
Imports DatabaseHandler
Imports PNRWatcher
Imports Xunit

''' <summary>
''' The jobs of mainRuleScreen and its dialogs, on the stand-in database. The screens' modal
''' dialogs and questions are left to the runs; the dialogs are shown with Show and their handlers
''' called as the screens would.
''' </summary>
Public Class MainRuleScreenTests
    ''' <summary>
    ''' Each test instance has its own TestDatabase, seeded again by the constructor below.
    ''' </summary>
    Private ReadOnly database As New TestDatabase

    Public Sub New()
        Call New dbFunctions().CheckAndUpdateDatabase()
        ' Departments are added in the order Sales, Accounts, which the department tests rely on
        ' for index 1 and for the list order.
        database.Execute("INSERT INTO Departments (Department) VALUES ('Sales'), ('Accounts')")
        ' "LHR alert" sorts before "Names" by Rulename, so it is row 0 of the rules grid. Its
        ' triggers include the table placeholder ($PORTS$), and both department values end in
        ' "?#?".
        database.Execute("INSERT INTO rules (Rulename, xpath, priority, actiontype1, actionargs1, actiontype2, actiontype3, Department, Expert, Comment, Enabled, Persistent, Triggers, actionsecret1, actionsecret2, actionsecret3) " &
                         "VALUES ('LHR alert', ' AirSeg[StartAirp [.=  ""LHR"" ] ]', 3, 'Display Alert', 'Heathrow', 'Select Action...', 'Select Action...', 'Sales?#?', 0, 'Heathrow departures', 1, 0, 'E;($PORTS$);', 0, 0, 0), " &
                         "('Names', ' LNameInfo/LName', 2, 'Display Alert', 'Name', 'Select Action...', 'Select Action...', 'Accounts?#?', 0, '', 1, 0, 'E;', 0, 0, 0)")
    End Sub

    Private Shared Function Open(ByVal pageType As String, ByVal sqlString As String, ByVal tablename As String) As mainRuleScreen
        ' The three properties are set in the initializer, so they are already in place when Show
        ' loads the form.
        Dim screen As New mainRuleScreen With {.pageType = pageType, .sqlString = sqlString, .tablename = tablename}
        screen.Show()
        Return screen
    End Function

    Private Shared Function DataOf(ByVal screen As mainRuleScreen) As DataTable
        ' Reads the screen's private "data" DataSet through reflection. Tests add rows to its
        ' first table the way the screen would after a dialog returns OK.
        Return CType(GetType(mainRuleScreen).GetField("data", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(screen), DataSet).Tables(0)
    End Function

    Private Shared Function Rows(ByVal sql As String) As DataRowCollection
        ' Reads straight from the database, not through a screen, so the asserts see only what
        ' btn_close_Click actually wrote.
        Return New dbFunctions().getDataFromDB(sql, "result", Nothing, False).Tables("result").Rows
    End Function

    <Fact>
    Public Sub Rules_ListShowsTheNamesAndHidesTheDetails()
        Using screen = Open("rules", "SELECT * FROM rules ORDER BY Rulename;", "rules")
            Assert.Equal(2, DataOf(screen).Rows.Count)
            Dim style = screen.dtgrid_rules.TableStyles("rules")
            ' Column 1 (the name) is expected to be visible, and column 2 is hidden by a width of
            ' 0.
            Assert.True(style.GridColumnStyles(1).Width > 0)
            Assert.Equal(0, style.GridColumnStyles(2).Width)
            Assert.Equal("Expiry", style.GridColumnStyles(17).HeaderText)
        End Using
    End Sub

    <Fact>
    Public Sub Rules_RuleSavedByTheWizardPersistsAtFinish()
        mainRuleScreen.ruleData = New RuleClass
        Using rule As New CreateRule
            rule.Show()
            rule.txt_RuleCondition.Text = "<RecordLocator> [=] ""ABC123"""
            rule.txt_RuleName.Text = "Record check"
            rule.txt_Description.Text = "Record locator check"
            ' Clearing first leaves only index 1, which is Accounts, selected; it is saved as
            ' "Accounts?#?".
            rule.lb_Department.ClearSelected()
            rule.lb_Department.SelectedIndex = 1
            ' The Leave handler is called by hand because focus never moves during the test.
            FormsTests.Invoke(rule, "lb_Department_Leave", rule, EventArgs.Empty)
            rule.cb_ActionType1.SelectedItem = "Display Alert"
            rule.txt_ActionArg1.Text = "Found it"
            ' No closing ";" is typed here: verifyscreen appends it, which is why "E;ER;" is
            ' stored.
            rule.txt_EntryTriggers.Text = "E;ER"
            FormsTests.Invoke(rule, "btn_Save_Click", rule, EventArgs.Empty)
            Assert.Equal(DialogResult.OK, rule.DialogResult)
        End Using
        Using screen = Open("rules", "SELECT * FROM rules ORDER BY Rulename;", "rules")
            ' Copies the filled ruleData into a new row, as the screen does after the wizard
            ' returns OK.
            Dim newRow = DataOf(screen).NewRow
            newRow("Rulename") = mainRuleScreen.ruleData.rulename
            newRow("xpath") = mainRuleScreen.ruleData.xPath
            newRow("priority") = mainRuleScreen.ruleData.priority
            newRow("actiontype1") = mainRuleScreen.ruleData.action1
            newRow("actionargs1") = mainRuleScreen.ruleData.action1args
            newRow("Department") = mainRuleScreen.ruleData.department
            newRow("Triggers") = mainRuleScreen.ruleData.triggers
            newRow("actionsecret1") = mainRuleScreen.ruleData.action1Secret
            ' No expiry was set in the wizard, and the value expected back is Date.MaxValue's
            ' date.
            newRow("ruleEnd") = mainRuleScreen.ruleData.ruleEnd.Date
            DataOf(screen).Rows.Add(newRow)
            ' Closing the screen writes the added row to the database, and the asserts below read
            ' it back.
            FormsTests.Invoke(screen, "btn_close_Click", screen, EventArgs.Empty)
        End Using
        Dim saved = Rows("SELECT * FROM rules WHERE Rulename = 'Record check';")(0)
        ' A single wizard condition becomes the relative path GenPNRInfo/RecLoc with a [.=
        ' "ABC123" ] predicate, spaces included.
        Assert.Equal(" GenPNRInfo/RecLoc [.=  ""ABC123"" ]", saved("xpath"))
        Assert.Equal("Accounts?#?", saved("Department"))
        Assert.Equal("E;ER;", saved("Triggers"))
        Assert.Equal("Found it", saved("actionargs1"))
        Assert.Equal(Date.MaxValue.Date, saved("ruleEnd"))
    End Sub

    <Fact>
    Public Sub Rules_EditBringsTheRuleBackIntoTheWizard()
        ' ruleData is filled as it would be from the selected grid row before editing.
        mainRuleScreen.ruleData = New RuleClass With {.rulename = "LHR alert", .xPath = " AirSeg[StartAirp [.=  ""LHR"" ] ]", .priority = "3",
            .action1 = "Display Alert", .action1args = "Heathrow", .action2 = "Select Action...", .action3 = "Select Action...", .triggers = "E;"}
        ' In "Edit" mode the wizard rebuilds its fields from ruleData, turning the stored XPath
        ' back into condition text.
        Using rule As New CreateRule With {.screenMode = "Edit"}
            rule.Show()
            Assert.Equal("<DepartureAirport> [=] ""LHR""", rule.txt_RuleCondition.Text.TrimEnd())
            Assert.Equal("LHR alert", rule.txt_RuleName.Text)
            Assert.Equal("Heathrow", rule.txt_ActionArg1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Rules_ClickingEnabledAndPersistentFlipsThem()
        Using screen = Open("rules", "SELECT * FROM rules ORDER BY Rulename;", "rules")
            ' Columns 13 and 14 are Enabled and Persistent. Each is clicked at the centre of its
            ' cell on row 0 ("LHR alert") with MouseDown then MouseUp, because both handlers take
            ' part in a click.
            For Each column In {13, 14}
                Dim cell = screen.dtgrid_rules.GetCellBounds(0, column)
                Dim click As New MouseEventArgs(MouseButtons.Left, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0)
                FormsTests.Invoke(screen, "dtgrid_rules_MouseDown", screen.dtgrid_rules, click)
                FormsTests.Invoke(screen, "dtgrid_rules_MouseUp", screen.dtgrid_rules, click)
            Next
            ' The grid ends its edit when Finish takes the focus.
            screen.BindingContext(DataOf(screen)).EndCurrentEdit()
            FormsTests.Invoke(screen, "btn_close_Click", screen, EventArgs.Empty)
        End Using
        Dim saved = Rows("SELECT Enabled, Persistent FROM rules WHERE Rulename = 'LHR alert';")(0)
        ' The seed had Enabled 1 and Persistent 0, so one click each flips them to False and True.
        Assert.False(CBool(saved("Enabled")))
        Assert.True(CBool(saved("Persistent")))
    End Sub

    <Fact>
    Public Sub Rules_SearchInvalidCharsAndClearFilterTheList()
        Using screen = Open("rules", "SELECT * FROM rules ORDER BY Rulename;", "rules")
            Dim bad = DataOf(screen).NewRow
            ' The '<' is one of the characters the wizard rejects in a rule name, so the "Invalid
            ' Chars" search should list only this row.
            bad("Rulename") = "Fares < 100"
            DataOf(screen).Rows.Add(bad)
            ' The lower-case "heathrow" matches "LHR alert" only through its comment and action
            ' argument, not its name, so the search is expected to ignore case and to look beyond
            ' Rulename.
            screen.txtFilterPhrase.Text = "heathrow"
            FormsTests.Invoke(screen, "btn_Filter_Click", screen, EventArgs.Empty)
            Assert.Equal({"LHR alert"}, DataOf(screen).DefaultView.Cast(Of DataRowView).Select(Function(r) CStr(r("Rulename"))))
            screen.txtFilterPhrase.Text = "Invalid Chars"
            FormsTests.Invoke(screen, "btn_Filter_Click", screen, EventArgs.Empty)
            Assert.Equal({"Fares < 100"}, DataOf(screen).DefaultView.Cast(Of DataRowView).Select(Function(r) CStr(r("Rulename"))))
            FormsTests.Invoke(screen, "btn_ClearFilter_Click", screen, EventArgs.Empty)
            ' Three rows: the two seeded rules plus the one added in memory.
            Assert.Equal(3, DataOf(screen).DefaultView.Count)
            Assert.Equal("", screen.txtFilterPhrase.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Tables_NewTableIsAcceptedAndSavedAtFinish()
        Using screen = Open("tables", "SELECT * FROM lookUpTables ORDER BY LookUpTableName;", "lookUpTables")
            Using table As New CreateTable With {.existingTableNames = DataOf(screen)}
                table.Show()
                table.tb_Table_Name.Text = "PORTS"
                table.tb_TableData.Text = "LHR" & Environment.NewLine & "JFK"
                FormsTests.Invoke(table, "btn_Save_Click", table, EventArgs.Empty)
                Assert.Equal(DialogResult.OK, table.DialogResult)
                Dim newRow = DataOf(screen).NewRow
                newRow("LookUpTableName") = table.tb_Table_Name.Text
                ' Lines of the data box are joined with commas, giving "LHR,JFK" as the stored
                ' value.
                newRow("LookUpTableData") = String.Join(",", table.tb_TableData.Lines)
                DataOf(screen).Rows.Add(newRow)
            End Using
            ' Searching for "JFK" finds the new table by its data rather than its name.
            screen.txtFilterPhrase.Text = "JFK"
            FormsTests.Invoke(screen, "btn_Filter_Click", screen, EventArgs.Empty)
            Assert.Equal(1, DataOf(screen).DefaultView.Count)
            FormsTests.Invoke(screen, "btn_close_Click", screen, EventArgs.Empty)
        End Using
        Assert.Equal("LHR,JFK", Rows("SELECT LookUpTableData FROM lookUpTables WHERE LookUpTableName = 'PORTS';")(0)(0))
    End Sub

    <Fact>
    Public Sub Users_NewUserWithADepartmentFromTheDatabaseIsSavedAtFinish()
        Using screen = Open("users", "SELECT * FROM Users ORDER BY UserName;", "users")
            Using user As New createUser
                user.Show()
                ' The department list is filled from the Departments table in insertion order.
                Assert.Equal({"Sales", "Accounts"}, user.cb_User_Department.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("Department"))))
                user.tb_User_Name.Text = "Ann Smith"
                user.tb_SignOn.Text = "AS"
                ' SelectedValue is matched against the Department column, so the text "Accounts"
                ' selects that row.
                user.cb_User_Department.SelectedValue = "Accounts"
                FormsTests.Invoke(user, "btn_Save_Click", user, EventArgs.Empty)
                Assert.Equal(DialogResult.OK, user.DialogResult)
                Dim newRow = DataOf(screen).NewRow
                newRow("UserName") = user.tb_User_Name.Text
                newRow("SON") = user.tb_SignOn.Text
                newRow("Department") = user.cb_User_Department.SelectedValue
                DataOf(screen).Rows.Add(newRow)
            End Using
            FormsTests.Invoke(screen, "btn_close_Click", screen, EventArgs.Empty)
        End Using
        ' Users started empty, so row 0 is the user added here.
        Dim saved = Rows("SELECT * FROM Users;")(0)
        Assert.Equal({"Ann Smith", "AS", "Accounts"}, {saved("UserName"), saved("SON"), saved("Department")})
    End Sub
End Class
