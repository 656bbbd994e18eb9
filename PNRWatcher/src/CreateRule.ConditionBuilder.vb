' Builds a rule condition as text in txt_RuleCondition from space-separated tokens that these
' handlers write and recognise: a field as <name> taken from tree_BFStructure, an operator in
' square brackets returned by WorkOutOp for the cb_Operators index, and a quoted value taken from
' txt_Criteria, or written as "$name$" from cb_TableNames. Clauses are joined by and/or, and any
' run of them can be wrapped in "( ... )". The Enabled and Visible flags of the buttons carry the
' editing state between handlers: a disabled btn_And means the condition is waiting for a new
' clause, and btn_Add is enabled only once the chosen operator has what it needs. Right-clicking a
' selected token picks a context menu by the token's shape. btn_UpdateOp_Click, btn_Update_Click
' and btn_UpdateBFField_Click rewrite whatever is selected in txt_RuleCondition, so that selection
' must still cover the token when they run. The three action tabs share one pattern that hands
' each tab's own controls to SwitchActionArgInput.
Partial Public Class CreateRule
    Inherits System.Windows.Forms.Form

#Region "Selection in the Tree"
    Private Sub tree_BFStructure_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tree_BFStructure.AfterSelect
        gb_Criteria.Text = " " + e.Node.Text + " - Criteria"
        'provide instructions via tooltip
        If tree_BFStructure.SelectedNode IsNot tree_BFStructure.Nodes(0) Then
            ' The XPath "//" + node text + "/@hint" matches an element of that name anywhere in
            ' xmlDoc; the first match's hint becomes the tooltip. A node without a hint leaves the
            ' previous tooltip in place.
            If xmlDoc.SelectNodes("//" + e.Node.Text + "/@hint").Count > 0 Then
                ToolTip1.SetToolTip(txt_Criteria, xmlDoc.SelectSingleNode("//" + e.Node.Text + "/@hint").InnerXml)
            End If
            If xmlDoc.SelectNodes("//" + e.Node.Text + "/@xpath").Count > 0 Then
                ' The node's xpath attribute, when present, is shown as the title of the condition
                ' group box.
                gb_expRuleCondition.Text = " " + xmlDoc.SelectSingleNode("//" + e.Node.Text + "/@xpath").InnerText
            End If
            ' btn_And is disabled at the start and right after and/or is appended (see
            ' btn_And_Click, btn_Or_Click, btn_ClearRule_Click), so operators become selectable
            ' only when a new clause is expected.
            If btn_And.Enabled = False Then
                cb_Operators.Enabled = True
            End If
        End If

    End Sub
#End Region

#Region "Expand All Nodes"
    Private Sub btn_ExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ExpandAll.Click
        tree_BFStructure.ExpandAll()
    End Sub
#End Region

#Region "Collapse All Nodes"
    Private Sub btn_CollapseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CollapseAll.Click
        tree_BFStructure.CollapseAll()
    End Sub
#End Region

