' Validation and helper routines for the rule editor form. WorkOutOp translates between numeric
' operator codes and bracketed operator tokens. verifyscreen checks the controls in a fixed order,
' shows a message box at the first problem it finds and returns False, or returns True when every
' check passes. TurnOffScreenItems and TurnOnScreenItems lock and unlock the same set of group
' boxes and buttons.
Imports System.Reflection
Imports System.Xml.XPath
Imports DatabaseHandler
Imports Wmhelp.XPath2

Partial Public Class CreateRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps in both directions within one Select. "1" to "14" give the matching token and each
    ''' token gives its code back, so "7" returns "[&gt;]" and "[&gt;]" returns "7". A single Select
    ''' works because the two sets of keys never overlap.
    ''' </summary>
    Private Function WorkOutOp(caseCheck As String) As String

        Select Case caseCheck
            Case "1"
                Return "[=]"
            Case "2"
                Return "[!=]"
            Case "3"
                Return "[E]"
            Case "4"
                Return "[!E]"
            Case "5"
                Return "[C]"
            Case "6"
                Return "[!C]"
            Case "7"
                Return "[>]"
            Case "8"
                Return "[>=]"
            Case "9"
                Return "[<]"
            Case "10"
                Return "[<=]"
            Case "11"
                Return "[T]"
            Case "12"
                Return "[!T]"
            Case "13"
                Return "[P]"
            Case "14"
                Return "[!P]"
            Case "[=]"
                Return "1"
            Case "[!=]"
                Return "2"
            Case "[E]"
                Return "3"
            Case "[!E]"
                Return "4"
            Case "[C]"
                Return "5"
            Case "[!C]"
                Return "6"
            Case "[>]"
                Return "7"
            Case "[>=]"
                Return "8"
            Case "[<]"
                Return "9"
            Case "[<=]"
                Return "10"
            Case "[T]"
                Return "11"
            Case "[!T]"
                Return "12"
            Case "[P]"
                Return "13"
            Case "[!P]"
                Return "14"
        End Select
        ' Any input outside the 28 cases, including an empty string, falls through to Nothing, so
        ' callers must handle a Nothing result.
        Return Nothing
    End Function

    ''' <summary>
    ''' On success the checks can also change the trigger box, because a trailing ";" is added to
    ''' it.
    ''' </summary>
    Private Function verifyscreen() As Boolean

        ' Which criteria field is required depends on the active tab: the wizard needs the
        ' condition text and the expert tab needs the XPath box. If neither tab is selected, no
        ' criteria check is made.
        If (tc_Construction.SelectedTab Is tp_Wizard And txt_RuleCondition.Text = "") Or
           (tc_Construction.SelectedTab Is tp_Expert And rtb_xPath.Text.Trim(" ") = "") Then
            MessageBox.Show("No rule criteria has been entered", "Criteria Missing", MessageBoxButtons.OK)
            Return False
        End If
        If cb_ActionType1.SelectedIndex > 0 And
           (cb_ActionType1.SelectedItem <> "Invoke Viewpoint Action" And
           cb_ActionType1.SelectedItem <> "Stop Cryptic Entry") Then
            If txt_ActionArg1.Text = "" Or txt_ActionArg1.Text = "http://" Then
                MessageBox.Show("Missing Action Argument for Action 1", "Missing Data", MessageBoxButtons.OK)
                Return False
            Else
                ' These two action types also need the cryptic entry box filled in.
                If (cb_ActionType1.SelectedItem = "Prompt For Input" Or cb_ActionType1.SelectedItem = "Select From Table") And txt_Action1AppArgs.Text = "" Then
                    MessageBox.Show("Missing Cryptic Entry for Action 1", "Missing Data", MessageBoxButtons.OK)
                    Return False
                End If

            End If
        End If
        ' Uses the same rules as slot 1. The three slot blocks must be kept in step when the rules
        ' change.
        If cb_ActionType2.SelectedIndex > 0 And
           (cb_ActionType2.SelectedItem <> "Invoke Viewpoint Action" And
           cb_ActionType2.SelectedItem <> "Stop Cryptic Entry") Then
            If txt_ActionArg2.Text = "" Or txt_ActionArg2.Text = "http://" Then
                MessageBox.Show("Missing Action Argument for Action 2", "Missing Data", MessageBoxButtons.OK)
                Return False
            Else
                If (cb_ActionType2.SelectedItem = "Prompt For Input" Or cb_ActionType2.SelectedItem = "Select From Table") And txt_Action2AppArgs.Text = "" Then
                    MessageBox.Show("Missing Cryptic Entry for Action 2", "Missing Data", MessageBoxButtons.OK)
                    Return False
                End If
            End If
        End If
        If cb_ActionType3.SelectedIndex > 0 And
           (cb_ActionType3.SelectedItem <> "Invoke Viewpoint Action" And
           cb_ActionType3.SelectedItem <> "Stop Cryptic Entry") Then
            If txt_ActionArg3.Text = "" Or txt_ActionArg3.Text = "http://" Then
                MessageBox.Show("Missing Action Argument for Action 3", "Missing Data", MessageBoxButtons.OK)
                Return False
            Else
                If (cb_ActionType3.SelectedItem = "Prompt For Input" Or cb_ActionType3.SelectedItem = "Select From Table") And txt_Action3AppArgs.Text = "" Then
                    MessageBox.Show("Missing Cryptic Entry for Action 3", "Missing Data", MessageBoxButtons.OK)
                    Return False
                End If
            End If
        End If
        ' This check runs after the per-slot checks, so it is reached only when no slot produced
        ' an earlier message.
        If cb_ActionType1.SelectedIndex = 0 And cb_ActionType2.SelectedIndex = 0 And cb_ActionType3.SelectedIndex = 0 Then
            MessageBox.Show("No Action has been selected", "Action Missing", MessageBoxButtons.OK)
            Return False
        End If
        ' Trim(" ") removes only spaces, so a name made of tabs would pass the empty test.
        Dim RuleName As String = txt_RuleName.Text.Trim(" ")
        If RuleName = "" Then
            MessageBox.Show("No rule name has been entered", "Criteria Missing", MessageBoxButtons.OK)
            ' Switches to the details tab first so the focused text box is visible.
            tc_rules.SelectedTab = tp_details
            txt_RuleName.Focus()
            Return False
        ElseIf RuleName.Contains("'") Or RuleName.Contains("""") Or RuleName.Contains("&") Or RuleName.Contains(">") Or RuleName.Contains("<") Then
            MessageBox.Show("Rule Name contains special characters, please remove any "", ', &, < or > and try again", "Invalid Characters", MessageBoxButtons.OK)
            tc_rules.SelectedTab = tp_details
            txt_RuleName.Focus()
            Return False
        ElseIf txt_Description.Text.Trim(" ") = "" Then
            MessageBox.Show("No rule description has been entered", "Criteria Missing", MessageBoxButtons.OK)
            Return False
        ElseIf lb_Department.SelectedValue = "" Then
            MessageBox.Show("No department has been selected", "Required data missing", MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
            Return False
        ElseIf txt_EntryTriggers.Text.Trim = "" Then
            MessageBox.Show("No Entry Trigger has been entered", "Triggers Missing", MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
            Return False
        Else
            ' Adding a final ";" makes Split always yield a trailing empty element, and the loop
            ' skips it by stopping at Length - 2. For example, "ER;/X/" becomes "ER;/X/;", splits
            ' into "ER", "/X/" and "", and only indexes 0 and 1 are checked. An inner gap such as
            ' "ER;;ET" still fails the empty test.
            If Not txt_EntryTriggers.Text.EndsWith(";") Then
                txt_EntryTriggers.Text = txt_EntryTriggers.Text + ";"
            End If
            Dim triggers() As String = txt_EntryTriggers.Text.Split(";")
            For LoopControl As Int16 = 0 To triggers.Length - 2
                Dim trig As String = triggers(LoopControl).Trim()
                If String.IsNullOrEmpty(trig) Then
                    MessageBox.Show("Entry triggers contain an empty item, please check and try again",
                                    "Incorrect Triggers", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' An item that spans a line break is rejected, because the whole
                ' Environment.NewLine sequence appears inside it.
                If trig.Contains(Environment.NewLine) Then
                    MessageBox.Show("Entry triggers contain a 'return' character, please check and try again",
                                    "Incorrect Triggers", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' Items wrapped in slashes are treated as regular expressions. The pattern looks
                ' for a default trigger between slashes, with an optional caret, so "/^ER/"
                ' matches. Answering Yes lets the trigger through.
                If trig.StartsWith("/") And trig.EndsWith("/") Then
                    Dim match = System.Text.RegularExpressions.Regex.Match(trig, "(/\^?E/|/\^?ER/|/\^?ET/|/\^?EM/|/\^?EL/|/\^?TKP/|/\^?HB:/|/\^?QEB/)")
                    If match.Success Then
                        If MessageBox.Show(
                            "You have included one of the 'default' Triggers (E;ER;ET;EM;EL;TKP;HB:;QEB) in a Regular Expression trigger which should be avoided, did you mean to do this?",
                            "Confirm Trigger", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                            Return False
                        End If
                    End If
                    ' Patterns containing a ($Name$) placeholder are not syntax-checked here.
                    If System.Text.RegularExpressions.Regex.Matches(trig, "\(\$(?<TableName>[A-z0-9]*)\$\)").Count = 0 Then
                        Try
                            ' Building the Regex from trig throws on bad syntax, for example
                            ' "/a(b/" with its unbalanced parenthesis. The empty input only makes
                            ' the construction happen, and the surrounding slashes stay part of
                            ' the pattern.
                            System.Text.RegularExpressions.Regex.Match("", trig)
                        Catch ex As Exception
                            MessageBox.Show($"The trigger {trig} has an invalid regular expression syntax, please correct and try again",
                                            "Invalid Trigger", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End Try

                    End If
                End If
            Next
            ' Reached only after every trigger item has passed all of the checks.
            Return True
        End If

    End Function

    ''' <summary>
    ''' Disables the four group boxes along with Close and Save. TurnOnScreenItems must follow, or
    ''' the form stays locked.
    ''' </summary>
    Private Sub TurnOffScreenItems()
        gb_BFFields.Enabled = False
        gb_Criteria.Enabled = False
        gb_Condition.Enabled = False
        gb_Action.Enabled = False
        btn_Close.Enabled = False
        btn_Save.Enabled = False
    End Sub
    ''' <summary>
    ''' Exact inverse of TurnOffScreenItems, restoring the same six controls.
    ''' </summary>
    Private Sub TurnOnScreenItems()
        gb_BFFields.Enabled = True
        gb_Criteria.Enabled = True
        gb_Condition.Enabled = True
        gb_Action.Enabled = True
        btn_Close.Enabled = True
        btn_Save.Enabled = True
    End Sub

End Class
