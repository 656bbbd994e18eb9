' Lists, creates, edits, clones, deletes and filters the rows of one database table in a DataGrid,
' and the caller picks which table by setting sqlString, tablename and pageType before the form
' loads. pageType ("rules", "tables", "users" or "departments") selects the branch taken in every
' button handler, the grid layout and the filter expression. Load fills the shared DataSet once,
' and the dialog forms change rows only in memory; those changes reach the database through
' UpdateDB when the form closes. Deletes and department renames are the exceptions, because they
' write to the database at once. The grid handlers keep a hit-test result from MouseDown so
' MouseUp can use it, and that result drives row selection and the toggling of the checkbox
' columns.
Imports DatabaseHandler
Public Class mainRuleScreen

    ''' <summary>
    ''' Shared hand-off object between this screen and the CreateRule dialog. It is filled before
    ''' the dialog opens on edit and clone, and its values are read back into a row after OK, so the
    ''' dialog is expected to write its results into this same instance.
    ''' </summary>
    Friend Shared ruleData As RuleClass
    ''' <summary>
    ''' Select statement used both to load the grid and, through UpdateDB, to write the DataSet
    ''' back, so the caller must set it before the form is shown.
    ''' </summary>
    Friend sqlString As String
    Friend tablename As String
    ''' <summary>
    ''' Holds "rules", "tables", "users" or "departments". Any other value leaves every Select Case
    ''' without a match, so the buttons do nothing and the grid keeps default column widths apart
    ''' from the hidden first column.
    ''' </summary>
    Friend pageType As String
    ''' <summary>
    ''' The one in-memory copy of the table that the grid binds to. Every add, edit and in-grid
    ''' toggle lands here until UpdateDB runs.
    ''' </summary>
    Dim data As New DataSet
    Dim dgToolTip As ToolTip

    ''' <summary>
    ''' DataView filter expression that finds rule names containing &lt;, &gt;, &amp;, a single
    ''' quote or a double quote. Inside the filter literal the doubled single quote stands for one
    ''' quote, and the VB doubled double quote yields one double-quote character. The same
    ''' expression is used for the load-time warning and for the "Invalid Chars" filter phrase.
    ''' </summary>
    Dim invalidCharRuleString As String = "rulename LIKE '%<%' OR rulename LIKE '%>%' OR rulename LIKE '%&%' OR rulename LIKE '%''%' OR rulename LIKE '%""%'"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Loads the table, then builds the grid. The order matters because dtGridPopulate reads
    ''' data.Tables(0) and would fail on the empty DataSet created by the field initializer.
    ''' </summary>
    Private Sub mainRuleScreen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim db As New dbFunctions
        ' Replaces the field's empty DataSet with the result of sqlString, stored under the name
        ' tablename. The table style mapping in dtGridPopulate relies on that name.
        data = db.getDataFromDB(sqlString, tablename, Nothing, False)
        dtGridPopulate(tablename)
        db = Nothing 'Destroy the object as we are not saving the data via this route
        dgToolTip = New ToolTip
    End Sub

    ''' <summary>
    ''' Closing is the step that saves. New, edited and cloned rows, checkbox toggles and the
    ''' department row rename sit only in the DataSet until this handler runs.
    ''' </summary>
    Private Sub btn_close_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_close.Click
        Dim db As New dbFunctions
        ' Writes every pending added, modified or deleted row back through the same select string
        ' that loaded them.
        db.UpdateDB(data, tablename, sqlString)
        Me.Close() 'Close this window
    End Sub


    ''' <summary>
    ''' Creates a new row in the current table through the dialog that fits pageType. The row is
    ''' added to the DataSet only when that dialog returns OK, and it is saved later when the form
    ''' closes.
    ''' </summary>
    Private Sub btn_New_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_New.Click
        'Dependant upon which page (Rules, users, or Tables we will create a new object
        Select Case pageType
            Case "rules"
                Me.Hide() 'Hide the ruleScreen while the New Rule is open
                ' A fresh RuleClass gives the dialog a blank rule. Because the field is shared, an
                ' older edit's values would otherwise show up in the new rule.
                ruleData = New RuleClass
                Dim createRuleForm As New CreateRule
                createRuleForm.ShowDialog()
                ' Cancel leaves the DataSet untouched. The dialog is still disposed and this
                ' screen shown again below.
                If createRuleForm.DialogResult = System.Windows.Forms.DialogResult.OK Then
                    'add the new data
                    Dim newRow As DataRow
                    newRow = data.Tables(tablename).NewRow
                    newRow("Rulename") = ruleData.rulename
                    newRow("xpath") = ruleData.xPath
                    newRow("priority") = ruleData.priority
                    newRow("actiontype1") = ruleData.action1
                    newRow("actionargs1") = ruleData.action1args
                    newRow("actiontype2") = ruleData.action2
                    newRow("actionargs2") = ruleData.action2args
                    newRow("actiontype3") = ruleData.action3
                    newRow("actionargs3") = ruleData.action3args
                    newRow("Department") = ruleData.department
                    newRow("Expert") = ruleData.expert
                    newRow("Comment") = ruleData.description
                    ' A new rule always starts enabled and not persistent. These two flags are not
                    ' taken from the dialog.
                    newRow("Enabled") = True
                    newRow("Persistent") = False
                    newRow("Triggers") = ruleData.triggers
                    ' Only the date part is kept for the rule window. For example, a start of
                    ' 14:30 on some day is stored as midnight of that day.
                    newRow("ruleStart") = ruleData.ruleStart.Date
                    newRow("ruleEnd") = ruleData.ruleEnd.Date
                    newRow("actionsecret1") = ruleData.action1Secret
                    newRow("actionsecret2") = ruleData.action2Secret
                    newRow("actionsecret3") = ruleData.action3Secret
                    ' Creation time and the Windows user name are stamped here, while the row is
                    ' still only in memory. The database gets them when the form closes.
                    newRow("ruleCreation") = Date.Now
                    newRow("ruleCreatedBy") = Environment.UserName
                    data.Tables(tablename).Rows.Add(newRow)
                End If
                createRuleForm.Dispose()
                Me.Show()
            Case "tables"
                Dim createlookuptable As New CreateTable()
                ' Passes the loaded lookup-table rows to the dialog so it can see the names that
                ' already exist.
                createlookuptable.existingTableNames = data.Tables(tablename)
                Me.Hide() 'Hide the ruleScreen while the New Rule is open
                createlookuptable.ShowDialog()
                If createlookuptable.DialogResult = System.Windows.Forms.DialogResult.OK Then
                    'add the new data
                    Dim newRow As DataRow
                    newRow = data.Tables(tablename).NewRow
                    newRow("LookUpTableName") = createlookuptable.tb_Table_Name.Text
                    ' Each non-blank line of the text box becomes one entry, trimmed and stripped
                    ' of commas, because commas join the entries into a single stored string. For
                    ' example, the lines "A", " B,C " and "" become "A,BC".
                    Dim tableLines() As String = (From line In createlookuptable.tb_TableData.Lines Where Not String.IsNullOrEmpty(line.Trim) Select line.Trim.Replace(",", "")).ToArray
                    newRow("LookUpTableData") = String.Join(",", tableLines)
                    data.Tables(tablename).Rows.Add(newRow)
                End If
                createlookuptable.Dispose() 'This object is no longer needed
                Me.Show() 'Re-show this sceen
            Case "departments"
                Dim newDept As String
                newDept = InputBox("Enter name of new Department", "Create new department")
                ' InputBox returns an empty string when the user cancels or leaves the box blank,
                ' so neither case adds a row.
                If newDept <> "" Then
                    Dim newRow As DataRow
                    newRow = data.Tables(tablename).NewRow
                    newRow("Department") = newDept
                    data.Tables(tablename).Rows.Add(newRow)
                End If
                Exit Sub
            Case "users"
                Dim createUserForm As New createUser()
                Me.Hide() 'Hide the ruleScreen while the New Rule is open
                'Ensure the combo box has no value ahead of opening the user creation Screen
                createUserForm.cb_User_Department.SelectedIndex = -1
                ' Clearing the combo box first means a new user gets no department unless one is
                ' picked. SelectedValue is then stored as the department below.
                createUserForm.ShowDialog()
                If createUserForm.DialogResult = System.Windows.Forms.DialogResult.OK Then
                    'add the new data
                    Dim newRow As DataRow
                    newRow = data.Tables(tablename).NewRow
                    newRow("UserName") = createUserForm.tb_User_Name.Text
                    newRow("SON") = createUserForm.tb_SignOn.Text
                    newRow("Department") = createUserForm.cb_User_Department.SelectedValue
                    data.Tables(tablename).Rows.Add(newRow)
                End If
                createUserForm.Dispose() 'Destroy the object as we are not saving the data via this route
                Me.Show()
        End Select

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then blocks deletion of a department or lookup table that rules or
    ''' users still refer to. Only after that does it remove the selected row and write the delete
    ''' to the database at once, unlike the other changes, which wait for close.
    ''' </summary>
    Private Sub btn_Delete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_Delete.Click
        If MessageBox.Show("Selected item will be permantently deleted." & Environment.NewLine & "Are you sure you wish to continue?", "Confirm Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then

            Dim rdr As DataRow
            Dim db As New dbFunctions

            ' Column 1 of the current grid row holds the row's name: the rule, table, user or
            ' department name. That name is the key for the dependency queries below.
            Dim itemValue As Object = dtgrid_rules.Item(dtgrid_rules.CurrentRowIndex, 1)
            ' Single quotes are doubled so the name can sit inside the SQL string literals built
            ' below.
            Dim sqlValue As String = Convert.ToString(itemValue).Replace("'", "''")
            If pageType = "departments" Then
                Dim assocUsers = db.getDataFromDB("SELECT Users.Username FROM Users WHERE Users!Department = '" & sqlValue & "';", tablename, Nothing, False)
                ' Rule departments are stored as one string of names joined by "?#?". These two
                ' patterns match the name as an inner entry or as the first entry.
                Dim assocRules = db.getDataFromDB("SELECT rules.Rulename FROM rules WHERE (rules!Department Like '%?#?" & sqlValue & "?#?%' or rules!Department Like '" & sqlValue & "?#?%');", tablename, Nothing, False)

                Dim userErrMsg As String = ""
                If assocUsers.Tables(tablename).Rows.Count > 0 Then
                    userErrMsg &= "This department is associated to the following Users" & Environment.NewLine & Environment.NewLine
                    For Each rdr2 As DataRow In assocUsers.Tables(tablename).Rows
                        userErrMsg += rdr2(0) & Environment.NewLine
                    Next
                    userErrMsg &= Environment.NewLine & "All users must be amended before department deletion is possible"
                End If
                ' The dashed separator goes in only when both the user list and the rule list are
                ' present.
                If assocRules.Tables(tablename).Rows.Count > 0 And assocUsers.Tables(tablename).Rows.Count > 0 Then
                    userErrMsg &= Environment.NewLine & "----------------------------------------------------------------------------" & Environment.NewLine
                End If
                If assocRules.Tables(tablename).Rows.Count > 0 Then
                    userErrMsg &= "This department is associated to the following Rules" & Environment.NewLine & Environment.NewLine
                    For Each rdr2 As DataRow In assocRules.Tables(tablename).Rows
                        userErrMsg += rdr2(0) & Environment.NewLine
                    Next
                    userErrMsg &= Environment.NewLine & "All rules must be amended before department delete is possible"
                End If
                ' In VB, comparing a String to Nothing treats Nothing as an empty string, so this
                ' test means "any blocking message was built".
                If userErrMsg <> Nothing Then
                    MessageBox.Show(userErrMsg, "Delete Not Possible", MessageBoxButtons.OK)
                    assocUsers.Dispose()
                    assocRules.Dispose()
                    Exit Sub
                End If
            Else
                ' A lookup table may be referenced in three places: inside a rule's xpath as
                ' $name$, in the Triggers text as ($name$), or after a "?#?" in any of the three
                ' action argument fields. Each kind of use adds its own section to the message.
                If pageType = "tables" Then
                    Dim assocRule = db.getDataFromDB("SELECT rules.Rulename FROM rules WHERE rules!xpath LIKE '%$" & sqlValue & "$%';", tablename, Nothing, False) 'In the xpath logic

                    Dim tableErrMsg As String = ""
                    If assocRule.Tables(tablename).Rows.Count > 0 Then
                        tableErrMsg &= "This table is associated to the following Rules" & Environment.NewLine & Environment.NewLine
                        For Each rdr2 As DataRow In assocRule.Tables(tablename).Rows
                            tableErrMsg += rdr2(0) & Environment.NewLine
                        Next
                        tableErrMsg &= Environment.NewLine & "All rule condition logic must be amended before table delete is possible"
                    End If

                    Dim assocTrigger = db.getDataFromDB("SELECT rules.RuleName FROM rules WHERE rules!Triggers LIKE '%($" & sqlValue & "$)%'", tablename, Nothing, False) 'As Entry trigger
                    If assocTrigger.Tables(tablename).Rows.Count > 0 Then
                        If tableErrMsg <> "" Then tableErrMsg &= Environment.NewLine & "----------------------------------------------------------------------------" & Environment.NewLine
                        tableErrMsg &= "This table is used as a Entry Trigger in the following rules" & Environment.NewLine & Environment.NewLine
                        For Each rdr2 As DataRow In assocTrigger.Tables(tablename).Rows
                            tableErrMsg += rdr2(0) & Environment.NewLine
                        Next
                        tableErrMsg &= Environment.NewLine & "All rule triggers must be amended before table delete is possible"
                    End If
                    Dim actionargs = db.getDataFromDB("SELECT rules.RuleName FROM rules where rules!actionargs1 LIKE '%?#?" & sqlValue & "%' OR rules!actionargs2 LIKE '%?#?" & sqlValue & "%' OR rules!actionargs3 LIKE '%?#?" & sqlValue & "%'", tablename, Nothing, False) 'As a Request For input action argument
                    If actionargs.Tables(tablename).Rows.Count > 0 Then
                        If tableErrMsg <> "" Then tableErrMsg &= Environment.NewLine & "----------------------------------------------------------------------------" & Environment.NewLine
                        tableErrMsg &= "This table is used as a Request For Input action argument in the following rules" & Environment.NewLine & Environment.NewLine
                        For Each rdr2 As DataRow In actionargs.Tables(tablename).Rows
                            tableErrMsg += rdr2(0) & Environment.NewLine
                        Next
                        tableErrMsg &= Environment.NewLine & "All rule actions must be amended before table delete is possible"
                    End If
                    If tableErrMsg <> Nothing Then
                        MessageBox.Show(tableErrMsg, "Delete Not Possible", MessageBoxButtons.OK)
                        assocRule.Dispose()
                        Exit Sub
                    End If
                End If
            End If
            ' Goes through DefaultView so that, with a filter or sort active, the grid row index
            ' maps to the matching DataRow and not to the row at that position in the unfiltered
            ' table.
            rdr = data.Tables(tablename).DefaultView.Item(dtgrid_rules.CurrentRowIndex).Row
            If rdr IsNot Nothing Then
                rdr.Delete()
                db.UpdateDB(data, tablename, sqlString)
                ' UpdateDB has already sent the delete. Accepting changes drops the deleted row
                ' from the table so a later UpdateDB on close does not try to delete it again.
                data.Tables(tablename).AcceptChanges()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits the row holding the current cell, the same row a double-click on a cell would open.
    ''' </summary>
    Private Sub btn_Edit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_Edit.Click
        editSelectedItem(dtgrid_rules.CurrentCell.RowNumber)
    End Sub

    ''' <summary>
    ''' Opens the edit form for grid row Item with that row's values loaded, and on OK writes the
    ''' results back to the matching DataRow in memory. The department branch differs: it also
    ''' rewrites linked users and rules in the database right away. Item is a grid row index, and
    ''' the write-back goes through DefaultView so it stays correct under a filter.
    ''' </summary>
    Private Sub editSelectedItem(ByVal Item As Integer)
        Dim db As New dbFunctions
        Select Case pageType
            Case "rules"
                Me.Hide()
                'Load the Rule data from the dtgrid
                ruleData = New RuleClass()
                ' The grid column positions must match the rules query's column order: 1 name, 2
                ' xpath, 3 priority, 4–9 the three action/argument pairs, 10 department, 11
                ' expert, 12 comment, 15 triggers, 16–17 start and end, 18–20 action secrets,
                ' 21–24 creation and modification data.
                ruleData.rulename = dtgrid_rules.Item(Item, 1)
                ruleData.xPath = dtgrid_rules.Item(Item, 2)
                ruleData.priority = dtgrid_rules.Item(Item, 3)
                ruleData.action1 = dtgrid_rules.Item(Item, 4)
                ruleData.action1args = dtgrid_rules.Item(Item, 5)
                ruleData.action2 = dtgrid_rules.Item(Item, 6)
                ruleData.action2args = dtgrid_rules.Item(Item, 7)
                ruleData.action3 = dtgrid_rules.Item(Item, 8)
                ruleData.action3args = dtgrid_rules.Item(Item, 9)
                ruleData.department = dtgrid_rules.Item(Item, 10)
                ruleData.expert = dtgrid_rules.Item(Item, 11)
                ruleData.description = dtgrid_rules.Item(Item, 12)
                ' If reading column 15 throws, the rule gets this fixed default trigger string
                ' instead, and the edit can still go ahead.
                Try
                    ruleData.triggers = dtgrid_rules.Item(Item, 15)
                Catch ex As Exception
                    ruleData.triggers = "E;ER;ET;EM;EL;TKP;QEB"
                End Try
                ' Null dates are skipped, so RuleClass keeps its own default value for them. The
                ' .Date calls on write-back then use that default.
                If dtgrid_rules.Item(Item, 16) IsNot DBNull.Value Then
                    ruleData.ruleStart = CDate(dtgrid_rules.Item(Item, 16))
                End If
                If dtgrid_rules.Item(Item, 17) IsNot DBNull.Value Then
                    ruleData.ruleEnd = CDate(dtgrid_rules.Item(Item, 17))
                End If
                ruleData.action1Secret = dtgrid_rules.Item(Item, 18)
                ruleData.action2Secret = dtgrid_rules.Item(Item, 19)
                ruleData.action3Secret = dtgrid_rules.Item(Item, 20)
                If dtgrid_rules.Item(Item, 21) IsNot DBNull.Value Then
                    ruleData.ruleCreation = dtgrid_rules.Item(Item, 21)
                End If
                If dtgrid_rules.Item(Item, 22) IsNot DBNull.Value Then
                    ruleData.ruleCreatedBy = dtgrid_rules.Item(Item, 22)
                End If
                ' Modified-by is read only when a modified date exists, so the two values are
                ' always taken together.
                If dtgrid_rules.Item(Item, 23) IsNot DBNull.Value Then
                    ruleData.ruleModified = dtgrid_rules.Item(Item, 23)
                    ruleData.ruleModifiedBy = dtgrid_rules.Item(Item, 24)
                End If


                Dim createRuleForm As New CreateRule()
                With createRuleForm
                    .Text = "PNR Watcher - Edit Rule"
                    ' screenMode "Edit" is what sets this dialog apart from the new-rule path,
                    ' which leaves screenMode alone.
                    .screenMode = "Edit"
                    .btn_Save.Text = "&Update"
                    .ShowDialog()
                    If .DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Dim rdr As DataRow
                        ' Enabled, Persistent and the creation stamp are not reassigned below, so
                        ' an edit keeps their current values.
                        rdr = data.Tables("rules").DefaultView.Item(Item).Row
                        If rdr IsNot Nothing Then
                            ' BeginEdit/EndEdit apply all field changes to the row as one edit, so
                            ' the row ends up modified and is saved on close.
                            rdr.BeginEdit()
                            rdr("Rulename") = ruleData.rulename
                            rdr("xpath") = ruleData.xPath
                            rdr("priority") = ruleData.priority
                            rdr("actiontype1") = ruleData.action1
                            rdr("actionargs1") = ruleData.action1args
                            rdr("actiontype2") = ruleData.action2
                            rdr("actionargs2") = ruleData.action2args
                            rdr("actiontype3") = ruleData.action3
                            rdr("actionargs3") = ruleData.action3args
                            rdr("Expert") = ruleData.expert
                            rdr("Department") = ruleData.department
                            rdr("Comment") = ruleData.description
                            rdr("Triggers") = ruleData.triggers
                            rdr("ruleStart") = ruleData.ruleStart.Date
                            rdr("ruleEnd") = ruleData.ruleEnd.Date
                            rdr("actionsecret1") = ruleData.action1Secret
                            rdr("actionsecret2") = ruleData.action2Secret
                            rdr("actionsecret3") = ruleData.action3Secret
                            rdr("ruleModifiedDate") = Date.Now
                            rdr("ruleModifiedBy") = Environment.UserName
                            rdr.EndEdit()
                        End If
                    End If
                    .Dispose()
                    Me.Show()
                End With
            Case "tables"

                Dim editTableForm As New CreateTable()
                ' Both the lookup-table name list and the original name are handed over, along
                ' with the table name.
                editTableForm.tableName = tablename
                editTableForm.existingTableNames = data.Tables(tablename)
                editTableForm.originalTableName = dtgrid_rules.Item(Item, 1)
                editTableForm.tb_Table_Name.Text = dtgrid_rules.Item(Item, 1)
                ' The dialog width follows the widest entry, clamped between 294 and 960. For
                ' example, a measured width of 200 gives 294, and 1200 gives 960.
                Dim maxCont As Short = Utils.GetMaxControlWidth(Convert.ToString(dtgrid_rules.Item(Item, 2)).Split(","c).ToList)
                If maxCont < 294 Then maxCont = 294
                If maxCont > 960 Then maxCont = 960
                editTableForm.Width = maxCont
                ' Stored entries are comma-joined, so each comma becomes a line break to show one
                ' entry per line. Saving reverses this.
                editTableForm.tb_TableData.Text = Convert.ToString(dtgrid_rules.Item(Item, 2)).Replace(",", Environment.NewLine)
                editTableForm.tb_TableData.Focus()
                With editTableForm
                    .Text = "Edit Table"
                    .btn_Save.Text = "Update"
                    Me.Hide()
                    .ShowDialog()
                    If .DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Dim rdr As DataRow
                        'Update the data in the datasource
                        rdr = data.Tables("lookUpTables").DefaultView.Item(Item).Row
                        If rdr IsNot Nothing Then
                            rdr.BeginEdit()
                            rdr("LookUpTableName") = editTableForm.tb_Table_Name.Text
                            ' The same clean-up as on create: trim, remove commas, drop blank
                            ' lines, join with commas.
                            Dim tableLines() As String = (From line In editTableForm.tb_TableData.Lines Where Not String.IsNullOrEmpty(line.Trim) Select line.Trim.Replace(",", "")).ToArray
                            rdr("LookUpTableData") = String.Join(",", tableLines)
                            rdr.EndEdit()
                        End If
                    End If
                    .Dispose() 'This object is no longer needed
                    Me.Show() 'Re-show this screen
                End With
            Case "users"
                Dim editUserForm As New createUser
                editUserForm.tb_User_Name.Text = dtgrid_rules.Item(Item, 1)
                editUserForm.tb_SignOn.Text = dtgrid_rules.Item(Item, 2)
                ' The department combo box is preset from column 3 by value, so the user's current
                ' department is already selected.
                editUserForm.cb_User_Department.SelectedValue = dtgrid_rules.Item(Item, 3)
                With editUserForm
                    .Text = "Edit User"
                    .btn_Save.Text = "Update"
                    Me.Hide()
                    .ShowDialog()
                    If .DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Dim rdr As DataRow
                        'Update the data in the datasource
                        rdr = data.Tables("Users").DefaultView.Item(Item).Row
                        If rdr IsNot Nothing Then
                            rdr.BeginEdit()
                            rdr("UserName") = editUserForm.tb_User_Name.Text
                            rdr("SON") = editUserForm.tb_SignOn.Text
                            rdr("Department") = editUserForm.cb_User_Department.SelectedValue
                            rdr.EndEdit()

                        End If
                    End If
                    .Dispose() 'This object is no longer needed
                    Me.Show() 'Re-show this screen
                End With

            Case "departments"
                ' The InputBox opens with the current name already filled in. Cancel returns an
                ' empty string, which the next test treats as no change.
                Dim newDeptName = InputBox("Edit the department name below", "Edit department", dtgrid_rules.Item(Item, 1))
                ' A rename only happens when the new name is not blank and differs from the old
                ' one. Users and rules that refer to the old name are changed in the database
                ' here, while the department row itself changes only in memory until close.
                If newDeptName <> dtgrid_rules.Item(Item, 1) And newDeptName <> "" Then
                    'The data has changed and is not blank.
                    'Now we need to update any rules and Users to this name change
                    Dim oldDeptSql As String = Convert.ToString(dtgrid_rules.Item(dtgrid_rules.CurrentRowIndex, 1)).Replace("'", "''")
                    Dim UserSQL = "Select Users.ID, Users.Department FROM Users WHERE Users!Department = '" & oldDeptSql & "';"
                    Dim RuleSQL = "SELECT rules.ID, rules.Department FROM rules WHERE (rules!Department Like '%?#?" & oldDeptSql & "?#?%' or rules!Department Like '" & oldDeptSql & "?#?%');"
                    Dim associatedUsersData = db.getDataFromDB(UserSQL, tablename, Nothing, False)
                    Dim associatedRuleData = db.getDataFromDB(RuleSQL, tablename, Nothing, False)
                    ' One notice covers users and rules together, shown when either set is
                    ' non-empty.
                    If associatedRuleData.Tables(tablename).Rows.Count > 0 Or associatedUsersData.Tables(tablename).Rows.Count > 0 Then
                        MessageBox.Show("This department name is associated to Users / Rules." & Environment.NewLine & _
                                        "All affected Users / Rules will be automatically updated.", "Please Note", MessageBoxButtons.OK)
                    End If
                    If associatedUsersData.Tables(tablename).Rows.Count > 0 Then
                        For Each row As DataRow In associatedUsersData.Tables(tablename).Rows
                            row.BeginEdit()
                            row("Department") = newDeptName
                            row.EndEdit()
                        Next
                        ' The users' new department is saved at once through the same select
                        ' string that loaded those rows.
                        db.UpdateDB(associatedUsersData, tablename, UserSQL)
                    End If
                    If associatedRuleData.Tables(tablename).Rows.Count > 0 Then
                        For Each row As DataRow In associatedRuleData.Tables(tablename).Rows
                            Dim rulestring As String = row("Department")
                            ' Only whole entries of the combined department string are replaced,
                            ' so a longer name that holds the old one stays as it is.
                            rulestring = String.Join("?#?", From entry In rulestring.Split(New String() {"?#?"}, StringSplitOptions.None) Select If(entry = Convert.ToString(dtgrid_rules.Item(Item, 1)), newDeptName, entry))
                            row.BeginEdit()
                            row("Department") = rulestring
                            row.EndEdit()
                        Next
                        ' The rules' rewritten department strings are saved immediately, before
                        ' the department row itself is saved on close.
                        db.UpdateDB(associatedRuleData, tablename, RuleSQL)
                    End If
                    If newDeptName <> "" Then
                        ' A Populated string was entered on the prompt so update this datasouce
                        Dim rdr As DataRow
                        'Update the data in the datasource
                        rdr = data.Tables("Departments").DefaultView.Item(Item).Row
                        If rdr IsNot Nothing Then
                            rdr.BeginEdit()
                            rdr("Department") = newDeptName
                            rdr.EndEdit()
                        End If
                    End If
                    associatedUsersData.Dispose()
                    associatedRuleData.Dispose()

                End If
        End Select
        db = Nothing 'Destroy the object as we are not saving the data via this route
    End Sub

    ''' <summary>
    ''' Clones the row holding the current cell.
    ''' </summary>
    Private Sub btn_Clone_Click(sender As Object, e As EventArgs) Handles btn_Clone.Click
        CloneSelectedItem(dtgrid_rules.CurrentCell.RowNumber)
    End Sub
    ''' <summary>
    ''' Builds a new row seeded from grid row Item through the page's create dialog, and adds it to
    ''' the DataSet on OK. What is copied depends on the page: rules copy everything except name,
    ''' comment and audit fields; tables copy only the data; users copy name and sign-on;
    ''' departments copy nothing and behave like New.
    ''' </summary>
    Private Sub CloneSelectedItem(ByVal Item As Integer)
        Select Case pageType
            Case "rules"
                Me.Hide() 'Hide the ruleScreen while the New Rule is open
                'Create a new RuleData Class' 
                ruleData = New RuleClass()
                ' Column 1 (name) and column 12 (comment) are left out on purpose, so the clone
                ' must be given its own name and description in the dialog.
                ruleData.xPath = dtgrid_rules.Item(Item, 2)
                ruleData.priority = dtgrid_rules.Item(Item, 3)
                ruleData.action1 = dtgrid_rules.Item(Item, 4)
                ruleData.action1args = dtgrid_rules.Item(Item, 5)
                ruleData.action2 = dtgrid_rules.Item(Item, 6)
                ruleData.action2args = dtgrid_rules.Item(Item, 7)
                ruleData.action3 = dtgrid_rules.Item(Item, 8)
                ruleData.action3args = dtgrid_rules.Item(Item, 9)
                ruleData.department = dtgrid_rules.Item(Item, 10)
                ruleData.expert = dtgrid_rules.Item(Item, 11)
                Try
                    ruleData.triggers = dtgrid_rules.Item(Item, 15)
                Catch ex As Exception
                    ruleData.triggers = "E;ER;ET;EM;EL;TKP;QEB"
                End Try

                If dtgrid_rules.Item(Item, 16) IsNot DBNull.Value Then
                    ruleData.ruleStart = CDate(dtgrid_rules.Item(Item, 16))
                End If
                If dtgrid_rules.Item(Item, 17) IsNot DBNull.Value Then
                    ruleData.ruleEnd = CDate(dtgrid_rules.Item(Item, 17))
                End If
                ruleData.action1Secret = dtgrid_rules.Item(Item, 18)
                ruleData.action2Secret = dtgrid_rules.Item(Item, 19)
                ruleData.action3Secret = dtgrid_rules.Item(Item, 20)

                Dim cloneRuleForm As New CreateRule
                ' screenMode "Clone" tells CreateRule that the shared ruleData already holds
                ' values taken from another rule.
                cloneRuleForm.screenMode = "Clone"
                cloneRuleForm.ShowDialog()
                If cloneRuleForm.DialogResult = System.Windows.Forms.DialogResult.OK Then
                    'add the new data
                    Dim newRow As DataRow
                    newRow = data.Tables(tablename).NewRow
                    newRow("Rulename") = ruleData.rulename
                    newRow("xpath") = ruleData.xPath
                    newRow("priority") = ruleData.priority
                    newRow("actiontype1") = ruleData.action1
                    newRow("actionargs1") = ruleData.action1args
                    newRow("actiontype2") = ruleData.action2
                    newRow("actionargs2") = ruleData.action2args
                    newRow("actiontype3") = ruleData.action3
                    newRow("actionargs3") = ruleData.action3args
                    newRow("Department") = ruleData.department
                    newRow("Expert") = ruleData.expert
                    newRow("Comment") = ruleData.description
                    newRow("Enabled") = True
                    newRow("Persistent") = False
                    newRow("Triggers") = ruleData.triggers
                    newRow("ruleStart") = ruleData.ruleStart.Date
                    newRow("ruleEnd") = ruleData.ruleEnd.Date
                    newRow("actionsecret1") = ruleData.action1Secret
                    newRow("actionsecret2") = ruleData.action2Secret
                    newRow("actionsecret3") = ruleData.action3Secret
                    newRow("ruleCreation") = Date.Now
                    newRow("ruleCreatedBy") = Environment.UserName
                    data.Tables(tablename).Rows.Add(newRow)
                End If
                cloneRuleForm.Dispose() 'Destroy the object as we are not saving the data via this route
                Me.Show()
                Exit Sub
            Case "tables"
                Me.Hide() 'Hide the ruleScreen while the New Rule is open
                Dim createlookuptable As New CreateTable
                createlookuptable.existingTableNames = data.Tables(tablename)
                ' Only the entries are copied, with commas turned into line breaks. The table name
                ' stays empty, so the copy gets a new name.
                createlookuptable.tb_TableData.Text = Convert.ToString(dtgrid_rules.Item(Item, 2)).Replace(",", Environment.NewLine)
                createlookuptable.ShowDialog()
                If createlookuptable.DialogResult = System.Windows.Forms.DialogResult.OK Then
                    'add the new data
                    Dim newRow As DataRow
                    newRow = data.Tables(tablename).NewRow
                    newRow("LookUpTableName") = createlookuptable.tb_Table_Name.Text
                    Dim tableLines() As String = (From line In createlookuptable.tb_TableData.Lines Where Not String.IsNullOrEmpty(line.Trim) Select line.Trim.Replace(",", "")).ToArray
                    newRow("LookUpTableData") = String.Join(",", tableLines)
                    data.Tables(tablename).Rows.Add(newRow)
                End If
                createlookuptable.Dispose() 'This object is no longer needed
                Me.Show() 'Re-show this sceen
                Exit Sub
            Case "departments"
                Dim newDept As String
                ' Departments have only a name, so a clone is the same as creating a new
                ' department.
                newDept = InputBox("Enter name of new Department", "Create new department")
                If newDept <> "" Then
                    Dim newRow As DataRow
                    newRow = data.Tables(tablename).NewRow
                    newRow("Department") = newDept
                    data.Tables(tablename).Rows.Add(newRow)
                End If
                Exit Sub
            Case "users"
                Dim createUserForm As New createUser
                ' Name and sign-on are copied as a starting point, while the department is cleared
                ' below and must be picked again.
                createUserForm.tb_User_Name.Text = dtgrid_rules.Item(Item, 1)
                createUserForm.tb_SignOn.Text = dtgrid_rules.Item(Item, 2)
                Me.Hide() 'Hide the ruleScreen while the New Rule is open
                'Ensure the combo box has no value ahead of opening the user creation Screen
                createUserForm.cb_User_Department.SelectedIndex = -1
                createUserForm.ShowDialog()
                If createUserForm.DialogResult = System.Windows.Forms.DialogResult.OK Then
                    'add the new data
                    Dim newRow As DataRow
                    newRow = data.Tables(tablename).NewRow
                    newRow("UserName") = createUserForm.tb_User_Name.Text
                    newRow("SON") = createUserForm.tb_SignOn.Text
                    newRow("Department") = createUserForm.cb_User_Department.SelectedValue
                    data.Tables(tablename).Rows.Add(newRow)
                End If
                createUserForm.Dispose() 'Destroy the object as we are not saving the data via this route
                Me.Show()
        End Select
    End Sub

    ''' <summary>
    ''' Binds data.Tables(0) to the grid and sets the columns through a table style. Its MappingName
    ''' must equal the DataSet table name, or the grid ignores the style. It also clears any row
    ''' filter, sets widths for each page, warns about rule names with invalid characters, and
    ''' disables the row buttons until a row is clicked.
    ''' </summary>
    Private Sub dtGridPopulate(ByVal tablename As String)
        Dim myDataGridTableStyle As New DataGridTableStyle()
        Dim column As Short

        ' The style is added to the grid before it is configured. The column styles read below
        ' only exist once the style is mapped to the bound table.
        dtgrid_rules.TableStyles.Add(myDataGridTableStyle)
        myDataGridTableStyle.MappingName = tablename
        myDataGridTableStyle.AllowSorting = True
        data.Tables(0).DefaultView.RowFilter = ""
        dtgrid_rules.DataSource = data.Tables(0)

        ' Column 0 is hidden on every page, since width 0 removes it from view.
        myDataGridTableStyle.GridColumnStyles(0).Width = 0
        Select Case pageType
            Case "rules"
                gb_RuleList.Text = " Select Rule or click Create"
                'Ensure the other coloumns are hidden
                'TableStyleisation
                For column = 2 To 24
                    ' All rule columns from 2 to 24 are hidden first. The ones that should show
                    ' (12, 13, 14, 16, 17, 21) are then given widths again below, so this order
                    ' matters.
                    myDataGridTableStyle.GridColumnStyles(column).Width = 0
                Next
                ' The name and comment columns share the space left after the fixed columns. For
                ' example, with a grid 1000 wide, the name gets (1000−30−325)×0.5 = 322.5 and the
                ' comment gets (1000−45−325)×0.5 = 315.
                myDataGridTableStyle.GridColumnStyles(1).Width = ((dtgrid_rules.Width) - 30 - (25 + 300)) * 0.5
                myDataGridTableStyle.GridColumnStyles(12).Width = ((dtgrid_rules.Width) - 45 - (25 + 300)) * 0.5
                myDataGridTableStyle.GridColumnStyles(13).Alignment = HorizontalAlignment.Center
                myDataGridTableStyle.GridColumnStyles(13).Width = 65
                myDataGridTableStyle.GridColumnStyles(14).Alignment = HorizontalAlignment.Center
                myDataGridTableStyle.GridColumnStyles(14).Width = 65
                myDataGridTableStyle.GridColumnStyles(16).HeaderText = "Starts"
                myDataGridTableStyle.GridColumnStyles(16).Width = 65
                myDataGridTableStyle.GridColumnStyles(16).Alignment = HorizontalAlignment.Center
                myDataGridTableStyle.GridColumnStyles(16).NullText = String.Empty
                myDataGridTableStyle.GridColumnStyles(17).HeaderText = "Expiry"
                myDataGridTableStyle.GridColumnStyles(17).Width = 65
                myDataGridTableStyle.GridColumnStyles(17).Alignment = HorizontalAlignment.Center
                myDataGridTableStyle.GridColumnStyles(17).NullText = String.Empty
                myDataGridTableStyle.GridColumnStyles(21).HeaderText = "Created"
                myDataGridTableStyle.GridColumnStyles(21).Width = 65
                myDataGridTableStyle.GridColumnStyles(21).Alignment = HorizontalAlignment.Center
                myDataGridTableStyle.GridColumnStyles(21).NullText = String.Empty

                ' DataTable.Select with the invalid-character expression returns the offending
                ' rules. Their names (column 1) are listed in the warning.
                Dim badChars = data.Tables(0).Select(invalidCharRuleString)
                If badChars.Count > 0 Then
                    Dim ruleNames As String = ""
                    For Each r As DataRow In badChars
                        ruleNames &= Environment.NewLine & r(1)
                    Next
                    If MessageBox.Show("You have invalid characters in the follow rules " & Environment.NewLine & ruleNames & _
                                    Environment.NewLine & Environment.NewLine & "Please edit these rules to remove any <, >, &, ' or "" characters" & _
                                    Environment.NewLine & Environment.NewLine & "Click OK to filter the display to these rules, or Cancel to return to the full list", _
                                  "Invalid Characters Found", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                        ' Choosing OK narrows the grid to the offending rules. The filter box
                        ' shows "Invalid Chars", the phrase btn_Filter_Click maps back to the same
                        ' expression.
                        data.Tables(0).DefaultView.RowFilter = invalidCharRuleString
                        dtgrid_rules.DataSource = data.Tables(0)
                        txtFilterPhrase.Text = "Invalid Chars"
                    End If
                End If


            Case "tables"
                gb_RuleList.Text = " Select Table Or click Create"
                'TableStyleisation
                myDataGridTableStyle.GridColumnStyles(1).Width = ((dtgrid_rules.Width) - 20) * 0.3
                myDataGridTableStyle.GridColumnStyles(2).Width = ((dtgrid_rules.Width) - 20) * 0.7
            Case "users"
                gb_RuleList.Text = " Select User Or click Create"
                'TableStyleisation
                myDataGridTableStyle.GridColumnStyles(1).Width = ((dtgrid_rules.Width) - 20) * 0.35
                myDataGridTableStyle.GridColumnStyles(2).Width = ((dtgrid_rules.Width) - 20) * 0.15
                myDataGridTableStyle.GridColumnStyles(3).Width = ((dtgrid_rules.Width) - 20) * 0.5
            Case "departments"
                gb_RuleList.Text = " Select Department Or click Create"
                'TableStyleisation
                myDataGridTableStyle.GridColumnStyles(1).Width = ((dtgrid_rules.Width) - 20)
        End Select
        'Disable the Edit, Copy & Delete buttons
        btn_Edit.Enabled = False
        ' The buttons stay off until a mouse-up on the grid turns them on, so Edit, Delete and
        ' Clone cannot run before the user clicks in the grid.
        btn_Delete.Enabled = False
        btn_Clone.Enabled = False
        myDataGridTableStyle = Nothing 'Just making sure that the tablestyle number is not left hanging in memory
    End Sub

    ''' <summary>
    ''' Hit-test result taken on MouseDown and read on the next MouseUp, so the two handlers must
    ''' run in that order for one click.
    ''' </summary>
    Dim hti As DataGrid.HitTestInfo
    ''' <summary>
    ''' Turns on the row buttons, then handles only clicks that landed on a cell. Clicking column 13
    ''' or 14 flips that cell's boolean in the bound data, and a click anywhere else selects the
    ''' whole row.
    ''' </summary>
    Private Sub dtgrid_rules_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles dtgrid_rules.MouseUp
        btn_Edit.Enabled = True
        btn_Delete.Enabled = True
        btn_Clone.Enabled = True
        ' The buttons are already on even when the click missed a cell, for example on a header.
        If hti.Type <> DataGrid.HitTestType.Cell Then Exit Sub
        If dtgrid_rules.VisibleRowCount <= 0 Then Exit Sub
        ' The current cell is set from the MouseDown position, and that sets the row Edit, Delete
        ' and Clone act on.
        dtgrid_rules.CurrentCell = New DataGridCell(hti.Row, hti.Column)
        ' On the rules page, columns 13 and 14 are the centred 65-wide columns. A click toggles
        ' the value directly, and the change is saved on close.
        If dtgrid_rules.CurrentCell.ColumnNumber = 13 Then
            dtgrid_rules.Item(hti.Row, 13) = Not dtgrid_rules.Item(hti.Row, 13)
            Exit Sub
        End If
        If dtgrid_rules.CurrentCell.ColumnNumber = 14 Then
            dtgrid_rules.Item(hti.Row, 14) = Not dtgrid_rules.Item(hti.Row, 14)
            Exit Sub
        End If
        ' Highlights the clicked row for every other column.
        dtgrid_rules.Select(hti.Row)
    End Sub

    ''' <summary>
    ''' Records where the button went down. MouseUp uses this position instead of the release point.
    ''' </summary>
    Private Sub dtgrid_rules_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles dtgrid_rules.MouseDown
        Dim pt As New Point(eventArgs.X, eventArgs.Y)
        hti = dtgrid_rules.HitTest(pt)
    End Sub

    ''' <summary>
    ''' Opens the edit path for a double-clicked cell.
    ''' </summary>
    Private Sub dtgrid_rules_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dtgrid_rules.DoubleClick

        Dim pt As Point
        Dim ht As DataGrid.HitTestInfo

        'Take the location of the last click
        pt = dtgrid_rules.PointToClient(Cursor.Position)
        ' EventArgs carries no coordinates, so the cursor position is turned into grid coordinates
        ' and hit-tested again.
        ht = dtgrid_rules.HitTest(pt)
        'It is possible that the double-click might take place in a
        ' DataGrid region other than a cell. Therefore, check where
        ' the click took place and only edit the item if the click
        ' took place in a cell.

        If ht.Type = DataGrid.HitTestType.Cell Then
            editSelectedItem(ht.Row)
        End If
    End Sub

    ''' <summary>
    ''' Opens the help page that matches pageType through the default handler for the address.
    ''' </summary>
    Private Sub pb_Help_Click(sender As Object, e As EventArgs) Handles pb_Help.Click
        Select Case pageType
            Case "rules"
                Process.Start("https://www.pelvirioonline.example/pelviriosolutionslessons/lessons/Create_New_Rule.html")
            Case "tables"
                Process.Start("https://www.pelvirioonline.example/pelviriosolutionslessons/lessons/Tables_NEW.html")
            Case "users"
                Process.Start("https://www.pelvirioonline.example/pelviriosolutionslessons/lessons/Users.html")
            Case "departments"
                Process.Start("https://www.pelvirioonline.example/pelviriosolutionslessons/lessons/Departments.html")
        End Select
    End Sub

    ''' <summary>
    ''' Builds a DataView RowFilter from the filter text and the page type, then rebinds the grid so
    ''' the filter takes effect.
    ''' </summary>
    Private Sub btn_Filter_Click(sender As Object, e As EventArgs) Handles btn_Filter.Click
        Dim filterText As String = String.Empty
        ' Quotes would end the string literals in the filter expression, so any text containing
        ' them is refused before the expression is built.
        If txtFilterPhrase.Text.Contains("'") Or txtFilterPhrase.Text.Contains("""") Then
            MessageBox.Show("Filter Text cannot contain "" or ' characters, please remove and try again" & Environment.NewLine & Environment.NewLine & _
                            "Alternatively, use the phrase 'Invalid Chars' (without the quotes) to search for all rules containing invalid characters", _
                             "Invalid Characters Entered", MessageBoxButtons.OK)
            Exit Sub
        End If
        Select Case pageType
            Case "rules"
                ' The exact phrase "Invalid Chars" runs the same expression used for the load-time
                ' warning, instead of a text search.
                If txtFilterPhrase.Text = "Invalid Chars" Then
                    filterText = invalidCharRuleString
                Else
                    ' The phrase fills every {0}. In xpath it must appear wrapped in double
                    ' quotes, for example ABC only matches xpath text containing "ABC" with the
                    ' quotes included.
                    filterText = String.Format("rulename LIKE '%{0}%' OR xpath LIKE '%""{0}""%' OR comment LIKE '%{0}%' OR actionargs1 LIKE '%{0}%' OR actionargs2 LIKE '%{0}%' OR actionargs3 LIKE '%{0}%' OR triggers LIKE '%{0}%'", txtFilterPhrase.Text)
                End If
            Case "tables"
                filterText = String.Format("lookuptablename LIKE '%{0}%' OR lookuptabledata LIKE '%{0}%'", txtFilterPhrase.Text)
            Case "users"
                filterText = String.Format("username LIKE '%{0}%' OR son LIKE '%{0}%' OR department LIKE '%{0}%'", txtFilterPhrase.Text)
            Case "departments"
                filterText = String.Format("department LIKE '%{0}%'", txtFilterPhrase.Text)
        End Select
        ' Filtering always works on Tables(0), the table the grid is bound to. Row indexes used by
        ' Edit, Clone and Delete are mapped through this same view.
        data.Tables(0).DefaultView.RowFilter = filterText
        dtgrid_rules.DataSource = data.Tables(0)
    End Sub

    ''' <summary>
    ''' Removes the filter and the filter text. The rows then show as in the unfiltered table, and
    ''' pending in-memory changes are kept.
    ''' </summary>
    Private Sub btn_ClearFilter_Click(sender As Object, e As EventArgs) Handles btn_ClearFilter.Click
        data.Tables(0).DefaultView.RowFilter = ""
        dtgrid_rules.DataSource = data.Tables(0)
        txtFilterPhrase.Text = ""
    End Sub


End Class