#Region "Operator Changes"
    Private Sub cb_Operators_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cb_Operators.KeyPress
        ' Enter in the operator list commits the condition only for operators 3 and 4, which take
        ' no value.
        If e.KeyChar = ControlChars.Cr And (cb_Operators.SelectedIndex = 3 Or cb_Operators.SelectedIndex = 4) Then
            AddToCondition()
            ' Marking the key handled stops the Enter from being processed further by the combo
            ' box.
            e.Handled = True
        End If
    End Sub

    Private Sub cb_Operators_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_Operators.SelectedIndexChanged
        ' This check reads cb_TableNames.Visible before the next lines reset it, so leaving a
        ' table operator (11 or 12) does not disable Add here. An empty value box otherwise
        ' disables Add and Update until txt_Criteria_TextChanged enables them again.
        If txt_Criteria.Text = "" And cb_TableNames.Visible = False Then
            btn_Add.Enabled = False
            btn_UpdateOp.Enabled = False
        End If
        ' Default layout for every operator. Only 11 and 12 swap the text box for the table list
        ' again below.
        txt_Criteria.Visible = True
        cb_TableNames.Visible = False
        Select Case cb_Operators.SelectedIndex
            Case 0
                ' Clear raises TextChanged, which enables Add and Update, so the disabling lines
                ' must stay after it.
                txt_Criteria.Clear()
                txt_Criteria.CharacterCasing = CharacterCasing.Upper
                txt_Criteria.Enabled = False
                btn_UpdateOp.Enabled = False
                btn_Add.Enabled = False
            Case 1
                ' Operators 1, 2 and 5 to 10 take a typed value entered in upper case, and Add
                ' waits for text to be typed.
                txt_Criteria.Enabled = True
                txt_Criteria.CharacterCasing = CharacterCasing.Upper
            Case 2
                txt_Criteria.Enabled = True
                txt_Criteria.CharacterCasing = CharacterCasing.Upper
            Case 3
                ' Operators 3 and 4 take no value, so the box is emptied and Add is offered at
                ' once. This matches the Enter handling in cb_Operators_KeyPress.
                txt_Criteria.Clear()
                txt_Criteria.Enabled = False
                txt_Criteria.CharacterCasing = CharacterCasing.Upper
                btn_Add.Enabled = True
                btn_UpdateOp.Enabled = True
            Case 4
                txt_Criteria.Clear()
                txt_Criteria.Enabled = False
                txt_Criteria.CharacterCasing = CharacterCasing.Upper
                btn_Add.Enabled = True
                btn_UpdateOp.Enabled = True
            Case 5
                txt_Criteria.Enabled = True
                txt_Criteria.CharacterCasing = CharacterCasing.Upper
            Case 6
                txt_Criteria.Enabled = True
                txt_Criteria.CharacterCasing = CharacterCasing.Upper
            Case 7
                txt_Criteria.Enabled = True
                txt_Criteria.CharacterCasing = CharacterCasing.Upper
            Case 8
                txt_Criteria.Enabled = True
                txt_Criteria.CharacterCasing = CharacterCasing.Upper
            Case 9
                txt_Criteria.Enabled = True
                txt_Criteria.CharacterCasing = CharacterCasing.Upper
            Case 10
                txt_Criteria.Enabled = True
                txt_Criteria.CharacterCasing = CharacterCasing.Upper
            Case 11
                ' Operators 11 and 12 take their value from the table list instead of typed text,
                ' so Add is ready as soon as a table is shown.
                txt_Criteria.Enabled = False
                txt_Criteria.Visible = False
                txt_Criteria.CharacterCasing = CharacterCasing.Normal
                cb_TableNames.Visible = True
                btn_Add.Enabled = True
                btn_UpdateOp.Enabled = True
            Case 12
                txt_Criteria.Enabled = False
                txt_Criteria.Visible = False
                txt_Criteria.CharacterCasing = CharacterCasing.Normal
                cb_TableNames.Visible = True
                btn_Add.Enabled = True
                btn_UpdateOp.Enabled = True
            Case 13
                ' Operators 13 and 14 take typed text in its original case.
                txt_Criteria.Enabled = True
                txt_Criteria.CharacterCasing = CharacterCasing.Normal
            Case 14
                txt_Criteria.Enabled = True
                txt_Criteria.CharacterCasing = CharacterCasing.Normal
        End Select
    End Sub
#End Region

#Region "Criteria input changes"
    Private Sub txt_Criteria_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_Criteria.KeyPress
        ' Enter commits the clause whatever the operator. Marking it handled keeps the Enter from
        ' being processed further by the text box.
        If e.KeyChar = ControlChars.Cr Then
            AddToCondition()
            e.Handled = True
        End If
    End Sub

    Private Sub txt_Criteria_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Criteria.TextChanged
        ' Any change, including the Clear calls in cb_Operators_SelectedIndexChanged, enables Add
        ' and Update.
        btn_Add.Enabled = True
        btn_UpdateOp.Enabled = True
    End Sub
#End Region

#Region "And /Or / Add button Click"
    Private Sub btn_And_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_And.Click
        ' The leading space keeps tokens space-separated. Disabling And/Or prevents two joiners in
        ' a row, and Save stays disabled while the condition ends in a dangling joiner.
        txt_RuleCondition.AppendText(" and")
        btn_And.Enabled = False
        btn_Or.Enabled = False
        btn_Add.Enabled = False
        cb_Operators.Enabled = True
        txt_Criteria.Visible = True
        cb_TableNames.Visible = False
        btn_Save.Enabled = False
    End Sub

    Private Sub btn_Or_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Or.Click
        ' Same state change as btn_And_Click, with " or" as the joiner.
        txt_RuleCondition.AppendText(" or")
        btn_And.Enabled = False
        btn_Or.Enabled = False
        btn_Add.Enabled = False
        cb_Operators.Enabled = True
        txt_Criteria.Visible = True
        cb_TableNames.Visible = False
        btn_Save.Enabled = False
    End Sub

    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Add.Click
        AddToCondition()
    End Sub
