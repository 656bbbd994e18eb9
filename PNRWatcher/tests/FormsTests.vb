Imports System.Reflection
Imports DatabaseHandler
Imports PNRWatcher
Imports Wmhelp.XPath2
Imports Xunit

''' <summary>
''' Drives the application's forms without a person at the keyboard: each test builds a form, shows
''' it, sets its controls directly, calls its private handlers through Invoke, and then checks the
''' controls or reads the database back. xUnit makes a new instance of the class for each test, so
''' the constructor's database check and update run before every test. The shared Invoke helper is
''' also called from MainRuleScreenTests.
''' </summary>
Public Class FormsTests
    ''' <summary>
    ''' Each test instance gets its own TestDatabase; its Path is what StartUp must show, and its
    ''' Execute seeds rows before a form opens.
    ''' </summary>
    Private ReadOnly database As New TestDatabase

    Public Sub New()
        Call New dbFunctions().CheckAndUpdateDatabase()
    End Sub

    ''' <summary>
    ''' Finds an instance method that is not public by name and calls it with args. A wrong name or
    ''' a public method gives Nothing from GetMethod and then a NullReferenceException, and an
    ''' overloaded name throws AmbiguousMatchException.
    ''' </summary>
    Friend Shared Function Invoke(ByVal target As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    <Fact>
    Public Sub EachForm_OpensAndShowsItsControls()
        ' Setting the shared ruleData first gives the forms an empty RuleClass instead of one left
        ' behind by another test.
        mainRuleScreen.ruleData = New RuleClass
        Dim rules As New mainRuleScreen With {.pageType = "rules", .tablename = "rules", .sqlString = "SELECT * FROM rules ORDER BY Rulename;"}
        For Each form As Form In {New StartUp, New Config, New CreateRule, New MultiLineEditor, New CreateTable, New createUser, rules}
            form.Show()
            ' DoEvents works through the messages queued by Show before the asserts run.
            Application.DoEvents()
            Assert.True(form.Visible)
            Assert.NotNull(form.Icon)
            ' Each form is disposed inside the loop, so none stays open for later forms or tests.
            form.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub StartUp_ShowsTheDatabaseOfTheSettingsFile()
        Using startUpForm As New StartUp
            startUpForm.Show()
            Assert.Equal(database.Path, startUpForm.tb_CurrentDB.Text)
            Assert.True(startUpForm.btn_Configuration.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub RuleBuilder_ConditionTurnsIntoValidXPathAndBack()
        database.Execute("INSERT INTO lookUpTables (LookUpTableName, LookUpTableData) VALUES ('PORTS', 'LHR,JFK')")
        Using rule As New CreateRule
            rule.Show()
            Assert.Equal({"GeneralPNRData", "Names", "AirSegments", "Remarks"}, rule.tree_BFStructure.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            Dim condition = "<RecordLocator> [=] ""ABC123"" and <NumberOfAirSegments> [>] ""1"" and <DepartureAirport> [=] ""LHR"""
            rule.txt_RuleCondition.Text = condition
            Dim xpath As String = Invoke(rule, "GetXpath")
            ' Wrapping the generated predicate in //PNRBFRetrieve[...] and running it with XPath2
            ' on an empty document makes bad syntax throw, even though nothing is matched.
            Call New Xml.XmlDocument().XPath2SelectNodes("//PNRBFRetrieve[" & xpath & "]")
            Assert.True(Invoke(rule, "ValidateXpath", xpath))
            ' TrimEnd is needed because the reverted condition may carry trailing spaces.
            Assert.Equal(condition, CStr(Invoke(rule, "RevertXPath", xpath)).TrimEnd())
            ' A table criterion changed to Exists, which takes no value, keeps no quoted value;
            ' changed back, it takes the table chosen in the list.
            rule.txt_RuleCondition.Text = "<DepartureAirport> [T] ""$PORTS$"""
            ' "<DepartureAirport> " is 19 characters, so Select(19, 3) marks the "[T]" token, and
            ' after the first update it marks "[E]".
            rule.txt_RuleCondition.Select(19, 3)
            rule.cb_Operators.SelectedIndex = 3
            Invoke(rule, "btn_UpdateOp_Click", rule, EventArgs.Empty)
            Assert.Equal("<DepartureAirport> [E]", rule.txt_RuleCondition.Text)
            rule.txt_RuleCondition.Select(19, 3)
            rule.cb_Operators.SelectedIndex = 11
            Invoke(rule, "btn_UpdateOp_Click", rule, EventArgs.Empty)
            Assert.Equal("<DepartureAirport> [T] ""$PORTS$""", rule.txt_RuleCondition.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Config_LoadsTheCommandsRowAndSavesThePatternsEscaped()
        ' The stored patterns are anchored and escaped, and the form is expected to show them
        ' bare: '^\*I' shows as "*I" and '^\:QC$' as ":QC".
        database.Execute("UPDATE Commands SET OtherGalileo = 1, OtherGalileoPattern = '^\*I', NonGalileo = 1, NonGalileoPattern = '^\:QC$', EM = 1")
        Using config As New Config
            config.Show()
            Assert.Equal("*I", config.txt_OtherGal.Text)
            Assert.Equal(":QC", config.txt_NonGal.Text)
            Assert.True(config.chk_EM.Checked)
            ' On save "*r#" must become "^\*R\#": upper-cased, with "*" and "#" escaped and "^"
            ' added in front, while the untouched NonGalileo pattern keeps its "$".
            config.txt_OtherGal.Text = "*r#"
            config.chk_EM.Checked = False
            Invoke(config, "btn_ConfigSave_Click", config, EventArgs.Empty)
        End Using
        Dim commands = New dbFunctions().getDataFromDB("SELECT * FROM Commands;", "Commands", Nothing, False).Tables("Commands").Rows(0)
        Assert.Equal("^\*R\#", commands("OtherGalileoPattern"))
        Assert.Equal("^\:QC$", commands("NonGalileoPattern"))
        Assert.False(CBool(commands("EM")))
    End Sub
End Class
