' Handles the action rows, file browsing, multi-line editing, trigger table references, department
' selection and saving for the rule editor form, along with the wizard's menu commands for editing
' a rule condition. SwitchActionArgInput takes one action row's controls as parameters, so a
' single routine configures any of the three rows, and the button handlers find their row from the
' last character of the sender's name. Department choices, the XPath and every other field are
' written into mainRuleScreen.ruleData, which is shared with the calling screen, and
' btn_Save_Click is where the whole rule is collected. The wizard builds a plain-text condition in
' txt_RuleCondition of the form <Field> op "value", which the menu handlers take apart again by
' character position.
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports DatabaseHandler

Partial Public Class CreateRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reconfigures one action row whenever its action type changes. Every optional control is
    ''' first hidden or reset, and the Select Case then shows only what the chosen type needs.
    ''' Because the controls arrive as parameters, the same code serves rows 1, 2 and 3.
    ''' </summary>
    Private Sub SwitchActionArgInput(btn_FileExplorerNum As Button, cb_ActionTypeNum As ComboBox, txt_ActionArgNum As TextBox, txt_ActionAppArgs As TextBox, lbl_ActionAppArgs As Label, cb_ActionList As ComboBox, chkActionSecret As CheckBox, cb_TableList As ComboBox, chkOpenMaximised As CheckBox, chkToScreen As CheckBox, lbl_InputFormat As Label, txt_InputFormat As TextBox, btn_MultiLineNum As Button)
        'setup to display other inputs if necessary
        cb_ActionList.Visible = False
        cb_TableList.Visible = False
        lbl_ActionAppArgs.Visible = False
        txt_ActionAppArgs.Visible = False
        txt_ActionArgNum.Multiline = False
        btn_FileExplorerNum.Visible = False
        btn_MultiLineNum.Visible = False
        ' The argument box is cleared on every type change, so any earlier argument is lost when
        ' the user picks a different action type.
        txt_ActionArgNum.Clear()
        txt_ActionArgNum.Visible = True
        txt_ActionArgNum.Focus()
        chkActionSecret.Enabled = True
        chkOpenMaximised.Visible = False
        chkToScreen.Checked = False
        chkToScreen.Visible = False
        lbl_InputFormat.Visible = False
        txt_InputFormat.Visible = False
        ' A type with no matching Case keeps the reset state: a single-line argument box with the
        ' secret checkbox enabled.
        Select Case cb_ActionTypeNum.SelectedItem
            Case Is = "Display Alert"
                txt_ActionArgNum.Multiline = True
                ToolTip1.SetToolTip(txt_ActionArgNum, "Enter the text to display")
                ' Alerts, prompts and table selections always have their secret checkbox forced
                ' off and disabled.
                chkActionSecret.Checked = False
                chkActionSecret.Enabled = False
            Case Is = "Prompt For Input"
                txt_ActionArgNum.Multiline = False
                ToolTip1.SetToolTip(txt_ActionArgNum, "Enter the question to ask the user")
                lbl_InputFormat.Visible = True
                txt_InputFormat.Visible = True
                btn_MultiLineNum.Visible = True
                lbl_ActionAppArgs.Visible = True
                lbl_ActionAppArgs.Text = "Cryptic Entry"
                txt_ActionAppArgs.Visible = True
                ' The {0}, {1} placeholders in the cryptic entry stand for the answers typed into
                ' the prompt's input fields.
                ToolTip1.SetToolTip(txt_ActionAppArgs, "Enter the cryptic entry, using {0}, {1} to represent the input field(s)")
                chkActionSecret.Checked = False
                chkActionSecret.Enabled = False
            Case Is = "Select From Table"
                Dim tableData As DataTable
                ' The list of lookup tables comes from the LookUpTableName table in tablesDS,
                ' sorted by name through its default view before it is bound.
                tableData = tablesDS.Tables("LookUpTableName")
                tableData.DefaultView.Sort = "LookUpTableName ASC"
                cb_TableList.DataSource = tableData
                cb_TableList.Visible = True
                cb_TableList.SelectedIndex = 0
                cb_TableList.DisplayMember = "LookUpTableName"
                cb_TableList.ValueMember = "LookUpTableName"
                ToolTip1.SetToolTip(cb_TableList, "Select Table Name")
                txt_ActionArgNum.Multiline = False
                ToolTip1.SetToolTip(txt_ActionArgNum, "Enter the question to ask the user")
                btn_MultiLineNum.Visible = True
                lbl_ActionAppArgs.Visible = True
                lbl_ActionAppArgs.Text = "Cryptic Entry"
                txt_ActionAppArgs.Visible = True
                ToolTip1.SetToolTip(txt_ActionAppArgs, "Enter the cryptic entry, using {0} to represent the selected field")
                chkActionSecret.Checked = False
                chkActionSecret.Enabled = False
            Case Is = "Open Web Page"
                txt_ActionArgNum.AppendText("http://")
                chkOpenMaximised.Visible = True
                ToolTip1.SetToolTip(txt_ActionArgNum, "Enter the full URL")
            Case Is = "Open Word Document"
                btn_FileExplorerNum.Visible = True
                chkOpenMaximised.Visible = True
                ToolTip1.SetToolTip(txt_ActionArgNum, "Enter the full path to the Word document")
            Case Is = "Open Excel Workbook"
                btn_FileExplorerNum.Visible = True
                chkOpenMaximised.Visible = True
                ToolTip1.SetToolTip(txt_ActionArgNum, "Enter the full path to the Excel workbook")
            Case Is = "Open Other File"
                btn_FileExplorerNum.Visible = True
                chkOpenMaximised.Visible = True
                ToolTip1.SetToolTip(txt_ActionArgNum, "Enter the full path to the file")
            Case Is = "Launch Application"
                btn_FileExplorerNum.Visible = True
                lbl_ActionAppArgs.Visible = True
                lbl_ActionAppArgs.Text = "Command Line Args (opt)"
                txt_ActionAppArgs.Visible = True
                chkOpenMaximised.Visible = True
                ToolTip1.SetToolTip(txt_ActionArgNum, "Enter the full path to the application")
            Case Is = "Make Entry"
                ToolTip1.SetToolTip(txt_ActionArgNum, "Enter the full cryptic entry")
                chkToScreen.Visible = True
            Case Is = "Invoke Viewpoint Action"
                'load option list
                If cb_ActionList.Items.Count = 0 Or cb_ActionList.Items.Count < 5 Then
                    ' The action list combo holds two different lists. The XML option list is
                    ' reloaded whenever the combo is empty or holds fewer than five items, which
                    ' means it currently holds the three stop types.
                    cb_ActionList.Items.Clear()
                    Dim optDoc As New Xml.XmlDocument
                    ' Each Option element anywhere in the XML file becomes one entry in the combo,
                    ' in document order.
                    optDoc.Load("c:\pelvirio\pnr watcher\vpoptlist.xml")
                    Dim lstNode As Xml.XmlNodeList = optDoc.SelectNodes("//Option")
                    For Each opt As Xml.XmlNode In lstNode
                        cb_ActionList.Items.Add(opt.InnerText)
                    Next
                End If
                cb_ActionList.Visible = True
                ' Setting index 0 requires that the list is not empty, so the XML file must
                ' contain at least one Option element.
                cb_ActionList.SelectedIndex = 0
                txt_ActionArgNum.Visible = False
                ToolTip1.SetToolTip(cb_ActionList, "Select Viewpoint action")
            Case Is = "Stop Cryptic Entry"
                'load stop types
                If cb_ActionList.Items.Count = 0 Or cb_ActionList.Items.Count > 4 Then
                    ' The reverse of the check above: the three stop types are reloaded when the
                    ' combo is empty or holds more than four items, which means it currently holds
                    ' the XML option list.
                    cb_ActionList.Items.Clear()
                    cb_ActionList.Items.Add("Stop Trigger Entry")
                    cb_ActionList.Items.Add("Stop all Ticketing (TKP)")
                    cb_ActionList.Items.Add("Stop all Ticketing (TKP) and End (E, ER etc)")
                End If
                cb_ActionList.Visible = True
                cb_ActionList.SelectedIndex = 0
                txt_ActionArgNum.Visible = False
                ToolTip1.SetToolTip(cb_ActionList, "Select cryptic entry to stop")
            Case Is = "XML Handoff"
                btn_FileExplorerNum.Visible = True
                ToolTip1.SetToolTip(txt_ActionArgNum, "Enter directory where XML file will be saved")

        End Select

    End Sub
    ''' <summary>
    ''' Shared by the three browse buttons. The last character of the button's name picks the
    ''' argument box and action type of row 1, 2 or 3.
    ''' </summary>
    Private Sub action_browse_Click(sender As Object, e As EventArgs) Handles btn_FileExplorer1.Click, btn_FileExplorer2.Click, btn_FileExplorer3.Click
        Dim targetTextBox As TextBox
        Dim actionType As String
        Select Case sender.name.substring(sender.name.length - 1)
            Case Is = "1"
                targetTextBox = txt_ActionArg1
                actionType = cb_ActionType1.SelectedItem
            Case Is = "2"
                targetTextBox = txt_ActionArg2
                actionType = cb_ActionType2.SelectedItem
            Case Is = "3"
                targetTextBox = txt_ActionArg3
                actionType = cb_ActionType3.SelectedItem
        End Select
        ' XML Handoff needs a directory rather than a file, so it uses the folder browser. All
        ' other types use the file dialog with a filter that matches the action type.
        If actionType = "XML Handoff" Then
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                targetTextBox.Text = FolderBrowserDialog1.SelectedPath
            End If
        Else
            Select Case actionType
                Case Is = "Open Word Document"
                    OpenFileDialog1.Filter = "Word Documents (*.doc)|*.doc"
                Case Is = "Open Excel Workbook"
                    OpenFileDialog1.Filter = "Excel Workbooks (*.xls)|*.xls"
                Case Is = "Launch Application"
                    OpenFileDialog1.Filter = "Application (*.exe)|*.exe"
                Case Else
                    OpenFileDialog1.Filter = "All Files (*.*)|*.*"
            End Select
            OpenFileDialog1.Multiselect = False
            ' FileName is reset so an earlier choice is not offered again. If the dialog is
            ' cancelled, the target box keeps its text.
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                targetTextBox.Text = OpenFileDialog1.FileName
            End If
        End If
    End Sub
    ''' <summary>
    ''' Edits an action argument in a separate multi-line editor. Arguments store line breaks as the
    ''' literal four characters \r\n, not as real line breaks.
    ''' </summary>
    Private Sub multiLineEdit_Click(sender As Object, e As EventArgs) Handles btn_MultiLine1.Click, btn_MultiLine2.Click, btn_MultiLine3.Click
        Dim ed As New MultiLineEditor
        Select Case sender.Name.Substring(sender.Name.Length - 1)
            Case Is = "1"
                ' Converts the stored literal \r\n into real line breaks for editing. For example,
                ' Line1\r\nLine2 shows as two lines, and on OK the real breaks are turned back
                ' into the literal text.
                ed.txt_MultiLineInput.Text = txt_ActionArg1.Text.Replace("\r\n", ControlChars.CrLf)
                ed.txt_MultiLineInput.SelectionLength = 0
                If ed.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txt_ActionArg1.Text = ed.txt_MultiLineInput.Text.Replace(ControlChars.CrLf, "\r\n")
                End If
            Case Is = "2"
                ed.txt_MultiLineInput.Text = txt_ActionArg2.Text.Replace("\r\n", ControlChars.CrLf)
                ed.txt_MultiLineInput.SelectionLength = 0
                If ed.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txt_ActionArg2.Text = ed.txt_MultiLineInput.Text.Replace(ControlChars.CrLf, "\r\n")
                End If
            Case Is = "3"
                ed.txt_MultiLineInput.Text = txt_ActionArg3.Text.Replace("\r\n", ControlChars.CrLf)
                ed.txt_MultiLineInput.SelectionLength = 0
                If ed.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txt_ActionArg3.Text = ed.txt_MultiLineInput.Text.Replace(ControlChars.CrLf, "\r\n")
                End If
        End Select
        ' The editor is disposed on every path, whether the dialog was confirmed or cancelled.
        ed.Dispose()
    End Sub

    Private Sub btnInsertTableName_Click(sender As Object, e As EventArgs) Handles btnInsertTableName.Click
        ' Inserts a table reference at the caret and then places the caret just after it. For
        ' example, with Airlines selected, text ABC and the caret at 1, the result is
        ' A($Airlines$)BC and the caret moves to 1 + 12 = 13.
        Dim tableReference As String = "($" & cbTableNamesForTrigger.SelectedValue & "$)"
        Dim insertPoint As Integer = txt_EntryTriggers.SelectionStart
        txt_EntryTriggers.Text = txt_EntryTriggers.Text.Insert(insertPoint, tableReference)
        txt_EntryTriggers.SelectionStart = insertPoint + tableReference.Length
        txt_EntryTriggers.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the department string from scratch each time the list loses focus. Each selected
    ''' item adds its first column followed by ?#?, so selecting A and B gives A?#?B?#?.
    ''' </summary>
    Private Sub lb_Department_Leave(sender As Object, e As EventArgs) Handles lb_Department.Leave
        mainRuleScreen.ruleData.department = ""
        For Each depItem In lb_Department.SelectedItems
            mainRuleScreen.ruleData.department += depItem(0) & "?#?"
        Next
    End Sub

    ''' <summary>
    ''' Nothing is saved unless verifyscreen passes. The XPath comes from the expert text box when
    ''' the Expert tab is active, and from the wizard otherwise.
    ''' </summary>
    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        'save rule criteria
        If verifyscreen() = False Then
            Exit Sub
        End If
        If tc_Construction.SelectedTab Is tp_Expert Then
            mainRuleScreen.ruleData.xPath = rtb_xPath.Text
            mainRuleScreen.ruleData.expert = True
        Else
            mainRuleScreen.ruleData.xPath = GetXpath()
            mainRuleScreen.ruleData.expert = False
        End If
        ' If the XPath fails validation, the method exits. By then xPath and expert are already
        ' stored, but the remaining fields are not.
        If Not ValidateXpath(mainRuleScreen.ruleData.xPath) Then
            Exit Sub
        End If

        mainRuleScreen.ruleData.rulename = txt_RuleName.Text
        mainRuleScreen.ruleData.priority = txt_Priority.Text
        mainRuleScreen.ruleData.triggers = txt_EntryTriggers.Text
        mainRuleScreen.ruleData.description = txt_Description.Text
        mainRuleScreen.ruleData.ruleStart = dtpRuleFrom.Value.Date
        If chkBoxNeverExpires.Checked Then
            ' A rule that never expires gets the largest possible date as its end date, and the
            ' neverExpires flag is also stored.
            mainRuleScreen.ruleData.ruleEnd = DateTime.MaxValue.Date
        Else
            mainRuleScreen.ruleData.ruleEnd = dtpRuleTo.Value.Date
        End If
        mainRuleScreen.ruleData.neverExpires = chkBoxNeverExpires.Checked

        'save action 1
        mainRuleScreen.ruleData.setAction("1", cb_ActionType1, txt_ActionArg1.Text, txt_Action1AppArgs.Text, CStr(cb_ActionList1.SelectedItem), chkSecretAction1, cb_TableList1, chkOpenMaximised1, chkToScreen1, txt_InputFormat1.Text)
        ' All three action rows are saved through setAction. Each call passes its row number, its
        ' controls and its text values.
        mainRuleScreen.ruleData.setAction("2", cb_ActionType2, txt_ActionArg2.Text, txt_Action2AppArgs.Text, CStr(cb_ActionList2.SelectedItem), chkSecretAction2, cb_TableList2, chkOpenMaximised2, chkToScreen2, txt_InputFormat2.Text)
        mainRuleScreen.ruleData.setAction("3", cb_ActionType3, txt_ActionArg3.Text, txt_Action3AppArgs.Text, CStr(cb_ActionList3.SelectedItem), chkSecretAction3, cb_TableList3, chkOpenMaximised3, chkToScreen3, txt_InputFormat3.Text)
        ' Setting DialogResult on a form shown as a dialog closes it, and the caller receives OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        ' The form closes with Cancel only when the user confirms. Answering No leaves the form
        ' open with nothing changed.
        If MessageBox.Show("Are you sure you wish to cancel ?", "Confirm Cancel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    'open browser to pnr watcher rule help page
    Private Sub pb_Help_Click(sender As Object, e As EventArgs) Handles pb_Help.Click
        System.Diagnostics.Process.Start("https://www.help.example/lessons/Create_New_Rule.html")
    End Sub

    ''' <summary>
    ''' Each time the details tab is shown, the department list is reselected from the stored
    ''' department string, so it stays in step with ruleData.
    ''' </summary>
    Private Sub tc_rules_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tc_rules.SelectedIndexChanged
        If tc_rules.SelectedTab Is tp_details Then
            If mainRuleScreen.ruleData.department <> "" Then
                ' Regex.Split needs the ? characters escaped. A string such as A?#?B?#? splits
                ' into A, B and a trailing empty entry.
                Dim depArray() As String = Regex.Split(mainRuleScreen.ruleData.department, "\?#\?")
                For i = 0 To lb_Department.Items.Count - 1
                    ' Each list item is a data row view. It is selected when its first column
                    ' appears among the split department names, and deselected otherwise.
                    If Array.IndexOf(depArray, lb_Department.Items(i).row.itemarray(0)) > -1 Then
                        lb_Department.SetSelected(i, True)
                    Else
                        lb_Department.SetSelected(i, False)
                    End If
                Next
            Else
                lb_Department.ClearSelected()
            End If
        End If
    End Sub
    'set wizard on tab select
    Private Sub tc_Construction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tc_Construction.SelectedIndexChanged
        ' Entering the wizard converts the expert XPath back into a readable condition. Leaving
        ' the wizard regenerates the XPath from the condition and enables Save.
        If tc_Construction.SelectedTab Is tp_Wizard Then
            'call subrtn to convert xpath to rulecondition
            txt_RuleCondition.Text = RevertXPath(rtb_xPath.Text)
            ' When the condition is empty or ends with and or or, the next step must be a new
            ' criterion, so And and Or are disabled. Otherwise they are enabled. In both cases Add
            ' and the operator list start disabled, with the first operator selected.
            If txt_RuleCondition.Text.TrimEnd(" "c).EndsWith("and") Or txt_RuleCondition.Text.TrimEnd(" "c).EndsWith("or") Or txt_RuleCondition.Text = "" Then
                btn_Add.Enabled = False
                btn_And.Enabled = False
                btn_Or.Enabled = False
                cb_Operators.SelectedIndex = 0
                cb_Operators.Enabled = False
            Else
                btn_Add.Enabled = False
                btn_And.Enabled = True
                btn_Or.Enabled = True
                cb_Operators.SelectedIndex = 0
                cb_Operators.Enabled = False
            End If
        Else
            rtb_xPath.Text = GetXpath()
            btn_Save.Enabled = True
        End If
    End Sub

    Private Sub chkBoxNeverExpires_CheckedChanged(sender As Object, e As EventArgs) Handles chkBoxNeverExpires.CheckedChanged
        ' The end date can be edited only while the rule is set to expire.
        dtpRuleTo.Enabled = Not chkBoxNeverExpires.Checked
    End Sub
    ''' <summary>
    ''' Replaces the selected connector in the condition text with and. The Or item below does the
    ''' same with or.
    ''' </summary>
    Private Sub MenuEditAnd_Click(sender As Object, e As EventArgs) Handles MenuEditAnd.Click
        txt_RuleCondition.SelectedText = "and"
    End Sub

    Private Sub MenuEditOr_Click(sender As Object, e As EventArgs) Handles MenuEditOr.Click
        txt_RuleCondition.SelectedText = "or"
    End Sub

    Private Sub MenuEditBFField_Click(sender As Object, e As EventArgs) Handles MenuEditBFField.Click
        TurnOffScreenItems()
        gb_BFFields.Enabled = True
        gb_UpdateBFField.BringToFront()
        gb_UpdateBFField.Visible = True
    End Sub

    ''' <summary>
    ''' Opens the constant editor after TurnOffScreenItems resets the screen, and loads it with the
    ''' selected value minus its surrounding quotes.
    ''' </summary>
    Private Sub MenuEditConstant_Click(sender As Object, e As EventArgs) Handles MenuEditConstant.Click
        TurnOffScreenItems()
        gb_EditConstant.Visible = True
        gb_EditConstant.BringToFront()
        txt_EditConstant.Text = txt_RuleCondition.SelectedText.Trim("""")
    End Sub

    Private Sub MenuEditOperator_Click(sender As Object, e As EventArgs) Handles MenuEditOperator.Click
        'find operator
        Dim existingOperand As String
        ' The [E] and [!E] operators take no value. Any other operator is followed by a space and
        ' a quoted value.
        If txt_RuleCondition.SelectedText = "[E]" Or txt_RuleCondition.SelectedText = "[!E]" Then
            existingOperand = ""
        Else
            Dim strLength As Integer = txt_RuleCondition.SelectionLength
            ' With the operator selected, the value's opening quote is two characters past the
            ' selection start. In <Field> = "ABC", selecting = at index 8 gives a start of 10, and
            ' the closing quote is found at 14.
            Dim opStartPos As Integer = txt_RuleCondition.SelectionStart + strLength + 1
            Dim opEndPos As Integer = txt_RuleCondition.Text.IndexOf("""", opStartPos + 1)
            ' The substring includes both quotes, which are trimmed later. In the example it is
            ' "ABC", taken from index 10 with length 5.
            existingOperand = txt_RuleCondition.Text.Substring(opStartPos, opEndPos - opStartPos + 1)
        End If
        TurnOffScreenItems()
        gb_Criteria.Enabled = True
        cb_Operators.Enabled = True
        btn_And.Visible = False
        btn_Or.Visible = False
        btn_Add.Visible = False
        btn_UpdateOp.Visible = True
        btn_UpdateOpBack.Visible = True
        ' WorkOutOp maps the selected operator text to its index in the operator list.
        cb_Operators.SelectedIndex = WorkOutOp(txt_RuleCondition.SelectedText)
        txt_Criteria.Text = existingOperand.Trim("""")
    End Sub

    Private Sub MenuEditTableDetails_Click(sender As Object, e As EventArgs) Handles MenuEditTableDetails.Click
        'show and select details
        Dim strLength As Integer = txt_RuleCondition.SelectionLength
        ' Table criteria have the form <Field> = "$Tbl$". With = at index 8, the start is 11 (the
        ' opening $), and the search for the closing $ and quote begins at 12.
        Dim tableStartPos As Integer = txt_RuleCondition.SelectionStart + strLength + 2
        Dim tableEndPos As Integer = txt_RuleCondition.Text.IndexOf("$""", tableStartPos + 1)
        ' Takes the text between the two $ signs. In the example the end is 15, so the length is
        ' 15 - 11 - 1 = 3 and Tbl is selected.
        cb_TableNames.SelectedValue = (txt_RuleCondition.Text.Substring(tableStartPos + 1, tableEndPos - tableStartPos - 1))
        TurnOffScreenItems()
        gb_Criteria.Enabled = True
        cb_Operators.Enabled = True
        btn_And.Visible = False
        btn_Or.Visible = False
        btn_Add.Visible = False
        btn_UpdateOp.Visible = True
        btn_UpdateOpBack.Visible = True
        ' Workout and hilight correct type in combo box
        cb_Operators.SelectedIndex = WorkOutOp(txt_RuleCondition.SelectedText)

    End Sub

    ''' <summary>
    ''' Appends one criterion to the condition from the selected booking file field, the operator
    ''' and a value, a table or no value. Afterwards the next step must be an And or Or connector.
    ''' </summary>
    Private Sub AddToCondition()
        'check if root is used - show message not valid for rule 
        'and exit sub if root is selected
        If tree_BFStructure.SelectedNode Is tree_BFStructure.Nodes(0) Then
            MessageBox.Show("The Booking File field you have chosen cannot be used in rules", "Incorrect Field", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The root check comes first. An empty selection is not the root, so it reaches this
        ' check.
        If tree_BFStructure.SelectedNode Is Nothing Then
            MessageBox.Show("Please select a Booking File Field before attempting to add rule criteria", "Booking File Field Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' A value is required only while the criteria box is enabled, and text made only of spaces
        ' counts as missing.
        If txt_Criteria.Enabled And (txt_Criteria.Text.Length < 1 Or txt_Criteria.Text.Trim(" ") = "") Then
            MessageBox.Show("Please specify Rule Criteria arguements", "Criteria Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt_Criteria.Focus()
            Exit Sub
        End If
        ' A space separates the new criterion from any text already in the condition.
        If txt_RuleCondition.Text.Length > 0 Then
            txt_RuleCondition.AppendText(" ")
        End If
        If txt_Criteria.Enabled And txt_Criteria.Text.Length > 0 Then
            ' Value form: <Field> op "value", with the value in double quotes. The operator menu
            ' handler above depends on exactly this layout.
            txt_RuleCondition.AppendText("<" & tree_BFStructure.SelectedNode.Text & "> " & WorkOutOp(cb_Operators.SelectedIndex) & " """ & txt_Criteria.Text & """")
        End If
        If cb_TableNames.Visible Then
            ' Table form: the table name sits between $ signs inside the quotes, which is the
            ' layout that MenuEditTableDetails parses.
            txt_RuleCondition.AppendText("<" & tree_BFStructure.SelectedNode.Text & "> " & WorkOutOp(cb_Operators.SelectedIndex) & " ""$" & cb_TableNames.SelectedValue & "$""")
        End If
        If txt_Criteria.Enabled = False And cb_TableNames.Visible = False Then
            ' With no value and no table, only the field and operator are written, as used by
            ' operators such as [E].
            txt_RuleCondition.AppendText("<" & tree_BFStructure.SelectedNode.Text & "> " & WorkOutOp(cb_Operators.SelectedIndex))
        End If
        'cleanup screen
        cb_Operators.Enabled = False
        cb_Operators.SelectedIndex = 0
        txt_Criteria.Enabled = False
        txt_Criteria.Clear()
        ' After a criterion is added, only And and Or are offered, so two criteria cannot be added
        ' without a connector. Save becomes available.
        btn_And.Enabled = True
        btn_Or.Enabled = True
        btn_Add.Enabled = False
        btn_Save.Enabled = True

    End Sub

End Class