#End Region

#Region "Edit Operator Click"
    Private Sub btn_UpdateOp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_UpdateOp.Click
        ' A selected "[E]" or "[!E]" stands alone with no quoted value after it, so only the token
        ' itself is replaced. The new operator's value is appended when that operator takes one.
        If txt_RuleCondition.SelectedText = "[E]" Or txt_RuleCondition.SelectedText = "[!E]" Then
            If cb_Operators.SelectedIndex = 3 Or cb_Operators.SelectedIndex = 4 Then
                txt_RuleCondition.SelectedText = WorkOutOp(cb_Operators.SelectedIndex)
            ElseIf cb_TableNames.Visible = True Then
                txt_RuleCondition.SelectedText = WorkOutOp(cb_Operators.SelectedIndex) + " " + ControlChars.Quote + "$" & cb_TableNames.SelectedValue & "$" + ControlChars.Quote
            Else
                txt_RuleCondition.SelectedText = WorkOutOp(cb_Operators.SelectedIndex) + " " + ControlChars.Quote + txt_Criteria.Text + ControlChars.Quote
            End If
        ElseIf txt_RuleCondition.SelectedText = "[T]" Or txt_RuleCondition.SelectedText = "[!T]" Then
            ' A table operator is followed by a value "$name$", so the selection is widened to the
            ' closing $". Example: "[T] "$Tab$"" at start 4 gives selEnd 9, the search from 10
            ' finds $" at 13, and Select(4, 11) covers the whole clause.
            Dim selStart As Integer = txt_RuleCondition.SelectionStart
            Dim selLen As Integer = txt_RuleCondition.SelectionLength
            Dim selEnd As Integer = selStart + selLen + 2
            Dim oldTableNameStart As Integer = txt_RuleCondition.Text.IndexOf("$" + ControlChars.Quote, selEnd + 1)
            txt_RuleCondition.Select(selStart, oldTableNameStart - selStart + 2)
            ' Here the table case is chosen by operator index rather than by
            ' cb_TableNames.Visible. cb_Operators_SelectedIndexChanged shows the list exactly for
            ' 11 and 12, so the two tests agree.
            If cb_Operators.SelectedIndex = 11 Or cb_Operators.SelectedIndex = 12 Then
                txt_RuleCondition.SelectedText = WorkOutOp(cb_Operators.SelectedIndex) + " " + ControlChars.Quote + "$" & cb_TableNames.SelectedValue & "$" + ControlChars.Quote
            ElseIf cb_Operators.SelectedIndex = 3 Or cb_Operators.SelectedIndex = 4 Then
                txt_RuleCondition.SelectedText = WorkOutOp(cb_Operators.SelectedIndex)
            Else
                txt_RuleCondition.SelectedText = WorkOutOp(cb_Operators.SelectedIndex) + " " + ControlChars.Quote + txt_Criteria.Text + ControlChars.Quote
            End If
        Else
            ' An operator that needs typed text cannot replace the old one while the value box is
            ' empty.
            If txt_Criteria.Visible = True And txt_Criteria.Enabled = True Then
                If txt_Criteria.Text.Length < 1 Then
                    MessageBox.Show("Please specify Rule Criteria arguments", "Criteria Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txt_Criteria.Focus()
                    Exit Sub
                End If
            End If
            Dim selStart As Integer = txt_RuleCondition.SelectionStart
            Dim selLen As Integer = txt_RuleCondition.SelectionLength
            ' For any other operator, the search for the closing quote starts two characters past
            ' the token, skipping the space and the opening quote. Example: "[=] "ABC"" at start s
            ' gives a search from s+5 that finds the quote at s+8, and Select(s, 9) covers the
            ' clause.
            Dim selEnd As Integer = selStart + selLen + 1
            Dim oldValueEnd As Integer = txt_RuleCondition.Text.IndexOf(ControlChars.Quote, selEnd + 1)
            txt_RuleCondition.Select(selStart, oldValueEnd - selStart + 1)
            If cb_Operators.SelectedIndex = 3 Or cb_Operators.SelectedIndex = 4 Then
                txt_RuleCondition.SelectedText = WorkOutOp(cb_Operators.SelectedIndex)
            ElseIf cb_TableNames.Visible = True Then
                txt_RuleCondition.SelectedText = WorkOutOp(cb_Operators.SelectedIndex) + " " + ControlChars.Quote + "$" & cb_TableNames.SelectedValue & "$" + ControlChars.Quote
            Else
                txt_RuleCondition.SelectedText = WorkOutOp(cb_Operators.SelectedIndex) + " " + ControlChars.Quote + txt_Criteria.Text + ControlChars.Quote
            End If
        End If
        btn_Add.Visible = True
        btn_Add.Enabled = False
        btn_Or.Visible = True
        btn_And.Visible = True

        ' Setting index 0 raises cb_Operators_SelectedIndexChanged, which clears and disables the
        ' value box and disables Add and Update again.
        cb_Operators.Enabled = False
        cb_Operators.SelectedIndex = 0

        TurnOnScreenItems()
        btn_UpdateOp.Visible = False
        btn_UpdateOpBack.Visible = False
    End Sub
#End Region

#Region "Edit Operator Back Click"
    Private Sub btn_UpdateOpBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_UpdateOpBack.Click
        ' Cancels the operator edit, leaving txt_RuleCondition unchanged.
        TurnOnScreenItems()
        ResetScreen()
        btn_UpdateOp.Visible = False
        btn_UpdateOpBack.Visible = False
    End Sub
#End Region

#Region "Edit Criteria Text"
    Private Sub txt_RuleCondition_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt_RuleCondition.MouseDown
        ' The menu is assigned on mouse down, ahead of the menu opening, so it matches the token
        ' under the current selection.
        If e.Button = Windows.Forms.MouseButtons.Right And txt_RuleCondition.SelectionLength > 0 Then
            Dim selStart As Integer = txt_RuleCondition.SelectionStart
            Dim selLen As Integer = txt_RuleCondition.SelectionLength
            ' Drops one trailing space so the shape tests below see the bare token.
            If txt_RuleCondition.SelectedText.EndsWith(" ") Then
                txt_RuleCondition.Select(selStart, selLen - 1)
                selLen = selLen - 1
            End If
            Dim selText As String = txt_RuleCondition.SelectedText
            Dim prevTxt As String = ""
            ' prevTxt holds the two characters ending one place before the selection, which are
            ' the end of the preceding token when a single space separates them. It needs more
            ' than four characters before the selection.
            If txt_RuleCondition.SelectionStart > 4 Then
                prevTxt = txt_RuleCondition.Text.Substring(txt_RuleCondition.SelectionStart - 3, 2)
            End If
            ' The tests run in order: "[T]" is checked before the generic "[...]" test, and
            ' "$name$" values before generic quoted constants. A selection matching none of them
            ' keeps the previously assigned menu.
            If selText = "and" Or selText = "or" Then
                txt_RuleCondition.ContextMenu = RCMenu_AndOr
            ElseIf selText.StartsWith("[T]") Or selText.StartsWith("[!T]") Then
                txt_RuleCondition.ContextMenu = RCMenu_TableDetails
            ElseIf (selText.StartsWith(ControlChars.Quote + "$") And selText.EndsWith("$" + ControlChars.Quote)) Then
                Exit Sub
            ElseIf selText.StartsWith(ControlChars.Quote) And selText.EndsWith(ControlChars.Quote) And Not prevTxt.Contains("P]") Then
                txt_RuleCondition.ContextMenu = RCMenu_Constant
            ElseIf selText.StartsWith("[") And selText.EndsWith("]") Then
                txt_RuleCondition.ContextMenu = RCMenu_Operator
            ElseIf selText.StartsWith("<") And selText.EndsWith(">") Then
                txt_RuleCondition.ContextMenu = RCMenu_BFField
            End If
        Else
            ' With no selection or another button, the blank menu is used.
            txt_RuleCondition.ContextMenu = RCMenu_Blank
        End If
    End Sub
#End Region

#Region "Clear Rule Condition Click"
    Private Sub btn_ClearRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClearRule.Click
        If txt_RuleCondition.Text.Length > 0 Then
            If MessageBox.Show("Are you sure you wish to clear the Rule Condition ?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                txt_RuleCondition.Clear()
                txt_Criteria.Clear()
                ' Returning to the root node fires AfterSelect, which skips the root apart from
                ' the group box title.
                tree_BFStructure.SelectedNode = tree_BFStructure.Nodes(0)
                btn_And.Enabled = False
                btn_Or.Enabled = False
                btn_Add.Enabled = False
                cb_Operators.Enabled = False
                txt_Criteria.Enabled = False
            End If
        End If
    End Sub
#End Region

#Region "Group and Ungroup apply brackets"
    Private Sub Group_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Group.Click
        If txt_RuleCondition.SelectedText.Length > 0 Then
            Dim selStart As Integer = txt_RuleCondition.SelectionStart
            Dim selLen As Integer = txt_RuleCondition.SelectionLength
            If txt_RuleCondition.SelectedText.EndsWith(" ") Then
                txt_RuleCondition.Select(selStart, selLen - 1)
                selLen = selLen - 1

            End If

            ' Drops a leading space from the selection, moving its start one place right.
            If selStart > 0 AndAlso txt_RuleCondition.Text.Substring(selStart - 1) <> " " And txt_RuleCondition.SelectedText.StartsWith(" ") Then
                txt_RuleCondition.Select(selStart + 1, selLen - 1)
                selLen = selLen - 1
                selStart = selStart + 1

            End If
            ' The group must start at the beginning of the text or just after a space, and end at
            ' the end of the text or just before one. Example: in "<A> [=] "X" and <B>", selecting
            ' "<A> [=] "X"" passes, while "A> [=]" fails because "<" precedes it.
            If (txt_RuleCondition.SelectedText.StartsWith(" ") = False And (selStart = 0 OrElse txt_RuleCondition.Text.Substring(selStart - 1, 1) = " ")) = False Or (txt_RuleCondition.SelectedText.EndsWith(" ") = False And (txt_RuleCondition.Text.Length = selStart + selLen OrElse txt_RuleCondition.Text.Substring(selStart + selLen, 1) = " ")) = False Then

                MessageBox.Show("Please ensure group selection is between rule criteria", "Incorrect group position", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txt_RuleCondition.SelectionLength = 0

                Exit Sub
            Else
                ' Replacing the whole selection with itself wrapped yields "( " + selection + "
                ' )". Reselecting the grown range (four characters longer) leaves the exact form
                ' Ungroup_Click needs. HideSelection False keeps it highlighted while focus is on
                ' the buttons.
                txt_RuleCondition.SelectedText = txt_RuleCondition.SelectedText.Replace(txt_RuleCondition.SelectedText, "( " + txt_RuleCondition.SelectedText + " )")
                txt_RuleCondition.Select(selStart, selLen + 4)
                txt_RuleCondition.HideSelection = False
            End If
        Else
            MessageBox.Show("No rule data selected", "Cannot Group", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub Ungroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_UnGroup.Click
        If txt_RuleCondition.SelectedText.Length > 0 Then
            ' Only a selection in the form Group_Click leaves is unwrapped; any other selection is
            ' left as it is without a message.
            If txt_RuleCondition.SelectedText.StartsWith("( ") And txt_RuleCondition.SelectedText.EndsWith(" )") Then
                Dim selStart As Integer = txt_RuleCondition.SelectionStart
                Dim selLen As Integer = txt_RuleCondition.SelectionLength
                ' The second Remove uses the original length: after dropping "( ", the trailing "
                ' )" sits at length-4. Example: "( A )" (5) becomes "A )", then Remove(1, 2) gives
                ' "A".
                txt_RuleCondition.SelectedText = txt_RuleCondition.SelectedText.Remove(0, 2).Remove(txt_RuleCondition.SelectedText.Length - 4, 2)
                txt_RuleCondition.Select(selStart, selLen - 4)
                txt_RuleCondition.HideSelection = False
            End If
        Else
            MessageBox.Show("No rule data selected", "Cannot Ungroup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
#End Region

#Region "Buttons on Edit Constant Group"
    Private Sub btn_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Update.Click
        ' A value of only spaces is rejected like an empty one.
        If txt_EditConstant.Text = "" Or txt_EditConstant.Text.Trim(" "c) = "" Then
            MessageBox.Show("You must provide the new constant value", "Missing Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            gb_EditConstant.Visible = False
            btn_Add.Enabled = False
            cb_Operators.SelectedIndex = 0
            cb_Operators.Enabled = False
            TurnOnScreenItems()
            ' The quoted value overwrites whatever is still selected in txt_RuleCondition, after
            ' the screen has been switched back.
            txt_RuleCondition.SelectedText = ControlChars.Quote + txt_EditConstant.Text + ControlChars.Quote
        End If

    End Sub

    Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click
        gb_EditConstant.Visible = False
        TurnOnScreenItems()
    End Sub
#End Region

#Region "Buttons on EditField"
    Private Sub btn_UpdateBFField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_UpdateBFField.Click
        ' The root node is the tree's top entry and is refused as a field, as in
        ' tree_BFStructure_AfterSelect.
        If tree_BFStructure.SelectedNode Is Nothing Then
            MessageBox.Show("Please select a Booking File Field before attempting to add rule criteria", "Booking File Field Missing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If tree_BFStructure.SelectedNode Is tree_BFStructure.Nodes(0) Then
            MessageBox.Show("The Booking File field you have chosen cannot be used in rules", "Incorrect Field", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Written as <name>, which is the shape txt_RuleCondition_MouseDown recognises as a field.
        txt_RuleCondition.SelectedText = "<" + tree_BFStructure.SelectedNode.Text + ">"
        gb_UpdateBFField.Visible = False
        TurnOnScreenItems()

    End Sub

    Private Sub btn_UpdateBFBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_UpdateBFBack.Click
        gb_UpdateBFField.Visible = False
        TurnOnScreenItems()
    End Sub
#End Region

#Region "Change Actions Selected Item"
    Private Sub cb_ActionType1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_ActionType1.SelectedIndexChanged
        ' Each tab passes its own set of controls, so the three handlers differ only in which tab
        ' they touch.
        SwitchActionArgInput(btn_FileExplorer1, cb_ActionType1, txt_ActionArg1, txt_Action1AppArgs, lbl_Action1AppArgs, cb_ActionList1, chkSecretAction1, cb_TableList1, chkOpenMaximised1, chkToScreen1, lbl_InputFormat1, txt_InputFormat1, btn_MultiLine1)
        ' The title is reset before " *" is added so repeated changes do not pile up asterisks.
        ' Index 0 means the tab has no action, and its argument box is disabled.
        tab_Action1.Text = "Action 1"
        If cb_ActionType1.SelectedIndex <> 0 Then
            tab_Action1.Text += " *"
            txt_ActionArg1.Enabled = True
        Else
            txt_ActionArg1.Enabled = False
        End If
    End Sub

    Private Sub cb_ActionType2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_ActionType2.SelectedIndexChanged
        SwitchActionArgInput(btn_FileExplorer2, cb_ActionType2, txt_ActionArg2, txt_Action2AppArgs, lbl_Action2AppArgs, cb_ActionList2, chkSecretAction2, cb_TableList2, chkOpenMaximised2, chkToScreen2, lbl_InputFormat2, txt_InputFormat2, btn_MultiLine2)
        tab_Action2.Text = "Action 2"
        If cb_ActionType2.SelectedIndex <> 0 Then
            tab_Action2.Text += " *"
            txt_ActionArg2.Enabled = True
        Else
            txt_ActionArg2.Enabled = False
        End If
    End Sub

    Private Sub cb_ActionType3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_ActionType3.SelectedIndexChanged
        SwitchActionArgInput(btn_FileExplorer3, cb_ActionType3, txt_ActionArg3, txt_Action3AppArgs, lbl_Action3AppArgs, cb_ActionList3, chkSecretAction3, cb_TableList3, chkOpenMaximised3, chkToScreen3, lbl_InputFormat3, txt_InputFormat3, btn_MultiLine3)
        tab_Action3.Text = "Action 3"
        If cb_ActionType3.SelectedIndex <> 0 Then
            tab_Action3.Text += " *"
            txt_ActionArg3.Enabled = True
        Else
            txt_ActionArg3.Enabled = False
        End If
    End Sub
#End Region

End Class
