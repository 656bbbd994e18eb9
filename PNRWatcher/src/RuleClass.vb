Imports System.Text.RegularExpressions
''' <summary>
''' Holds one rule: its match expression, schedule and audit fields, and three action slots, each
''' with a name, an argument string and a secret flag kept as text.
''' </summary>
Public Class RuleClass
    Public rulename As String
    Public xPath As String
    Public priority As String
    Public department As String
    Public description As String
    Public action1 As String
    Public action1args As String
    Public action1Secret As String
    Public action2 As String
    Public action2args As String
    Public action2Secret As String
    Public action3 As String
    Public action3args As String
    Public action3Secret As String
    Public expert As Boolean
    ''' <summary>
    ''' Reading returns the text as normalised by the setter, not the raw value that was assigned.
    ''' </summary>
    Public Property triggers As String
        Get
            Return Me._triggers
        End Get
        Set(value As String)
            ' append ";" if not present as last char
            If Not value.EndsWith(";") Then
                value += ";"
            End If
            ' Check for simple triggers, such as "E"
            Dim triggerPattern = "/(?<NonRegexTrigger>(E|ER|ET|EM|EL|TKP|HB\:|RNEX|QEB))/"
            Dim triggerReplacement = "${NonRegexTrigger}"
            If Regex.IsMatch(value, triggerPattern) Then
                ' Every occurrence is replaced, e.g. "/E/;/TKP/;" becomes "E;TKP;".
                value = Regex.Replace(value, triggerPattern, triggerReplacement)
            End If
            Me._triggers = value
        End Set
    End Property
    Private _triggers As String
    Public ruleStart As DateTime
    Public ruleEnd As DateTime
    Public neverExpires As Boolean
    Public ruleCreation As DateTime
    Public ruleCreatedBy As String
    Public ruleModified As DateTime
    Public ruleModifiedBy As String
    ''' <summary>
    ''' Packs the form's choices into the action slot given by num; any num other than 1 or 2 fills
    ''' action 3.
    ''' </summary>
    Public Sub setAction(ByVal num As String,
                         ByVal actionList As ComboBox,
                         ByVal ActionArg As String,
                         ByVal ActionFileArg As String,
                         ByVal DropDownAction As String,
                         ByVal actionSecret As CheckBox,
                         ByVal actionTable As ComboBox,
                         ByVal chkOpenMaximised As CheckBox,
                         ByVal chkToScreen As CheckBox,
                         ByVal InputFormat As String)

        Dim args As String = ""
        ' SelectedItem must not be Nothing. Actions not listed below keep empty arguments.
        Select Case actionList.SelectedItem.ToString
            Case "Display Alert"
                args = ActionArg
            Case "XML Handoff"
                args = ActionArg
            Case "Make Entry"
                args = ActionArg
                ' Flags are extra "?#?" fields after the main argument, so "x" with the box ticked
                ' becomes "x?#?ToScreen".
                If chkToScreen.Checked Then args &= "?#?ToScreen"
            Case "Open Web Page"
                args = ActionArg
                If chkOpenMaximised.Checked Then
                    args &= "?#?Maximised"
                End If
            Case "Open Word Document", "Open Excel Workbook", "Open Other File"
                args = ActionArg
                If chkOpenMaximised.Checked Then
                    args &= "?#?Maximised"
                End If
            Case "Launch Application"
                ' Fields are joined by "?#?" in a fixed order, e.g. "a.exe", "p" and maximised
                ' give "a.exe?#?p?#?Maximised".
                args = ActionArg & "?#?" & ActionFileArg
                If chkOpenMaximised.Checked Then
                    args &= "?#?Maximised"
                End If
            Case "Prompt For Input"
                args = ActionArg & "?#?" & ActionFileArg
                ' The format is appended only when given, so args holds two or three fields.
                If Not String.IsNullOrEmpty(InputFormat) Then args &= "?#?" & InputFormat
            Case "Select From Table"
                ' Concatenating with & turns a Nothing SelectedValue into empty text, which leaves
                ' a trailing "?#?".
                args = ActionArg & "?#?" & ActionFileArg & "?#?" & actionTable.SelectedValue
            Case "Invoke Viewpoint Action"
                ' For this action and the next, only the dropdown choice is kept and ActionArg is
                ' ignored.
                args = DropDownAction
            Case "Stop Cryptic Entry"
                args = DropDownAction
        End Select
        ' The string num is compared numerically with 1 and 2, so "1" and "01" both select slot 1;
        ' text that is not numeric raises a conversion error instead of reaching Case Else.
        Select Case num
            Case 1
                ' The selected item is converted to its string form when it is assigned.
                Me.action1 = actionList.SelectedItem
                Me.action1args = args
                ' The check state is stored as its text, "True" or "False".
                Me.action1Secret = actionSecret.Checked
            Case 2
                Me.action2 = actionList.SelectedItem
                Me.action2args = args
                Me.action2Secret = actionSecret.Checked
            Case Else
                Me.action3 = actionList.SelectedItem
                Me.action3args = args
                Me.action3Secret = actionSecret.Checked
        End Select
    End Sub

End Class
