Imports System.Xml
Imports System.Xml.XPath
Imports System.Windows.Forms
Imports System.Data.Odbc

Imports DatabaseHandler


Partial Public Class CreateRule
    Inherits System.Windows.Forms.Form

#Region "Global Variables and Constants"

    ''' <summary>
    ''' These flags start False, the default for Boolean.
    ''' </summary>
    Dim closeContains As Boolean
    ''' <summary>
    ''' Declared with Dim at class level, these flags are Private, so only code inside CreateRule,
    ''' in any of its partial parts, can read or change them, and each form instance keeps its own
    ''' set.
    ''' </summary>
    Dim closeNotContains As Boolean
    Dim closeTable As Boolean
    Dim closeNotTable As Boolean
    Dim closeAttribute As Boolean
    Dim closeOperator As Boolean

    ''' <summary>
    ''' countXpath starts False, the default for Boolean.
    ''' </summary>
    Dim countXpath As Boolean

    ''' <summary>
    ''' WithEvents lets handlers attach through Handles clauses. Assigning a new instance to one of
    ''' these fields moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents RCMenu_TableDetails As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, not just from
    ''' CreateRule, so renaming or removing one can break callers outside this class.
    ''' </summary>
    Friend WithEvents MenuEditTableDetails As System.Windows.Forms.MenuItem
    Friend WithEvents lblRuleModifiedDate As System.Windows.Forms.Label
    ''' <summary>
    ''' The numbered 1, 2 and 3 controls are separate fields with no array or collection tying them
    ''' together, so any code that handles all three alike has to name each one.
    ''' </summary>
    Friend WithEvents chkOpenMaximised1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpenMaximised2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpenMaximised3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkToScreen1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkToScreen2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkToScreen3 As System.Windows.Forms.CheckBox
    Friend WithEvents btnInsertTableName As System.Windows.Forms.Button
    Friend WithEvents cbTableNamesForTrigger As System.Windows.Forms.ComboBox

    Friend WithEvents lbl_InputFormat1 As System.Windows.Forms.Label
    Friend WithEvents txt_InputFormat1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_InputFormat2 As System.Windows.Forms.Label
    Friend WithEvents txt_InputFormat2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_InputFormat3 As System.Windows.Forms.Label
    Friend WithEvents txt_InputFormat3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Tables As System.Windows.Forms.Label
    Friend WithEvents btn_MultiLine1 As System.Windows.Forms.Button
    Friend WithEvents btn_MultiLine2 As System.Windows.Forms.Button
    Friend WithEvents btn_MultiLine3 As System.Windows.Forms.Button
    ''' <summary>
    ''' tablesDS is Nothing until a DataSet is assigned.
    ''' </summary>
    Dim tablesDS As DataSet
#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these fields creates no controls; each stays Nothing until an instance is
    ''' assigned, and reading a member of one before then throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents tree_BFStructure As System.Windows.Forms.TreeView
    Friend WithEvents txt_Criteria As System.Windows.Forms.TextBox
    Friend WithEvents cb_Operators As System.Windows.Forms.ComboBox
    Friend WithEvents cb_TableNames As System.Windows.Forms.ComboBox
    Friend WithEvents btn_Add As System.Windows.Forms.Button
    Friend WithEvents btn_Group As System.Windows.Forms.Button
    Friend WithEvents btn_UnGroup As System.Windows.Forms.Button
    Friend WithEvents btn_ClearRule As System.Windows.Forms.Button
    ''' <summary>
    ''' A TabControl shows one TabPage at a time, and a TabPage appears on screen only once it is
    ''' added to a TabControl's TabPages collection, which these declarations alone do not do.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tab_Action1 As System.Windows.Forms.TabPage
    Friend WithEvents tab_Action2 As System.Windows.Forms.TabPage
    Friend WithEvents tab_Action3 As System.Windows.Forms.TabPage
    Friend WithEvents cb_ActionType1 As System.Windows.Forms.ComboBox
    Friend WithEvents cb_ActionType2 As System.Windows.Forms.ComboBox
    Friend WithEvents cb_ActionType3 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A ToolTip is a component, not a control, so it is never placed on the form itself; it shows
    ''' text only for controls that have been given text through it.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' An OpenFileDialog's chosen path should be read only after ShowDialog returns
    ''' DialogResult.OK, since a cancelled dialog gives no new selection.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txt_ActionArg2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ActionArg3 As System.Windows.Forms.TextBox
    Friend WithEvents btn_FileExplorer1 As System.Windows.Forms.Button
    Friend WithEvents btn_FileExplorer2 As System.Windows.Forms.Button
    Friend WithEvents btn_FileExplorer3 As System.Windows.Forms.Button
    Friend WithEvents gb_Criteria As System.Windows.Forms.GroupBox
    Friend WithEvents gb_Condition As System.Windows.Forms.GroupBox
    Friend WithEvents gb_Action As System.Windows.Forms.GroupBox
    Friend WithEvents txt_RuleCondition As System.Windows.Forms.TextBox
    Friend WithEvents btn_And As System.Windows.Forms.Button
    Friend WithEvents btn_Or As System.Windows.Forms.Button
    Friend WithEvents gb_BFFields As System.Windows.Forms.GroupBox
    Friend WithEvents txt_ActionArg1 As System.Windows.Forms.TextBox
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_ExpandAll As System.Windows.Forms.Button
    Friend WithEvents btn_CollapseAll As System.Windows.Forms.Button
    ''' <summary>
    ''' These are the older ContextMenu and MenuItem classes. They attach through a control's
    ''' ContextMenu property, not ContextMenuStrip.
    ''' </summary>
    Friend WithEvents RCMenu_AndOr As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' A ContextMenu appears on right-click only for a control whose ContextMenu property refers to
    ''' it, and one menu can be shared by several controls.
    ''' </summary>
    Friend WithEvents RCMenu_Constant As System.Windows.Forms.ContextMenu
    Friend WithEvents RCMenu_Operator As System.Windows.Forms.ContextMenu
    Friend WithEvents RCMenu_BFField As System.Windows.Forms.ContextMenu
    Friend WithEvents gb_EditConstant As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Update As System.Windows.Forms.Button
    Friend WithEvents txt_EditConstant As System.Windows.Forms.TextBox
    Friend WithEvents btn_Back As System.Windows.Forms.Button
    ''' <summary>
    ''' As a WithEvents MenuItem, its handlers follow whatever item this field holds, so assigning a
    ''' new item that is never added to a menu leaves those handlers on an item the user cannot
    ''' click.
    ''' </summary>
    Friend WithEvents MenuEditAnd As System.Windows.Forms.MenuItem

End Class
