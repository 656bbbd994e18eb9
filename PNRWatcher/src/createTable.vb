' A dialog form for entering a table's name and data, which blocks a save when a field is empty or
' the new name clashes with an existing one. When an existing table is renamed, it can also
' rewrite every stored rule that refers to the old name. Rule rows are loaded with
' dbFunctions.getDataFromDB, edited in memory, and written back with UpdateDB, once for each
' referring column. Setting DialogResult closes the dialog: OK after a save, Cancel after a
' confirmed cancel.
Imports System.Windows.Forms
Imports DatabaseHandler.dbFunctions
Imports DatabaseHandler

Public Class CreateTable

    ''' <summary>
    ''' Read only on save when the name differs from originalTableName, so it must be set before
    ''' then; column index 1 of each row holds the name that is compared.
    ''' </summary>
    Public existingTableNames As DataTable
    ''' <summary>
    ''' Empty for a brand-new table. It decides whether the duplicate check and the rule rewriting
    ''' run.
    ''' </summary>
    Public originalTableName As String
    ''' <summary>
    ''' Used as the key under which query results are read back through Tables(tableName) and handed
    ''' to UpdateDB. It must be non-empty for rules to be rewritten on rename.
    ''' </summary>
    Public tableName As String

    Private Sub btn_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles btn_Cancel.Click
        ' Answering No leaves DialogResult unset, so the dialog stays open.
        If MessageBox.Show("Are you sure you wish to cancel ?", "Confirm Cancel", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub btn_Save_Click(sender As System.Object, e As System.EventArgs) Handles btn_Save.Click
        'Check all data on form is present
        If tb_Table_Name.Text = "" Or tb_TableData.Text = "" Then
            ' Both the name box and the data box must be non-empty before anything else is
            ' checked.
            MessageBox.Show("All fields are mandatory", "Required data missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        'If we are modifying an existing table then check if the name has changed
        If tb_Table_Name.Text <> originalTableName Then
            'Check that the new name is unique
            For Each row As DataRow In existingTableNames.Rows
                ' An unchanged name skips this loop, so editing a table never collides with its
                ' own row.
                If row.ItemArray(1) = tb_Table_Name.Text Then
                    MessageBox.Show("A table already exists with that name, please change the name of this table and try again", "Duplicate Table Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
            'If the new name is unique then prompt the user to update any existing rules that reference the table
            If Not String.IsNullOrEmpty(originalTableName) And Not String.IsNullOrEmpty(tableName) Then
                If MessageBox.Show("You have renamed the table, do you wish to update all rules with the new table name?", "Update Rules", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim myDBF As New dbFunctions
                    Dim xpathSql As String
                    ' Doubled quotes keep the old name valid inside the SQL string literals. The
                    ' in-memory Replace calls use the raw name because they match column text, not
                    ' SQL.
                    Dim safeName As String = originalTableName.Replace("'", "''")

                    '############ Doing additional stuff for TBL! activity ############
                    'Update Rules that use the TBL! values
                    xpathSql = "SELECT rules.ID, rules.Rulename, rules.xpath FROM rules WHERE rules!xpath LIKE '%$" & safeName & "$%';"
                    ' Each query selects ID, Rulename and one text column, so index 2 is always
                    ' the column rewritten. The same SQL is passed to UpdateDB for the write-back.
                    Dim xpathRules As DataSet = myDBF.getDataFromDB(xpathSql, tableName, Nothing, False)
                    If xpathRules.Tables(tableName).Rows.Count > 0 Then
                        For Each row As DataRow In xpathRules.Tables(tableName).Rows
                            row.BeginEdit()
                            ' Example: renaming Fares to Fares2 turns the xpath "/a/$Fares$/b"
                            ' into "/a/$Fares2$/b". The $ delimiters stop a name that merely
                            ' contains Fares from matching.
                            row(2) = Convert.ToString(row(2)).Replace("$" & originalTableName & "$", "$" & tb_Table_Name.Text & "$")
                            row.EndEdit()
                        Next
                        ' The database is written only when at least one rule matched.
                        myDBF.UpdateDB(xpathRules, tableName, xpathSql)
                    End If
                    xpathRules.Dispose()

                    '########## Doing called renamed table ##########
                    Dim action1Sql As String
                    'Update Rules that use the SELECT FROM anywhere
                    action1Sql = "SELECT rules.ID, rules.Rulename, rules.actionargs1 FROM rules WHERE rules!actiontype1 = 'Select From Table' AND rules!actionargs1 LIKE '%?#?" & safeName & "%';"
                    ' Action arguments name a table after a ?#? marker and count only when that
                    ' slot's action type is 'Select From Table'. Slots 1, 2 and 3 each repeat this
                    ' same query-edit-update pattern, e.g. "?#?Fares" becomes "?#?Fares2".
                    Dim action1Rules As DataSet = myDBF.getDataFromDB(action1Sql, tableName, Nothing, False)
                    If action1Rules.Tables(tableName).Rows.Count > 0 Then
                        For Each row As DataRow In action1Rules.Tables(tableName).Rows
                            row.BeginEdit()
                            row(2) = Convert.ToString(row(2)).Replace("?#?" & originalTableName, "?#?" & tb_Table_Name.Text)
                            row.EndEdit()
                        Next
                        myDBF.UpdateDB(action1Rules, tableName, action1Sql)
                    End If
                    action1Rules.Dispose()

                    Dim action2Sql As String
                    'Update Rules that use the SELECT FROM anywhere
                    action2Sql = "SELECT rules.ID, rules.Rulename, rules.actionargs2 FROM rules WHERE rules!actiontype2 = 'Select From Table' AND rules!actionargs2 LIKE '%?#?" & safeName & "%';"
                    Dim action2Rules As DataSet = myDBF.getDataFromDB(action2Sql, tableName, Nothing, False)
                    If action2Rules.Tables(tableName).Rows.Count > 0 Then
                        For Each row As DataRow In action2Rules.Tables(tableName).Rows
                            row.BeginEdit()
                            row(2) = Convert.ToString(row(2)).Replace("?#?" & originalTableName, "?#?" & tb_Table_Name.Text)
                            row.EndEdit()
                        Next
                        myDBF.UpdateDB(action2Rules, tableName, action2Sql)
                    End If
                    action2Rules.Dispose()

                    Dim action3Sql As String
                    'Update Rules that use the SELECT FROM anywhere
                    action3Sql = "SELECT rules.ID, rules.Rulename, rules.actionargs3 FROM rules WHERE rules!actiontype3 = 'Select From Table' AND rules!actionargs3 LIKE '%?#?" & safeName & "%';"
                    Dim action3Rules As DataSet = myDBF.getDataFromDB(action3Sql, tableName, Nothing, False)
                    If action3Rules.Tables(tableName).Rows.Count > 0 Then
                        For Each row As DataRow In action3Rules.Tables(tableName).Rows
                            row.BeginEdit()
                            row(2) = Convert.ToString(row(2)).Replace("?#?" & originalTableName, "?#?" & tb_Table_Name.Text)
                            row.EndEdit()
                        Next
                        myDBF.UpdateDB(action3Rules, tableName, action3Sql)
                    End If
                    action3Rules.Dispose()

                    '######### Doing triggers ########
                    Dim triggerSql As String
                    'Update all Triggers that are on the table name
                    triggerSql = "SELECT rules.ID, rules.Rulename, rules.Triggers FROM rules WHERE rules!Triggers LIKE '%($" & safeName & "$)%';"
                    ' Triggers wrap the table name as ($name$), so "($Fares$)" becomes
                    ' "($Fares2$)".
                    Dim triggerRules As DataSet = myDBF.getDataFromDB(triggerSql, tableName, Nothing, False)
                    If triggerRules.Tables(tableName).Rows.Count > 0 Then
                        For Each row As DataRow In triggerRules.Tables(tableName).Rows
                            row.BeginEdit()
                            row(2) = Convert.ToString(row(2)).Replace("($" & originalTableName & "$)", "($" & tb_Table_Name.Text & "$)")
                            row.EndEdit()
                        Next
                        myDBF.UpdateDB(triggerRules, tableName, triggerSql)
                    End If
                    triggerRules.Dispose()

                    myDBF = Nothing
                End If
            End If
        End If
        ' Reached for an unchanged name, a new table, a declined update, or after the rules are
        ' rewritten; the dialog then closes with OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tb_Table_Name_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tb_Table_Name.KeyPress
        ' Whitespace, punctuation (including underscore) and symbol keys are swallowed, so a typed
        ' name holds only letters and digits, while control keys such as backspace still pass.
        If Char.IsWhiteSpace(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Then
            e.Handled = True    'Ignore character
        End If
    End Sub

End Class
