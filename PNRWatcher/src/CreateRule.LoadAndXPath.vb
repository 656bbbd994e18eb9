' Sets up the rule editor form and converts rule conditions between two forms. On load it reads a
' search-options XML document from the application folder into a tree view and fills the
' department and lookup-table lists from the database. In edit mode it then copies the stored
' rule's condition, dates, actions and audit details into the controls. Conditions move between a
' space-separated token notation (<Element> names, bracketed operators such as [=], [!C] or [T],
' quoted values, and/or, brackets) and an XPath string: GetXpath builds the XPath, and RevertXPath
' turns an XPath back into tokens. Both methods resolve elements through the xmlDoc field, so it
' must be loaded first. GetXpath keeps pending closing brackets in shared flags that
' CheckForClosingBrackets writes out and clears, and ValidateXpath checks a finished expression
' with the XPath2 library.
Imports System.Xml
Imports System.Text.RegularExpressions
Imports Wmhelp.XPath2
Imports DatabaseHandler

Partial Public Class CreateRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: xmlDoc has to be loaded before RevertXPath runs further down in edit
    ''' mode, because that method maps XPath text back to element names through it. Create mode only
    ''' sets defaults. Any other screenMode value is treated as editing an existing rule, whose
    ''' values are read from mainRuleScreen.ruleData.
    ''' </summary>
    Private Sub CreateRule_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' The options file is read from the executable's folder. If it is missing or malformed,
        ' Load throws here and none of the rest of this handler runs.
        xmlDoc.Load(Application.StartupPath & "\bfSearchOptions.xml")

        'load the xml data into the treeview
        LoadTreeView(xmlDoc.OuterXml, tree_BFStructure)

        '***********************************************************************************
        'SQL and string declarations
        '***********************************************************************************
        Dim strSql1 As String, _
            strSql2 As String, _
            dsLookup As DataSet

        ' Both queries read a single column with no filter. Department names feed lb_Department,
        ' and lookup-table names feed the two table combo boxes.
        strSql1 = "SELECT " & _
                  "Departments.Department " & _
                  "FROM Departments" & _
                  ";"

        strSql2 = "SELECT " & _
                  "lookUpTables.LookUpTableName " & _
                  "from lookUpTables" & _
                  ";"
        '***********************************************************************************

        '***********************************************************************************
        'Loads up the information from the DB
        '***********************************************************************************
        Dim dbHandler As New dbFunctions
        ' The second argument is the same name the code below uses to read a table from each
        ' DataSet ("Department" and "LookUpTableName"), so the two must be kept in step.
        dsLookup = dbHandler.getDataFromDB(strSql1,
                                           "Department",
                                           Nothing,
                                           False)
        tablesDS = dbHandler.getDataFromDB(strSql2,
                                           "LookUpTableName",
                                           Nothing,
                                           False)
        dbHandler = Nothing  'dispose of the dbHandler object
        '***********************************************************************************

        '***********************************************************************************
        'load the departments data into the list box 
        '***********************************************************************************
        lb_Department.DataSource = dsLookup.Tables("Department")
        ' DisplayMember and ValueMember both name the Department column, so SelectedValue yields
        ' the department name itself rather than a key.
        lb_Department.DisplayMember = "Department"
        lb_Department.ValueMember = "Department"
        '***********************************************************************************

        'populate my table combo box
        Dim dtLookUpTableName As DataTable
        ' The table combo boxes are bound only when the result holds a LookUpTableName table.
        ' Otherwise they keep whatever the designer gave them.
        If tablesDS.Tables.Contains("LookUpTableName") Then
            dtLookUpTableName = tablesDS.Tables("LookUpTableName")
            ' Binding to a DataTable goes through its DefaultView, so this sort makes both bound
            ' combo boxes list the names alphabetically.
            dtLookUpTableName.DefaultView.Sort = "LookUpTableName ASC"
            cb_TableNames.DataSource = dtLookUpTableName
            cb_TableNames.DisplayMember = "LookUpTableName"
            cb_TableNames.ValueMember = "LookUpTableName"
            ' cb_TableNames is bound but hidden from the start. ResetScreen hides it again each
            ' time the condition controls are reset.
            cb_TableNames.Visible = False

            ' With no lookup tables, the trigger combo and its insert button are hidden rather
            ' than shown empty.
            If dtLookUpTableName.Rows.Count > 0 Then
                ' This combo binds to the same DataTable as cb_TableNames, within the same form
                ' BindingContext. The two therefore share one CurrencyManager, and moving the
                ' selection in one moves it in the other.
                cbTableNamesForTrigger.DataSource = dtLookUpTableName
                cbTableNamesForTrigger.DisplayMember = "LookUpTableName"
                cbTableNamesForTrigger.ValueMember = "LookUpTableName"
            Else
                cbTableNamesForTrigger.Visible = False
                btnInsertTableName.Visible = False
            End If
        End If

        'set the comparison operator
        cb_Operators.SelectedIndex = 0

        ' Create mode leaves every field blank apart from the defaults set here. The edit branch
        ' assumes mainRuleScreen.ruleData has been filled.
        If screenMode = "Create" Then
            'set the tree in focus
            tree_BFStructure.Select()

            'set the action type drop downs
            cb_ActionType1.SelectedIndex = 0
            cb_ActionType2.SelectedIndex = 0
            cb_ActionType3.SelectedIndex = 0
        Else
            ' Expert rules are shown as raw XPath on the expert tab and never pass through
            ' RevertXPath. Every other rule is converted back into token notation for the wizard
            ' box.
            If mainRuleScreen.ruleData.expert = True Then
                '  Select the expert tab, and pass the xPath
                tc_Construction.SelectedTab = tp_Expert
                rtb_xPath.Text = mainRuleScreen.ruleData.xPath
            Else
                'convert the xPath back into an english expression

                txt_RuleCondition.Text = RevertXPath(mainRuleScreen.ruleData.xPath)

            End If

            txt_Description.Text = mainRuleScreen.ruleData.description
            txt_RuleName.Text = mainRuleScreen.ruleData.rulename
            txt_Priority.Text = mainRuleScreen.ruleData.priority

            txt_EntryTriggers.Text = mainRuleScreen.ruleData.triggers
            'check to see if the dates are set. If they are, pass to the form, otherwise, set a default
            'first the rule start
            If mainRuleScreen.ruleData.ruleStart.Date <> Date.MinValue.Date Then
                dtpRuleFrom.Value = mainRuleScreen.ruleData.ruleStart.Date
            Else
                dtpRuleFrom.Value = Date.Now
            End If

            'the end date is more complex, there are 3 possibilities:
            '1) Empty - the never expires toggle click is set
            '2) The maximum date - the never expires click is set
            '3) Actual date - The never expires click is left unchecked and the date is passed to the form
            'so to do the checks

            If mainRuleScreen.ruleData.ruleEnd.Date <> Date.MinValue.Date And mainRuleScreen.ruleData.ruleEnd.Date <> Date.MaxValue.Date Then
                'here we can just fill in the value accordingly
                dtpRuleTo.Value = mainRuleScreen.ruleData.ruleEnd.Date
                chkBoxNeverExpires.Checked = False
            Else
                ' In both never-expires cases (date part equal to Date.MinValue or Date.MaxValue),
                ' dtpRuleTo keeps the value it already had. Only the check box records the state.
                chkBoxNeverExpires.Checked = True
            End If

            ' This is the same Add/And/Or enabled state that ResetScreen sets, applied here
            ' because a loaded condition is already present in txt_RuleCondition.
            btn_Add.Enabled = False
            btn_And.Enabled = True
            btn_Or.Enabled = True
            '********************** Filling in the action choices *****************************


            cb_ActionType1.SelectedItem = mainRuleScreen.ruleData.action1
            'set the visibility of the fields to be shared
            If mainRuleScreen.ruleData.action1 <> "Select Action..." Then

                ' this will populate the action args into the right place

                If mainRuleScreen.ruleData.action1Secret IsNot Nothing Then
                    ' When no secret flag is stored for a slot, the check box keeps its designer
                    ' state.
                    chkSecretAction1.Checked = CBool(mainRuleScreen.ruleData.action1Secret)
                End If
                ' The placeholder "Select Action..." marks an empty slot, so its arguments are not
                ' parsed. Otherwise the slot's own set of controls is passed so
                ' populateCorrectActionFields can fill whichever ones the action type uses.
                populateCorrectActionFields(mainRuleScreen.ruleData.action1,
                                            mainRuleScreen.ruleData.action1args,
                                            txt_ActionArg1,
                                            cb_ActionList1,
                                            txt_Action1AppArgs,
                                            cb_TableList1,
                                            chkOpenMaximised1,
                                            chkToScreen1,
                                            txt_InputFormat1)
            End If

            ' Slot two follows the same steps as slot one, using its own secret flag and its own
            ' controls.
            cb_ActionType2.SelectedItem = mainRuleScreen.ruleData.action2
            'set the visibility of the fields to be shared
            If mainRuleScreen.ruleData.action2 <> "Select Action..." Then
                If mainRuleScreen.ruleData.action2Secret IsNot Nothing Then
                    chkSecretAction2.Checked = CBool(mainRuleScreen.ruleData.action2Secret)
                End If
                populateCorrectActionFields(mainRuleScreen.ruleData.action2,
                                            mainRuleScreen.ruleData.action2args,
                                            txt_ActionArg2,
                                            cb_ActionList2,
                                            txt_Action2AppArgs,
                                            cb_TableList2,
                                            chkOpenMaximised2,
                                            chkToScreen2,
                                            txt_InputFormat2)
            End If

            ' Slot three follows the same steps, with the controls numbered 3.
            cb_ActionType3.SelectedItem = mainRuleScreen.ruleData.action3
            'set the visibility of the fields to be shared
            If mainRuleScreen.ruleData.action3 <> "Select Action..." Then
                If mainRuleScreen.ruleData.action3Secret IsNot Nothing Then
                    chkSecretAction3.Checked = CBool(mainRuleScreen.ruleData.action3Secret)
                End If
                populateCorrectActionFields(mainRuleScreen.ruleData.action3,
                                            mainRuleScreen.ruleData.action3args,
                                            txt_ActionArg3,
                                            cb_ActionList3,
                                            txt_Action3AppArgs,
                                            cb_TableList3,
                                            chkOpenMaximised3,
                                            chkToScreen3,
                                            txt_InputFormat3)
            End If

            'now we must fill in the information for the createdBy and Modified
            If mainRuleScreen.ruleData.ruleCreation <> DateTime.MinValue Then
                ' A creation date equal to DateTime.MinValue means no audit data is stored, so the
                ' label is left as designed. A null or empty creator name is shown as "Unknown".
                Dim strCreatedBy As String = mainRuleScreen.ruleData.ruleCreatedBy
                If String.IsNullOrEmpty(mainRuleScreen.ruleData.ruleCreatedBy) Then
                    strCreatedBy = "Unknown"
                End If
                ' The format puts the day first and uses a 24-hour clock with minutes, so a
                ' mid-afternoon time shows as 14:07 rather than 2:07 PM.
                lblRuleCreationDate.Text = String.Format("Rule Created : {0} by {1}",
                                                         mainRuleScreen.ruleData.ruleCreation.ToString("dd/MM/yyyy HH:mm"),
                                                         strCreatedBy)
            End If

            If mainRuleScreen.ruleData.ruleModified <> DateTime.MinValue Then
                ' Unlike the creation label, an empty modifier name is not replaced, so the text
                ' ends with "by " followed by nothing.
                lblRuleModifiedDate.Text = String.Format("Rule Modified : {0} by {1}",
                                                         mainRuleScreen.ruleData.ruleModified.ToString("dd/MM/yyyy HH:mm"),
                                                         mainRuleScreen.ruleData.ruleModifiedBy
                                                         )
            End If

        End If

    End Sub

    ''' <summary>
    ''' Stored action arguments are one string whose fields are separated by the literal "?#?". This
    ''' splits that string according to the action type and writes each piece into the control that
    ''' shows it. Controls the type does not use are left untouched. An action type not listed in
    ''' any Case changes nothing at all.
    ''' </summary>
    Private Sub populateCorrectActionFields(ByVal selectedDrop As String,
                                                ByVal Args As String,
                                                ByVal txt_ActionArg As TextBox,
                                                ByVal cb_ActionList As ComboBox,
                                                ByVal txt_ActionAppArgs As TextBox, ByVal cb_TableList As ComboBox,
                                                ByVal chkOpenMaximised As CheckBox, ByVal chkToScreen As CheckBox,
                                                ByVal txt_InputFormat As TextBox)
        Select Case selectedDrop
            ' For these types the first field is the main argument, and the second field is only
            ' scanned for flag words. For example, "notes.txt?#?ToScreen" puts notes.txt in the
            ' text box and ticks only chkToScreen.
            Case "Make Entry", "Display Alert", "Open Web Page", "Open Word Document", "Open Excel Workbook", "Open Other File", "XML Handoff"
                'among other things. In some case there will be more, so split the args for those cases.
                If Args.Contains("?#?") Then
                    ' The question marks are escaped because ? is a regex quantifier; "\?#\?"
                    ' matches the three literal characters. Any fields after the second are
                    ' ignored for these types.
                    Dim ActionArgs() As String = Regex.Split(Args, "\?#\?")
                    txt_ActionArg.Text = ActionArgs(0)
                    ' Flags are found by substring, so any second-field text containing the word
                    ' ticks the box. Boxes are only ever set to True here and are never cleared.
                    If ActionArgs(1).Contains("Maximised") Then
                        chkOpenMaximised.Checked = True
                    End If
                    If ActionArgs(1).Contains("ToScreen") Then
                        chkToScreen.Checked = True
                    End If
                Else
                    txt_ActionArg.Text = Args
                End If

            Case "Launch Application"
                ' Regex.Split returns one element when there is no separator, so index 0 always
                ' exists. For example, "tool.exe?#?-v?#?Maximised" fills the argument box with
                ' tool.exe, the app-args box with -v, and ticks Maximised. Plain "tool.exe" fills
                ' only the first box.
                Dim ActionArgs() As String = Regex.Split(Args, "\?#\?")
                txt_ActionArg.Text = ActionArgs(0)
                If ActionArgs.Length > 1 Then
                    txt_ActionAppArgs.Text = ActionArgs(1)
                End If
                If ActionArgs.Length > 2 Then
                    If ActionArgs(2).Contains("Maximised") Then
                        chkOpenMaximised.Checked = True
                    End If
                End If
            ' txt_ActionAppArgs is reused here to hold the second field, and the third field goes
            ' to txt_InputFormat. Missing trailing fields leave those boxes unchanged.
            Case "Prompt For Input"
                Dim promptArgs() As String = Regex.Split(Args, "\?#\?")
                txt_ActionArg.Text = promptArgs(0)
                If promptArgs.Length > 1 Then
                    txt_ActionAppArgs.Text = promptArgs(1)
                End If
                If promptArgs.Length > 2 Then
                    txt_InputFormat.Text = promptArgs(2)
                End If
            ' The third field picks the lookup table by value in cb_TableList, which must already
            ' be bound for the selection to take.
            Case "Select From Table"
                Dim selectArgs() As String = Regex.Split(Args, "\?#\?")
                txt_ActionArg.Text = selectArgs(0)
                If selectArgs.Length > 1 Then
                    txt_ActionAppArgs.Text = selectArgs(1)
                End If
                If selectArgs.Length > 2 Then
                    cb_TableList.SelectedValue = selectArgs(2)
                End If
            ' This type stores a single choice, so the whole string selects an item in
            ' cb_ActionList without any splitting.
            Case "Stop Cryptic Entry"
                cb_ActionList.SelectedItem = Args
        End Select
    End Sub


    ''' <summary>
    ''' Returns the condition-building controls to their between-clauses state. The operator goes
    ''' back to its first entry and is disabled, the criteria box is disabled, the table picker is
    ''' hidden, Add is disabled, and And/Or are shown and enabled.
    ''' </summary>
    Private Sub ResetScreen()

        'clear cb_Operators back to the empty option
        cb_Operators.SelectedIndex = 0
        cb_Operators.Enabled = False
        'reset the action screen fields
        cb_TableNames.Visible = False
        txt_Criteria.Enabled = False

        'enable the Add, And, Or buttons
        btn_Add.Visible = True
        btn_Add.Enabled = False
        btn_And.Visible = True
        btn_And.Enabled = True
        btn_Or.Visible = True
        btn_Or.Enabled = True
    End Sub
    Private Sub CreateRule_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed
        ' Drops the form-level references to the options document and the lookup DataSet when the
        ' form closes.
        xmlDoc = Nothing
        tablesDS = Nothing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Parses the given XML text and rebuilds the tree from the root element down. Any failure is
    ''' shown in a message box. Because Clear only runs after LoadXml succeeds, a parse error leaves
    ''' the existing tree as it was.
    ''' </summary>
    Private Sub LoadTreeView(xmlString As String, tv_XML As TreeView)

        'protect from the invalid XML
        Try
            Dim xmlDoc As New XmlDocument
            Dim inputNode As XmlNode

            ' This local xmlDoc shadows the form field of the same name. The text is parsed into a
            ' new document here, and the field is not modified.
            xmlDoc.LoadXml(xmlString)

            'clear the node
            tv_XML.Nodes.Clear()
            'add the top element into node
            tv_XML.Nodes.Add(New TreeNode(xmlDoc.DocumentElement.Name))
            ' After Clear the root is the only top-level node, so index 0 is the node just added.
            Dim tNode As TreeNode = tv_XML.Nodes(0)
            inputNode = xmlDoc.DocumentElement
            AddNode(inputNode, tNode)

        Catch ex As XmlException
            MessageBox.Show(ex.Message)
            Return

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return

        End Try
    End Sub

    ''' <summary>
    ''' Recursively mirrors every child of inXmlNode under inTreeNode, one TreeNode per XmlNode and
    ''' in document order. Text and comment nodes are included too, under the names XmlNode gives
    ''' them, such as "#text".
    ''' </summary>
    Private Sub AddNode(ByRef inXmlNode As XmlNode, ByRef inTreeNode As TreeNode)

        Dim xNode As XmlNode
        Dim tNode As TreeNode
        Dim nodeLoop As Integer

        If inXmlNode.HasChildNodes Then
            For nodeLoop = 0 To inXmlNode.ChildNodes.Count - 1
                xNode = inXmlNode.ChildNodes(nodeLoop)
                inTreeNode.Nodes.Add(New TreeNode(xNode.Name))
                ' Children are appended in order to a tree node that started empty, so
                ' Nodes(nodeLoop) is the node just added. This relies on inTreeNode having no
                ' children before the loop starts.
                tNode = inTreeNode.Nodes(nodeLoop)
                AddNode(xNode, tNode)

            Next

        Else
            inTreeNode.Text = inXmlNode.Name
        End If



    End Sub

    ''' <summary>
    ''' Splits the XPath into space-separated words and walks them left to right, producing the
    ''' token notation that GetXpath reads. inNot is set by "not(" so that the next operator token
    ''' gains a "!" prefix. inCt marks an open contains( or matches( so that its closing ")" is
    ''' absorbed instead of copied. Element paths become &lt;Name&gt; by finding the xmlDoc element
    ''' whose xpath attribute equals the path text. The text is wrapped in double quotes when it
    ''' contains an apostrophe, and a failed match throws into the Catch.
    ''' </summary>
    Private Function RevertXPath(ByVal xpath As String) As String
        'here we will take a constructed xPath and revert it back to the rule condition nomenclature
        Try


            'loop through each word and check for each condition

            Dim cryptic As String
            Dim counter As Integer
            Dim inNot As Boolean = False
            Dim inCt As Boolean = False
            Dim closeAttributeOnLoop As Boolean = False
            Dim countOnLoop As Boolean = False

            ' GetXpath puts spaces around every part it writes, so splitting on one space
            ' separates them. Doubled spaces yield empty words, which are skipped. For example, "
            ' //X [.=  ""abc"" ]" splits into "", "//X", "[.=", "", the quoted value and "]", and
            ' comes back as <X> [=] "abc".
            Dim words() As String = xpath.Replace(vbLf, "").Split(" ")

            For counter = 0 To words.Length - 1
                If words(counter) = "(" Then
                    ' A "]" is skipped because GetXpath regenerates every closing bracket from the
                    ' operator token, and empty words carry nothing.
                    cryptic += "( "
                ElseIf words(counter) = "]" Then
                ElseIf words(counter) = "" Then
                ElseIf words(counter) = ")" Then
                    ' A ")" is copied only when no not( or contains/matches is open. Otherwise it
                    ' closes that construct and clears the innermost flag: inCt first, then inNot.
                    ' For example, " not( //X [contains(.,  "a" ) ] )" becomes <X> [!C] "a" — the
                    ' first ")" clears inCt and the last clears inNot.
                    If inNot = False And inCt = False Then
                        'it is a closing bracket of a second level or more
                        cryptic += ") "
                    ElseIf inNot = True And inCt = True Then
                        inCt = False
                    ElseIf inNot = True And inCt = False Then
                        inNot = False
                    ElseIf inNot = False And inCt = True Then
                        inCt = False
                    End If


                ElseIf words(counter) = "not(" Then
                    ' Nothing is written for "not(". It only sets inNot, which stays set until its
                    ' matching ")" and makes the following operator, table or existence token
                    ' carry "!".
                    inNot = True


                ElseIf words(counter) = "and" Or words(counter) = "or" Then
                    ' Connectors are copied unchanged, keeping their place between clauses.
                    cryptic += words(counter) + " "

                ElseIf words(counter).StartsWith("[.") Then
                    '[. character strings
                    Select Case words(counter)
                        ' Comparisons map one-to-one back to bracketed operators and ignore inNot,
                        ' because GetXpath never wraps a comparison in not(. A "[." word not
                        ' listed here produces no output.
                        Case "[.="
                            cryptic += "[=] "
                        Case "[.!="
                            cryptic += "[!=] "
                        Case "[.>"
                            cryptic += "[>] "
                        Case "[.>="
                            cryptic += "[>=] "
                        Case "[.<"
                            cryptic += "[<] "
                        Case "[.<="
                            cryptic += "[<=] "
                    End Select

                ElseIf words(counter).StartsWith("[contains(.,") Then
                    ' Setting inCt tells the ")" branch that the next closing bracket belongs to
                    ' contains( and must not be copied.
                    inCt = True
                    cryptic += "["
                    If inNot Then
                        cryptic += "!"
                    End If
                    cryptic += "C] "
                ElseIf words(counter).StartsWith("[matches(.,") Then
                    inCt = True
                    cryptic += "["
                    If inNot Then
                        cryptic += "!"
                    End If
                    cryptic += "P] "

                ElseIf words(counter).StartsWith("[""$") Then
                    'it is a table
                    cryptic += "["
                    ' A table test arrives as one word, such as ["$Codes$"], because GetXpath
                    ' writes the brackets directly against the name. [T] or [!T] is written first,
                    ' followed by the name.
                    If inNot Then
                        cryptic += "!"
                    End If
                    cryptic += "T] "
                    'find the table name
                    Dim tablename As Match = Regex.Match(words(counter), "\$.*\$")
                    ' The greedy pattern takes everything from the first $ to the last, so
                    ' ["$Codes$"] yields $Codes$, which is re-quoted as "$Codes$", the form
                    ' GetXpath expects.
                    cryptic += """" + tablename.Value + """" + " "
                ElseIf words(counter).StartsWith("""/") Then
                    'it is a regular expression value
                    cryptic += words(counter) + " "
                ElseIf words(counter).StartsWith("""") Then
                    'it is a value
                    cryptic += words(counter) + " "
                    ' A value containing spaces is spread over several words, such as "New and
                    ' York", so words are appended until one ends with a quote. A word that is a
                    ' lone quote both starts and ends with one, so the method steps past it first;
                    ' otherwise the loop would stop on the opening quote itself.
                    If words(counter) = """" Then
                        counter += 1
                        cryptic += words(counter) + " "
                        While Not words(counter).EndsWith("""")
                            counter += 1
                            cryptic += words(counter) + " "
                        End While
                    Else
                        While Not words(counter).EndsWith("""")
                            counter += 1
                            cryptic += words(counter) + " "
                        End While
                    End If
                Else
                    'next it must be an action, or a compound action, either way we need to stop it when it is done
                    Dim attribute As String = ""
                    ' VB evaluates And before Or, so this test reads: (the word has "[" after its
                    ' first character but no "[@", or it starts with "(("), and in either case it
                    ' does not start with "count". Such element paths can contain spaces, so
                    ' several words are gathered into one attribute string.
                    If (words(counter).IndexOf("[") > 0 And words(counter).IndexOf("[@") < 0 Or
                        words(counter).StartsWith("((")) And words(counter).StartsWith("count") = False Then
                        'it is an action with attributes
                        'loop from here until it has reached a [" or [. or [c or [m or ]
                        Do
                            ' Do…Loop Until runs the body before testing, so the starting word is
                            ' always taken. OrElse stops the test before words(counter) is read
                            ' once counter reaches words.Length.
                            attribute += words(counter) + " "
                            counter += 1
                        Loop Until counter = words.Length OrElse
                            (words(counter).StartsWith("[.") Or
                            words(counter).StartsWith("[c") Or
                            words(counter).StartsWith("[""$") Or
                            words(counter).StartsWith("[m") Or
                            words(counter) = "]" Or
                            words(counter - 1).EndsWith("))"))
                        attribute = attribute.TrimEnd(" "c) 'get rid of the last space
                        ' Stepping back one means the For loop's increment lands on the word that
                        ' stopped gathering, such as "[.=", and that word is then handled
                        ' normally.
                        counter -= 1
                    Else
                        'here it is just an action
                        attribute = words(counter)
                        ' For a count path GetXpath writes a bare operator, as in " count(//X) >
                        ' ""2""". countOnLoop makes the word after the element, ">", come out
                        ' bracketed as [>], giving <Cnt> [>] "2".
                        If attribute.StartsWith("count(") Then
                            'we need this to be checked next loop
                            countOnLoop = True
                        End If
                    End If
                        'here we find the XML annotation for the action
                        cryptic += "<" + xmlDoc.SelectSingleNode("//*[@xpath=" + If(attribute.Contains("'"), """" + attribute + """", "'" + attribute + "'") + "]").Name + "> "
                        ' An element with no operator after it is an existence test. This is the
                        ' case when it is the last word, or when the next word is not bracketed,
                        ' such as and, or, or ")". For example, " //X and //Y" becomes <X> [E] and
                        ' <Y> [E], and " not( //X )" becomes <X> [!E].
                        If counter = words.Length - 1 Then
                            closeAttributeOnLoop = True
                        ElseIf (Not words(counter + 1).StartsWith("[") Or words(counter + 1) = "and" Or words(counter + 1) = "or") And Not countOnLoop Then
                            'it means that the action is the last part, so there is no condition. Thus we need to close off the attribute on the next loop
                            closeAttributeOnLoop = True
                        End If

                        'need to work out what gets inserted into the cryptic 
                        If closeAttributeOnLoop Then
                            cryptic += "["
                            If inNot Then
                                cryptic += "!"
                            End If
                            cryptic += "E] "
                            closeAttributeOnLoop = False
                        End If

                        If countOnLoop Then
                            'needs to have the next argument automatically attached to the count
                            counter += 1
                            ' The word following a count path is its comparison operator, taken
                            ' here and skipped by advancing the counter.
                            cryptic += "[" + words(counter) + "] "
                            countOnLoop = False
                        End If


                End If
            Next
            'end loop

            RevertXPath = cryptic
        Catch
            ' RevertXPath is never assigned on this path, so the function returns Nothing and the
            ' Load handler sets the wizard box to empty text. The raw XPath is placed on the
            ' expert tab instead.
            MessageBox.Show("The wizard is unable to interpret the rule, please edit in expert mode",
                                "Expert Mode Required",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
            tc_Construction.SelectedTab = tp_Expert
            rtb_xPath.Text = xpath
        End Try


    End Function

    ''' <summary>
    ''' xPath holds the path of the most recent &lt;Element&gt; token, with a leading space, and the
    ''' next operator token uses it. That order is required: element, then operator, then quoted
    ''' value. countXpath, closeAttribute, closeOperator, closeContains, closeNotContains,
    ''' closeTable and closeNotTable are form fields. They are set here and written out and cleared
    ''' by CheckForClosingBrackets once a value completes a clause. A word matching no pattern, such
    ''' as an unquoted number, is dropped.
    ''' </summary>
    Private Function GetXpath() As String
        'This is the main method of converting the Rule conditions  into valid xPath.
        'It works by checking each string for certain patterns, when identified vwith variable closeOperator
        'determining whether a closing bracket is necessary. Some of the more complex patterns are checked by 
        'a separate subroutine to avoid duplication of code.

        Dim xPath As String

        'firstly check to see if there is anything there at all.
        If txt_RuleCondition.Text = "" Then Return ""

        Dim returnStr As String = String.Empty

        ' Splitting on single spaces means doubled spaces produce empty words, which match no
        ' branch and add nothing.
        Dim words() As String = txt_RuleCondition.Text.Split(" ")

        For counter As Integer = 0 To words.Length - 1
            If words(counter) = "(" Or words(counter) = ")" Then
                '*************************************************************************************************
                ' Handle brackets
                '*************************************************************************************************
                returnStr &= " " + words(counter)
            ElseIf words(counter) = "and" Or words(counter) = "or" Then
                '*************************************************************************************************
                'Handle and / or
                '*************************************************************************************************
                returnStr &= " " + words(counter)
            ElseIf words(counter).StartsWith("""$") And words(counter).EndsWith("$""") Then
                '*************************************************************************************************
                'Handle Table lookup (simple)
                '*************************************************************************************************
                returnStr &= words(counter)
                ' The table name is appended with no leading space, straight after the " [" that
                ' [T] or [!T] wrote, so it ends up as one word such as ["$Codes$"] that
                ' RevertXPath recognises. The pending flags then add "]", plus " )" for the
                ' negated form.
                returnStr &= CheckForClosingBrackets()
            ElseIf words(counter).StartsWith("""/") And words(counter).EndsWith("/""") Then
                '*************************************************************************************************
                'Handle Regular Expression value (simple)
                '*************************************************************************************************
                returnStr &= words(counter)
                ' The regex value follows the " [matches(., " text that [P] wrote. The pending
                ' flags then add " )" and " ]", giving " //X [matches(., ""/a/"" ) ]".
                returnStr &= CheckForClosingBrackets()

            ElseIf words(counter).StartsWith("""") Then
                '*************************************************************************************************
                'Handle value (complex)
                '*************************************************************************************************
                returnStr &= " " + words(counter)
                'loop corresponds to the walkthrough in the value series below
                If words(counter) = """" Then
                    ' Text such as " ab" splits into a lone quote and ab". Stepping past the lone
                    ' quote keeps the loop below from stopping on the opening quote.
                    counter += 1
                    returnStr &= " " + words(counter)
                End If
                ' A value with spaces, such as "New York", arrives as "New and York". Words are
                ' appended until one ends with a quote, so the closing quote must be present.
                While Not words(counter).EndsWith("""")
                    counter += 1
                    returnStr &= " " + words(counter)
                End While
                returnStr &= CheckForClosingBrackets()

            ElseIf words(counter).StartsWith("[") And words(counter).EndsWith("]") Then
                '*************************************************************************************************
                'Main Compsite of each action
                'Handle operator / xpath / value
                '*************************************************************************************************
                Select Case words(counter)
                    ' A count( path yields a number, so it is compared directly with a bare
                    ' operator and countXpath is consumed. Any other path gets a [.= predicate,
                    ' and closeOperator supplies its " ]" after the value.
                    Case "[=]"
                        '*************************************************************************************************
                        ' Handle comparison "equals to"
                        '*************************************************************************************************
                        If countXpath Then
                            'if count xPath then output " ="
                            returnStr &= xPath + " = "
                            countXpath = False
                        Else
                            returnStr &= xPath + " [.= "
                            closeOperator = True
                        End If

                    Case "[!=]"
                        '*************************************************************************************************
                        ' Handle comparison Not Equals
                        '*************************************************************************************************
                        If countXpath Then
                            returnStr &= xPath + " != "
                            countXpath = False
                        Else
                            returnStr &= xPath + " [.!= "
                            closeOperator = True
                        End If

                    ' An existence test is just the path. Clearing closeOperator and calling
                    ' CheckForClosingBrackets at once writes out any element bracket still
                    ' pending, because no value token follows.
                    Case "[E]"
                        '*************************************************************************************************
                        ' Handle to check Exists
                        '*************************************************************************************************
                        closeOperator = False
                        returnStr &= xPath & CheckForClosingBrackets()

                    ' The path and its pending brackets are wrapped in not(, which RevertXPath
                    ' reads back as [!E].
                    Case "[!E]"
                        '*************************************************************************************************
                        'Handle to check if does NOT exist
                        '*************************************************************************************************

                        closeOperator = False
                        'negation is natively handled by XPath
                        returnStr &= " not(" + xPath & CheckForClosingBrackets() & " )"

                    ' closeContains later writes the " )" of contains( and closeOperator the " ]"
                    ' of the predicate, giving " //X [contains(.,  ""a"" ) ]" once the value
                    ' arrives.
                    Case "[C]"
                        '*************************************************************************************************
                        ' Handle Contains
                        '*************************************************************************************************
                        returnStr &= xPath + " [contains(., "
                        closeContains = True
                        closeOperator = True

                    ' closeNotContains writes " ) ]", then any element bracket, then the " )" of
                    ' not(. closeOperator is cleared because its " ]" is already part of that
                    ' sequence.
                    Case "[!C]"
                        '*************************************************************************************************
                        'Handle Does Not Contains
                        '*************************************************************************************************
                        returnStr &= " not(" + xPath + " [contains(., "
                        closeNotContains = True
                        closeOperator = False

                    ' The predicate is opened here and left open; the table-value branch writes
                    ' the name and closeTable then adds the "]".
                    Case "[T]"
                        '*************************************************************************************************
                        'Handle Table look up
                        '*************************************************************************************************
                        returnStr &= xPath + " ["
                        closeTable = True

                    Case "[!T]"
                        '*************************************************************************************************
                        'Handle to check Not in Table
                        '*************************************************************************************************
                        returnStr &= " not(" + xPath + " ["
                        closeNotTable = True

                    ' Regex tests reuse the contains flags because matches( closes with the same "
                    ' )" and " ]".
                    Case "[P]"
                        '*************************************************************************************************
                        'Handle Regular expression
                        '*************************************************************************************************
                        returnStr &= xPath + " [matches(., "
                        closeContains = True
                        closeOperator = True

                    Case "[!P]"
                        '*************************************************************************************************
                        'Handle Not a regular expression
                        '*************************************************************************************************
                        returnStr &= " not(" + xPath + " [matches(., "
                        closeNotContains = True
                        closeOperator = False

                    ' The ordering operators follow the same count/predicate split as [=]. For
                    ' example, a count path gives " count(//X) > " and any other path gives " //X
                    ' [.> ".
                    Case "[>]"
                        '*************************************************************************************************
                        ' Handle is Greater Than
                        '*************************************************************************************************
                        If countXpath Then
                            returnStr &= xPath + " > "
                            countXpath = False
                        Else
                            returnStr &= xPath + " [.> "
                            closeOperator = True
                        End If

                    Case "[>=]"
                        '*************************************************************************************************
                        ' Handle is Greater than or Equal to
                        '*************************************************************************************************
                        If countXpath Then
                            returnStr &= xPath + " >= "
                            countXpath = False
                        Else
                            returnStr &= xPath + " [.>= "
                            closeOperator = True
                        End If

                    Case "[<]"
                        '*************************************************************************************************
                        ' Handle is Less than
                        '*************************************************************************************************
                        If countXpath Then
                            returnStr &= xPath + " < "
                            countXpath = False
                        Else
                            returnStr &= xPath + " [.< "
                            closeOperator = True
                        End If

                    Case "[<=]"
                        '*************************************************************************************************
                        ' Handle is Less than or Equal to
                        '*************************************************************************************************
                        If countXpath Then
                            returnStr &= xPath + " <= "
                            countXpath = False
                        Else
                            returnStr &= xPath + " [.<= "
                            closeOperator = True
                        End If

                End Select

            ElseIf words(counter).StartsWith("<") And words(counter).EndsWith(">") Then
                '*************************************************************************************************
                'Handle to find xpath of action 
                '*************************************************************************************************

                'first trim the word to get rid of the <>
                words(counter) = words(counter).Trim("<"c).Trim(">"c)
                'Now select the node
                Dim xPath_Node As XmlNode = xmlDoc.SelectSingleNode("//" + words(counter) + "/@xpath")
                'assign the xpath attribute value to xPath
                xPath = " " + xPath_Node.InnerXml
                'if the word contains "count" then catch it,
                If xPath.IndexOf("count(") > 0 Then
                    ' The <> marks are trimmed, and the element is then found by name anywhere in
                    ' xmlDoc; it must carry an xpath attribute, or reading InnerXml throws.
                    ' IndexOf > 0 works because xPath starts with the added space, so a path
                    ' beginning with count( is found at index 1. A "[" inside the element's own
                    ' path instead sets closeAttribute, which adds one more " ]" when the clause
                    ' closes.
                    countXpath = True
                ElseIf xPath.IndexOf("[") > 0 Then
                    closeAttribute = True
                End If

            End If

        Next

        words = Nothing

        'now the end:
        Return returnStr

    End Function

    ''' <summary>
    ''' Builds the closing text for whichever constructs are pending, in a fixed order: table,
    ''' negated table, contains/matches, negated contains, element bracket, then operator. Each flag
    ''' is cleared as it is used, so a second call made straight after returns "". For example, [!C]
    ''' on an element whose path contains "[" leaves closeNotContains and closeAttribute set, which
    ''' yields " ) ] ] )".
    ''' </summary>
    Private Function CheckForClosingBrackets() As String

        Dim candidate As String = ""

        'table
        If closeTable Then
            candidate &= "]"
            closeTable = False
        End If

        'table negation
        If closeNotTable Then
            candidate &= "]"
            ' In the negated forms the element bracket must close inside not(. It is written here
            ' and cleared, so the general attribute step below does not add it a second time.
            If closeAttribute Then
                candidate &= " ]"
                closeAttribute = False
            End If
            candidate &= " )"
            closeNotTable = False
        End If

        'containers
        If closeContains Then
            candidate &= " )"
            closeContains = False
        End If
        ' contains Negation
        If closeNotContains Then
            candidate &= " ) ]"
            If closeAttribute Then
                candidate &= " ]"
                closeAttribute = False
            End If
            candidate &= " )"
            closeNotContains = False
        End If

        ' attributes
        If closeAttribute Then
            candidate &= " ]"
            closeAttribute = False
        End If

        'equals and non equals operator
        If closeOperator Then
            ' The operator bracket comes last so that it follows any " )" written above, matching
            ' the " [contains(., … ) ]" nesting.
            candidate &= " ]"
            closeOperator = False
        End If

        Return candidate
    End Function

    ''' <summary>
    ''' Text containing PNRBFRetrieve is refused first. The rest is checked by running it as a
    ''' predicate of //PNRBFRetrieve against an empty XmlDocument through the XPath2 extension. An
    ''' empty document has no nodes to match, so the call serves as a syntax check, and any
    ''' exception it raises is reported as invalid syntax.
    ''' </summary>
    Private Function ValidateXpath(xpath As String) As Boolean
        'this routine will validate the Xpath using an empty xml document
        Try
            'firstly test for the non allowed xPath
            If xpath.Contains("PNRBFRetrieve") Then
                ' PNRBFRetrieve is the same name used as the wrapping element in the test below.
                ' Text containing it is refused here and no syntax test is run.
                MessageBox.Show("The xPath cannot contain 'PNRBFRetrieve' as part of the path, please edit and try again",
                                "Invalid",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                Return False
            End If

            Dim doc As New XmlDocument
            ' The XPath2 extension is used because GetXpath can emit matches(), an XPath 2.0
            ' function that the built-in XPath 1.0 engine does not provide.
            doc.XPath2SelectNodes("//PNRBFRetrieve[" & xpath & "]")
        Catch ex As Exception
            MessageBox.Show("The xPath syntax is not valid, please edit and try again",
                           "Invalid",
                           MessageBoxButtons.OK,
                           MessageBoxIcon.Error)
            Return False
        End Try

        ' True is reached only when the name check passes and the test query raises no exception.
        Return True


    End Function
End Class
