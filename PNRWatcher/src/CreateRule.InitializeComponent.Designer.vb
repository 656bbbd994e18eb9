Partial Public Class CreateRule
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreateRule))
        Me.tree_BFStructure = New System.Windows.Forms.TreeView
        Me.txt_Criteria = New System.Windows.Forms.TextBox
        Me.gb_Criteria = New System.Windows.Forms.GroupBox
        Me.cb_TableNames = New System.Windows.Forms.ComboBox
        Me.btn_UpdateOpBack = New System.Windows.Forms.Button
        Me.btn_UpdateOp = New System.Windows.Forms.Button
        Me.btn_Or = New System.Windows.Forms.Button
        Me.btn_And = New System.Windows.Forms.Button
        Me.btn_Add = New System.Windows.Forms.Button
        Me.cb_Operators = New System.Windows.Forms.ComboBox
        Me.txt_RuleCondition = New System.Windows.Forms.TextBox
        Me.RCMenu_AndOr = New System.Windows.Forms.ContextMenu
        Me.MenuEditAnd = New System.Windows.Forms.MenuItem
        Me.MenuEditOr = New System.Windows.Forms.MenuItem
        Me.btn_Group = New System.Windows.Forms.Button
        Me.btn_UnGroup = New System.Windows.Forms.Button
        Me.gb_Condition = New System.Windows.Forms.GroupBox
        Me.btn_ClearRule = New System.Windows.Forms.Button
        Me.gb_EditConstant = New System.Windows.Forms.GroupBox
        Me.btn_Back = New System.Windows.Forms.Button
        Me.txt_EditConstant = New System.Windows.Forms.TextBox
        Me.btn_Update = New System.Windows.Forms.Button
        Me.gb_Action = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tab_Action1 = New System.Windows.Forms.TabPage
        Me.txt_InputFormat1 = New System.Windows.Forms.TextBox
        Me.btn_MultiLine1 = New System.Windows.Forms.Button
        Me.lbl_InputFormat1 = New System.Windows.Forms.Label
        Me.chkToScreen1 = New System.Windows.Forms.CheckBox
        Me.chkOpenMaximised1 = New System.Windows.Forms.CheckBox
        Me.chkSecretAction1 = New System.Windows.Forms.CheckBox
        Me.cb_ActionList1 = New System.Windows.Forms.ComboBox
        Me.lbl_Action1AppArgs = New System.Windows.Forms.Label
        Me.txt_Action1AppArgs = New System.Windows.Forms.TextBox
        Me.btn_FileExplorer1 = New System.Windows.Forms.Button
        Me.cb_ActionType1 = New System.Windows.Forms.ComboBox
        Me.cb_TableList1 = New System.Windows.Forms.ComboBox
        Me.txt_ActionArg1 = New System.Windows.Forms.TextBox
        Me.tab_Action2 = New System.Windows.Forms.TabPage
        Me.btn_MultiLine2 = New System.Windows.Forms.Button
        Me.lbl_InputFormat2 = New System.Windows.Forms.Label
        Me.txt_InputFormat2 = New System.Windows.Forms.TextBox
        Me.chkToScreen2 = New System.Windows.Forms.CheckBox
        Me.chkOpenMaximised2 = New System.Windows.Forms.CheckBox
        Me.cb_TableList2 = New System.Windows.Forms.ComboBox
        Me.chkSecretAction2 = New System.Windows.Forms.CheckBox
        Me.cb_ActionList2 = New System.Windows.Forms.ComboBox
        Me.lbl_Action2AppArgs = New System.Windows.Forms.Label
        Me.txt_Action2AppArgs = New System.Windows.Forms.TextBox
        Me.btn_FileExplorer2 = New System.Windows.Forms.Button
        Me.txt_ActionArg2 = New System.Windows.Forms.TextBox
        Me.cb_ActionType2 = New System.Windows.Forms.ComboBox
        Me.tab_Action3 = New System.Windows.Forms.TabPage
        Me.btn_MultiLine3 = New System.Windows.Forms.Button
        Me.lbl_InputFormat3 = New System.Windows.Forms.Label
        Me.txt_InputFormat3 = New System.Windows.Forms.TextBox
        Me.chkToScreen3 = New System.Windows.Forms.CheckBox
        Me.chkOpenMaximised3 = New System.Windows.Forms.CheckBox
        Me.cb_TableList3 = New System.Windows.Forms.ComboBox
        Me.chkSecretAction3 = New System.Windows.Forms.CheckBox
        Me.cb_ActionList3 = New System.Windows.Forms.ComboBox
        Me.lbl_Action3AppArgs = New System.Windows.Forms.Label
        Me.txt_Action3AppArgs = New System.Windows.Forms.TextBox
        Me.btn_FileExplorer3 = New System.Windows.Forms.Button
        Me.txt_ActionArg3 = New System.Windows.Forms.TextBox
        Me.cb_ActionType3 = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_ExpandAll = New System.Windows.Forms.Button
        Me.btn_CollapseAll = New System.Windows.Forms.Button
        Me.btn_Save = New System.Windows.Forms.Button
        Me.btn_Close = New System.Windows.Forms.Button
        Me.lb_Department = New System.Windows.Forms.ListBox
        Me.gb_Priority = New System.Windows.Forms.GroupBox
        Me.txt_Priority = New System.Windows.Forms.NumericUpDown
        Me.lbl_priority = New System.Windows.Forms.Label
        Me.btnInsertTableName = New System.Windows.Forms.Button
        Me.txt_EntryTriggers = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.gb_BFFields = New System.Windows.Forms.GroupBox
        Me.RCMenu_Constant = New System.Windows.Forms.ContextMenu
        Me.MenuEditConstant = New System.Windows.Forms.MenuItem
        Me.RCMenu_Operator = New System.Windows.Forms.ContextMenu
        Me.MenuEditOperator = New System.Windows.Forms.MenuItem
        Me.RCMenu_BFField = New System.Windows.Forms.ContextMenu
        Me.MenuEditBFField = New System.Windows.Forms.MenuItem
        Me.gb_UpdateBFField = New System.Windows.Forms.GroupBox
        Me.btn_UpdateBFBack = New System.Windows.Forms.Button
        Me.btn_UpdateBFField = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.RCMenu_Blank = New System.Windows.Forms.ContextMenu
        Me.tc_rules = New System.Windows.Forms.TabControl
        Me.tp_actions = New System.Windows.Forms.TabPage
        Me.gb_Construct = New System.Windows.Forms.GroupBox
        Me.tc_Construction = New System.Windows.Forms.TabControl
        Me.tp_Wizard = New System.Windows.Forms.TabPage
        Me.tp_Expert = New System.Windows.Forms.TabPage
        Me.gb_expRuleCondition = New System.Windows.Forms.GroupBox
        Me.rtb_xPath = New System.Windows.Forms.RichTextBox
        Me.tp_details = New System.Windows.Forms.TabPage
        Me.lblRuleModifiedDate = New System.Windows.Forms.Label
        Me.lblRuleCreationDate = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkBoxNeverExpires = New System.Windows.Forms.CheckBox
        Me.dtpRuleTo = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtpRuleFrom = New System.Windows.Forms.DateTimePicker
        Me.pb_details_PNRWatcher = New System.Windows.Forms.PictureBox
        Me.gb_Rulename = New System.Windows.Forms.GroupBox
        Me.txt_RuleName = New System.Windows.Forms.TextBox
        Me.gb_Description = New System.Windows.Forms.GroupBox
        Me.txt_Description = New System.Windows.Forms.TextBox
        Me.gb_Department = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbl_Tables = New System.Windows.Forms.Label
        Me.cbTableNamesForTrigger = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblSN1 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.pb_Help = New System.Windows.Forms.PictureBox
        Me.RCMenu_TableDetails = New System.Windows.Forms.ContextMenu
        Me.MenuEditTableDetails = New System.Windows.Forms.MenuItem
        Me.gb_Criteria.SuspendLayout()
        Me.gb_Condition.SuspendLayout()
        Me.gb_EditConstant.SuspendLayout()
        Me.gb_Action.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tab_Action1.SuspendLayout()
        Me.tab_Action2.SuspendLayout()
        Me.tab_Action3.SuspendLayout()
        Me.gb_Priority.SuspendLayout()
        CType(Me.txt_Priority, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_BFFields.SuspendLayout()
        Me.gb_UpdateBFField.SuspendLayout()
        Me.tc_rules.SuspendLayout()
        Me.tp_actions.SuspendLayout()
        Me.gb_Construct.SuspendLayout()
        Me.tc_Construction.SuspendLayout()
        Me.tp_Wizard.SuspendLayout()
        Me.tp_Expert.SuspendLayout()
        Me.gb_expRuleCondition.SuspendLayout()
        Me.tp_details.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pb_details_PNRWatcher, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_Rulename.SuspendLayout()
        Me.gb_Description.SuspendLayout()
        Me.gb_Department.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pb_Help, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tree_BFStructure
        '
        Me.tree_BFStructure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tree_BFStructure.Location = New System.Drawing.Point(8, 24)
        Me.tree_BFStructure.Name = "tree_BFStructure"
        Me.tree_BFStructure.Size = New System.Drawing.Size(232, 400)
        Me.tree_BFStructure.TabIndex = 0
        '
        'txt_Criteria
        '
        Me.txt_Criteria.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Criteria.Enabled = False
        Me.txt_Criteria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Criteria.Location = New System.Drawing.Point(192, 24)
        Me.txt_Criteria.Name = "txt_Criteria"
        Me.txt_Criteria.Size = New System.Drawing.Size(264, 20)
        Me.txt_Criteria.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txt_Criteria, "Enter the criteria to match against")
        '
        'gb_Criteria
        '
        Me.gb_Criteria.Controls.Add(Me.cb_TableNames)
        Me.gb_Criteria.Controls.Add(Me.btn_UpdateOpBack)
        Me.gb_Criteria.Controls.Add(Me.btn_UpdateOp)
        Me.gb_Criteria.Controls.Add(Me.btn_Or)
        Me.gb_Criteria.Controls.Add(Me.btn_And)
        Me.gb_Criteria.Controls.Add(Me.btn_Add)
        Me.gb_Criteria.Controls.Add(Me.txt_Criteria)
        Me.gb_Criteria.Controls.Add(Me.cb_Operators)
        Me.gb_Criteria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_Criteria.Location = New System.Drawing.Point(5, 5)
        Me.gb_Criteria.Name = "gb_Criteria"
        Me.gb_Criteria.Size = New System.Drawing.Size(464, 88)
        Me.gb_Criteria.TabIndex = 2
        Me.gb_Criteria.TabStop = False
        Me.gb_Criteria.Text = "Rule - Criteria"
        '
        'cb_TableNames
        '
        Me.cb_TableNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_TableNames.FormattingEnabled = True
        Me.cb_TableNames.Location = New System.Drawing.Point(192, 23)
        Me.cb_TableNames.Name = "cb_TableNames"
        Me.cb_TableNames.Size = New System.Drawing.Size(264, 21)
        Me.cb_TableNames.TabIndex = 7
        '
        'btn_UpdateOpBack
        '
        Me.btn_UpdateOpBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_UpdateOpBack.Location = New System.Drawing.Point(296, 56)
        Me.btn_UpdateOpBack.Name = "btn_UpdateOpBack"
        Me.btn_UpdateOpBack.Size = New System.Drawing.Size(75, 23)
        Me.btn_UpdateOpBack.TabIndex = 3
        Me.btn_UpdateOpBack.Text = "Back"
        Me.btn_UpdateOpBack.Visible = False
        '
        'btn_UpdateOp
        '
        Me.btn_UpdateOp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_UpdateOp.Location = New System.Drawing.Point(381, 56)
        Me.btn_UpdateOp.Name = "btn_UpdateOp"
        Me.btn_UpdateOp.Size = New System.Drawing.Size(75, 23)
        Me.btn_UpdateOp.TabIndex = 2
        Me.btn_UpdateOp.Text = "Update"
        Me.btn_UpdateOp.Visible = False
        '
        'btn_Or
        '
        Me.btn_Or.Enabled = False
        Me.btn_Or.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Or.Location = New System.Drawing.Point(240, 56)
        Me.btn_Or.Name = "btn_Or"
        Me.btn_Or.Size = New System.Drawing.Size(40, 23)
        Me.btn_Or.TabIndex = 4
        Me.btn_Or.Text = "&Or"
        Me.ToolTip1.SetToolTip(Me.btn_Or, "Or ...")
        '
        'btn_And
        '
        Me.btn_And.Enabled = False
        Me.btn_And.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_And.Location = New System.Drawing.Point(192, 56)
        Me.btn_And.Name = "btn_And"
        Me.btn_And.Size = New System.Drawing.Size(40, 23)
        Me.btn_And.TabIndex = 5
        Me.btn_And.Text = "&And"
        Me.ToolTip1.SetToolTip(Me.btn_And, "And ...")
        '
        'btn_Add
        '
        Me.btn_Add.Enabled = False
        Me.btn_Add.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Add.Location = New System.Drawing.Point(381, 56)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(75, 23)
        Me.btn_Add.TabIndex = 6
        Me.btn_Add.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.btn_Add, "Add Criteria to Rule Condition")
        '
        'cb_Operators
        '
        Me.cb_Operators.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_Operators.Enabled = False
        Me.cb_Operators.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Operators.Items.AddRange(New Object() {"Select Criteria....", "Is Equal To [=]", "Is Not Equal To [!=]", "Exists [E]", "Does not Exist [!E]", "Contains [C]", "Does Not Contain [!C]", "Is Greater Than [>]", "Is Greater than or Equal to [>=]", "Is Less Than [<]", "Is Less than or Equal to [<=]", "Is In Table [T]", "Is Not In Table [!T]", "Matches Pattern [P]", "Does Not Match Pattern [!P]"})
        Me.cb_Operators.Location = New System.Drawing.Point(8, 24)
        Me.cb_Operators.Name = "cb_Operators"
        Me.cb_Operators.Size = New System.Drawing.Size(176, 21)
        Me.cb_Operators.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cb_Operators, "Select the match criteria")
        '
        'txt_RuleCondition
        '
        Me.txt_RuleCondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_RuleCondition.Location = New System.Drawing.Point(8, 16)
        Me.txt_RuleCondition.Multiline = True
        Me.txt_RuleCondition.Name = "txt_RuleCondition"
        Me.txt_RuleCondition.ReadOnly = True
        Me.txt_RuleCondition.Size = New System.Drawing.Size(448, 80)
        Me.txt_RuleCondition.TabIndex = 0
        Me.txt_RuleCondition.TabStop = False
        '
        'RCMenu_AndOr
        '
        Me.RCMenu_AndOr.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEditAnd, Me.MenuEditOr})
        '
        'MenuEditAnd
        '
        Me.MenuEditAnd.Index = 0
        Me.MenuEditAnd.Text = "And"
        '
        'MenuEditOr
        '
        Me.MenuEditOr.Index = 1
        Me.MenuEditOr.Text = "Or"
        '
        'btn_Group
        '
        Me.btn_Group.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Group.Location = New System.Drawing.Point(16, 104)
        Me.btn_Group.Name = "btn_Group"
        Me.btn_Group.Size = New System.Drawing.Size(75, 23)
        Me.btn_Group.TabIndex = 2
        Me.btn_Group.Text = "&Group"
        Me.ToolTip1.SetToolTip(Me.btn_Group, "Group Selected Text with ( )")
        '
        'btn_UnGroup
        '
        Me.btn_UnGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_UnGroup.Location = New System.Drawing.Point(104, 104)
        Me.btn_UnGroup.Name = "btn_UnGroup"
        Me.btn_UnGroup.Size = New System.Drawing.Size(75, 23)
        Me.btn_UnGroup.TabIndex = 3
        Me.btn_UnGroup.Text = "&UnGroup"
        Me.ToolTip1.SetToolTip(Me.btn_UnGroup, "UnGroup Selected Text")
        '
        'gb_Condition
        '
        Me.gb_Condition.Controls.Add(Me.btn_ClearRule)
        Me.gb_Condition.Controls.Add(Me.btn_UnGroup)
        Me.gb_Condition.Controls.Add(Me.btn_Group)
        Me.gb_Condition.Controls.Add(Me.txt_RuleCondition)
        Me.gb_Condition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_Condition.Location = New System.Drawing.Point(5, 96)
        Me.gb_Condition.Name = "gb_Condition"
        Me.gb_Condition.Size = New System.Drawing.Size(464, 136)
        Me.gb_Condition.TabIndex = 3
        Me.gb_Condition.TabStop = False
        Me.gb_Condition.Text = " Rule - Condition"
        '
        'btn_ClearRule
        '
        Me.btn_ClearRule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ClearRule.Location = New System.Drawing.Point(381, 104)
        Me.btn_ClearRule.Name = "btn_ClearRule"
        Me.btn_ClearRule.Size = New System.Drawing.Size(75, 23)
        Me.btn_ClearRule.TabIndex = 1
        Me.btn_ClearRule.TabStop = False
        Me.btn_ClearRule.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btn_ClearRule, "Clear Rule Condition")
        '
        'gb_EditConstant
        '
        Me.gb_EditConstant.Controls.Add(Me.btn_Back)
        Me.gb_EditConstant.Controls.Add(Me.txt_EditConstant)
        Me.gb_EditConstant.Controls.Add(Me.btn_Update)
        Me.gb_EditConstant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_EditConstant.Location = New System.Drawing.Point(5, 96)
        Me.gb_EditConstant.Name = "gb_EditConstant"
        Me.gb_EditConstant.Size = New System.Drawing.Size(464, 136)
        Me.gb_EditConstant.TabIndex = 10
        Me.gb_EditConstant.TabStop = False
        Me.gb_EditConstant.Text = "New Constant"
        Me.gb_EditConstant.Visible = False
        '
        'btn_Back
        '
        Me.btn_Back.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Back.Location = New System.Drawing.Point(280, 104)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(75, 23)
        Me.btn_Back.TabIndex = 2
        Me.btn_Back.Text = "Back"
        '
        'txt_EditConstant
        '
        Me.txt_EditConstant.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_EditConstant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_EditConstant.Location = New System.Drawing.Point(16, 40)
        Me.txt_EditConstant.Name = "txt_EditConstant"
        Me.txt_EditConstant.Size = New System.Drawing.Size(432, 20)
        Me.txt_EditConstant.TabIndex = 0
        '
        'btn_Update
        '
        Me.btn_Update.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Update.Location = New System.Drawing.Point(376, 104)
        Me.btn_Update.Name = "btn_Update"
        Me.btn_Update.Size = New System.Drawing.Size(75, 23)
        Me.btn_Update.TabIndex = 1
        Me.btn_Update.Text = "Update"
        '
        'gb_Action
        '
        Me.gb_Action.Controls.Add(Me.TabControl1)
        Me.gb_Action.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_Action.Location = New System.Drawing.Point(264, 296)
        Me.gb_Action.Name = "gb_Action"
        Me.gb_Action.Size = New System.Drawing.Size(496, 160)
        Me.gb_Action.TabIndex = 4
        Me.gb_Action.TabStop = False
        Me.gb_Action.Text = " Rule - Action"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tab_Action1)
        Me.TabControl1.Controls.Add(Me.tab_Action2)
        Me.TabControl1.Controls.Add(Me.tab_Action3)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(8, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(480, 128)
        Me.TabControl1.TabIndex = 0
        '
        'tab_Action1
        '
        Me.tab_Action1.Controls.Add(Me.txt_InputFormat1)
        Me.tab_Action1.Controls.Add(Me.btn_MultiLine1)
        Me.tab_Action1.Controls.Add(Me.lbl_InputFormat1)
        Me.tab_Action1.Controls.Add(Me.chkToScreen1)
        Me.tab_Action1.Controls.Add(Me.chkOpenMaximised1)
        Me.tab_Action1.Controls.Add(Me.chkSecretAction1)
        Me.tab_Action1.Controls.Add(Me.cb_ActionList1)
        Me.tab_Action1.Controls.Add(Me.lbl_Action1AppArgs)
        Me.tab_Action1.Controls.Add(Me.txt_Action1AppArgs)
        Me.tab_Action1.Controls.Add(Me.btn_FileExplorer1)
        Me.tab_Action1.Controls.Add(Me.cb_ActionType1)
        Me.tab_Action1.Controls.Add(Me.cb_TableList1)
        Me.tab_Action1.Controls.Add(Me.txt_ActionArg1)
        Me.tab_Action1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_Action1.Location = New System.Drawing.Point(4, 22)
        Me.tab_Action1.Name = "tab_Action1"
        Me.tab_Action1.Size = New System.Drawing.Size(472, 102)
        Me.tab_Action1.TabIndex = 0
        Me.tab_Action1.Text = "Action 1"
        '
        'txt_InputFormat1
        '
        Me.txt_InputFormat1.Location = New System.Drawing.Point(258, 42)
        Me.txt_InputFormat1.Name = "txt_InputFormat1"
        Me.txt_InputFormat1.Size = New System.Drawing.Size(125, 20)
        Me.txt_InputFormat1.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.txt_InputFormat1, "Enter pattern the input must match to be accepted")
        '
        'btn_MultiLine1
        '
        Me.btn_MultiLine1.Location = New System.Drawing.Point(390, 40)
        Me.btn_MultiLine1.Name = "btn_MultiLine1"
        Me.btn_MultiLine1.Size = New System.Drawing.Size(72, 22)
        Me.btn_MultiLine1.TabIndex = 27
        Me.btn_MultiLine1.Text = "Multi Line"
        Me.ToolTip1.SetToolTip(Me.btn_MultiLine1, "Edit Multi Line Question")
        Me.btn_MultiLine1.UseVisualStyleBackColor = True
        '
        'lbl_InputFormat1
        '
        Me.lbl_InputFormat1.Location = New System.Drawing.Point(157, 46)
        Me.lbl_InputFormat1.Name = "lbl_InputFormat1"
        Me.lbl_InputFormat1.Size = New System.Drawing.Size(100, 15)
        Me.lbl_InputFormat1.TabIndex = 25
        Me.lbl_InputFormat1.Text = "Input Format (opt)"
        '
        'chkToScreen1
        '
        Me.chkToScreen1.AutoSize = True
        Me.chkToScreen1.Location = New System.Drawing.Point(360, 45)
        Me.chkToScreen1.Name = "chkToScreen1"
        Me.chkToScreen1.Size = New System.Drawing.Size(104, 17)
        Me.chkToScreen1.TabIndex = 24
        Me.chkToScreen1.Text = "Send To Screen"
        Me.ToolTip1.SetToolTip(Me.chkToScreen1, "Make Entry on GDS Interface - ONLY use if you need the user to see the response t" & _
                "o the entry made")
        Me.chkToScreen1.UseVisualStyleBackColor = True
        '
        'chkOpenMaximised1
        '
        Me.chkOpenMaximised1.AutoSize = True
        Me.chkOpenMaximised1.Location = New System.Drawing.Point(160, 45)
        Me.chkOpenMaximised1.Name = "chkOpenMaximised1"
        Me.chkOpenMaximised1.Size = New System.Drawing.Size(104, 17)
        Me.chkOpenMaximised1.TabIndex = 23
        Me.chkOpenMaximised1.Text = "Open Maximised"
        Me.ToolTip1.SetToolTip(Me.chkOpenMaximised1, "Open application or file in maximised window")
        Me.chkOpenMaximised1.UseVisualStyleBackColor = True
        '
        'chkSecretAction1
        '
        Me.chkSecretAction1.AutoSize = True
        Me.chkSecretAction1.Location = New System.Drawing.Point(8, 45)
        Me.chkSecretAction1.Name = "chkSecretAction1"
        Me.chkSecretAction1.Size = New System.Drawing.Size(90, 17)
        Me.chkSecretAction1.TabIndex = 21
        Me.chkSecretAction1.Text = "Secret Action"
        Me.ToolTip1.SetToolTip(Me.chkSecretAction1, "Hide action from PNR Watcher alert window")
        Me.chkSecretAction1.UseVisualStyleBackColor = True
        '
        'cb_ActionList1
        '
        Me.cb_ActionList1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_ActionList1.Location = New System.Drawing.Point(160, 16)
        Me.cb_ActionList1.Name = "cb_ActionList1"
        Me.cb_ActionList1.Size = New System.Drawing.Size(304, 21)
        Me.cb_ActionList1.TabIndex = 4
        '
        'lbl_Action1AppArgs
        '
        Me.lbl_Action1AppArgs.Location = New System.Drawing.Point(8, 72)
        Me.lbl_Action1AppArgs.Name = "lbl_Action1AppArgs"
        Me.lbl_Action1AppArgs.Size = New System.Drawing.Size(136, 16)
        Me.lbl_Action1AppArgs.TabIndex = 20
        Me.lbl_Action1AppArgs.Text = "Command Line Args (opt)"
        '
        'txt_Action1AppArgs
        '
        Me.txt_Action1AppArgs.Location = New System.Drawing.Point(160, 72)
        Me.txt_Action1AppArgs.Name = "txt_Action1AppArgs"
        Me.txt_Action1AppArgs.Size = New System.Drawing.Size(304, 20)
        Me.txt_Action1AppArgs.TabIndex = 6
        '
        'btn_FileExplorer1
        '
        Me.btn_FileExplorer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_FileExplorer1.Location = New System.Drawing.Point(384, 40)
        Me.btn_FileExplorer1.Name = "btn_FileExplorer1"
        Me.btn_FileExplorer1.Size = New System.Drawing.Size(72, 22)
        Me.btn_FileExplorer1.TabIndex = 5
        Me.btn_FileExplorer1.Text = "Browse..."
        Me.btn_FileExplorer1.Visible = False
        '
        'cb_ActionType1
        '
        Me.cb_ActionType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_ActionType1.Items.AddRange(New Object() {"Select Action...", "Display Alert", "Prompt For Input", "Select From Table", "Make Entry", "Stop Cryptic Entry", "Launch Application", "Open Web Page", "Open Word Document", "Open Excel Workbook", "Open Other File", "XML Handoff"})
        Me.cb_ActionType1.Location = New System.Drawing.Point(8, 15)
        Me.cb_ActionType1.Name = "cb_ActionType1"
        Me.cb_ActionType1.Size = New System.Drawing.Size(144, 21)
        Me.cb_ActionType1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cb_ActionType1, "Select an Action")
        '
        'cb_TableList1
        '
        Me.cb_TableList1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_TableList1.Location = New System.Drawing.Point(160, 42)
        Me.cb_TableList1.Name = "cb_TableList1"
        Me.cb_TableList1.Size = New System.Drawing.Size(220, 21)
        Me.cb_TableList1.TabIndex = 22
        '
        'txt_ActionArg1
        '
        Me.txt_ActionArg1.Location = New System.Drawing.Point(160, 15)
        Me.txt_ActionArg1.Multiline = True
        Me.txt_ActionArg1.Name = "txt_ActionArg1"
        Me.txt_ActionArg1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_ActionArg1.Size = New System.Drawing.Size(304, 81)
        Me.txt_ActionArg1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txt_ActionArg1, "Enter the text to display")
        '
        'tab_Action2
        '
        Me.tab_Action2.Controls.Add(Me.btn_MultiLine2)
        Me.tab_Action2.Controls.Add(Me.lbl_InputFormat2)
        Me.tab_Action2.Controls.Add(Me.txt_InputFormat2)
        Me.tab_Action2.Controls.Add(Me.chkToScreen2)
        Me.tab_Action2.Controls.Add(Me.chkOpenMaximised2)
        Me.tab_Action2.Controls.Add(Me.cb_TableList2)
        Me.tab_Action2.Controls.Add(Me.chkSecretAction2)
        Me.tab_Action2.Controls.Add(Me.cb_ActionList2)
        Me.tab_Action2.Controls.Add(Me.lbl_Action2AppArgs)
        Me.tab_Action2.Controls.Add(Me.txt_Action2AppArgs)
        Me.tab_Action2.Controls.Add(Me.btn_FileExplorer2)
        Me.tab_Action2.Controls.Add(Me.txt_ActionArg2)
        Me.tab_Action2.Controls.Add(Me.cb_ActionType2)
        Me.tab_Action2.Location = New System.Drawing.Point(4, 22)
        Me.tab_Action2.Name = "tab_Action2"
        Me.tab_Action2.Size = New System.Drawing.Size(472, 102)
        Me.tab_Action2.TabIndex = 1
        Me.tab_Action2.Text = "Action 2"
        '
        'btn_MultiLine2
        '
        Me.btn_MultiLine2.Location = New System.Drawing.Point(390, 40)
        Me.btn_MultiLine2.Name = "btn_MultiLine2"
        Me.btn_MultiLine2.Size = New System.Drawing.Size(72, 22)
        Me.btn_MultiLine2.TabIndex = 29
        Me.btn_MultiLine2.Text = "Multi Line"
        Me.ToolTip1.SetToolTip(Me.btn_MultiLine2, "Edit Multi Line Question")
        Me.btn_MultiLine2.UseVisualStyleBackColor = True
        '
        'lbl_InputFormat2
        '
        Me.lbl_InputFormat2.Location = New System.Drawing.Point(157, 46)
        Me.lbl_InputFormat2.Name = "lbl_InputFormat2"
        Me.lbl_InputFormat2.Size = New System.Drawing.Size(100, 15)
        Me.lbl_InputFormat2.TabIndex = 27
        Me.lbl_InputFormat2.Text = "Input Format (opt)"
        '
        'txt_InputFormat2
        '
        Me.txt_InputFormat2.Location = New System.Drawing.Point(258, 42)
        Me.txt_InputFormat2.Name = "txt_InputFormat2"
        Me.txt_InputFormat2.Size = New System.Drawing.Size(125, 20)
        Me.txt_InputFormat2.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.txt_InputFormat2, "Enter pattern the input must match to be accepted")
        '
        'chkToScreen2
        '
        Me.chkToScreen2.AutoSize = True
        Me.chkToScreen2.Location = New System.Drawing.Point(360, 45)
        Me.chkToScreen2.Name = "chkToScreen2"
        Me.chkToScreen2.Size = New System.Drawing.Size(104, 17)
        Me.chkToScreen2.TabIndex = 25
        Me.chkToScreen2.Text = "Send To Screen"
        Me.ToolTip1.SetToolTip(Me.chkToScreen2, "Make Entry on GDS Interface - ONLY use if you need the user to see the response t" & _
                "o the entry made")
        Me.chkToScreen2.UseVisualStyleBackColor = True
        '
        'chkOpenMaximised2
        '
        Me.chkOpenMaximised2.AutoSize = True
        Me.chkOpenMaximised2.Location = New System.Drawing.Point(160, 45)
        Me.chkOpenMaximised2.Name = "chkOpenMaximised2"
        Me.chkOpenMaximised2.Size = New System.Drawing.Size(104, 17)
        Me.chkOpenMaximised2.TabIndex = 24
        Me.chkOpenMaximised2.Text = "Open Maximised"
        Me.ToolTip1.SetToolTip(Me.chkOpenMaximised2, "Open application or file in maximised window")
        Me.chkOpenMaximised2.UseVisualStyleBackColor = True
        '
        'cb_TableList2
        '
        Me.cb_TableList2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_TableList2.Location = New System.Drawing.Point(160, 42)
        Me.cb_TableList2.Name = "cb_TableList2"
        Me.cb_TableList2.Size = New System.Drawing.Size(220, 21)
        Me.cb_TableList2.TabIndex = 23
        '
        'chkSecretAction2
        '
        Me.chkSecretAction2.AutoSize = True
        Me.chkSecretAction2.Location = New System.Drawing.Point(8, 45)
        Me.chkSecretAction2.Name = "chkSecretAction2"
        Me.chkSecretAction2.Size = New System.Drawing.Size(90, 17)
        Me.chkSecretAction2.TabIndex = 22
        Me.chkSecretAction2.Text = "Secret Action"
        Me.ToolTip1.SetToolTip(Me.chkSecretAction2, "Hide action from PNR Watcher alert window")
        Me.chkSecretAction2.UseVisualStyleBackColor = True
        '
        'cb_ActionList2
        '
        Me.cb_ActionList2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_ActionList2.Location = New System.Drawing.Point(160, 16)
        Me.cb_ActionList2.Name = "cb_ActionList2"
        Me.cb_ActionList2.Size = New System.Drawing.Size(304, 21)
        Me.cb_ActionList2.TabIndex = 9
        '
        'lbl_Action2AppArgs
        '
        Me.lbl_Action2AppArgs.Location = New System.Drawing.Point(8, 72)
        Me.lbl_Action2AppArgs.Name = "lbl_Action2AppArgs"
        Me.lbl_Action2AppArgs.Size = New System.Drawing.Size(136, 16)
        Me.lbl_Action2AppArgs.TabIndex = 15
        Me.lbl_Action2AppArgs.Text = "Command Line Args (opt)"
        '
        'txt_Action2AppArgs
        '
        Me.txt_Action2AppArgs.Location = New System.Drawing.Point(160, 72)
        Me.txt_Action2AppArgs.Name = "txt_Action2AppArgs"
        Me.txt_Action2AppArgs.Size = New System.Drawing.Size(304, 20)
        Me.txt_Action2AppArgs.TabIndex = 11
        '
        'btn_FileExplorer2
        '
        Me.btn_FileExplorer2.Location = New System.Drawing.Point(384, 40)
        Me.btn_FileExplorer2.Name = "btn_FileExplorer2"
        Me.btn_FileExplorer2.Size = New System.Drawing.Size(72, 22)
        Me.btn_FileExplorer2.TabIndex = 10
        Me.btn_FileExplorer2.Text = "Browse..."
        Me.btn_FileExplorer2.Visible = False
        '
        'txt_ActionArg2
        '
        Me.txt_ActionArg2.Location = New System.Drawing.Point(160, 15)
        Me.txt_ActionArg2.Multiline = True
        Me.txt_ActionArg2.Name = "txt_ActionArg2"
        Me.txt_ActionArg2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_ActionArg2.Size = New System.Drawing.Size(304, 81)
        Me.txt_ActionArg2.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txt_ActionArg2, "Enter the text to display")
        '
        'cb_ActionType2
        '
        Me.cb_ActionType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_ActionType2.Items.AddRange(New Object() {"Select Action...", "Display Alert", "Prompt For Input", "Select From Table", "Make Entry", "Stop Cryptic Entry", "Launch Application", "Open Web Page", "Open Word Document", "Open Excel Workbook", "Open Other File", "XML Handoff"})
        Me.cb_ActionType2.Location = New System.Drawing.Point(8, 15)
        Me.cb_ActionType2.Name = "cb_ActionType2"
        Me.cb_ActionType2.Size = New System.Drawing.Size(144, 21)
        Me.cb_ActionType2.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cb_ActionType2, "Select an Action")
        '
        'tab_Action3
        '
        Me.tab_Action3.Controls.Add(Me.btn_MultiLine3)
        Me.tab_Action3.Controls.Add(Me.lbl_InputFormat3)
        Me.tab_Action3.Controls.Add(Me.txt_InputFormat3)
        Me.tab_Action3.Controls.Add(Me.chkToScreen3)
        Me.tab_Action3.Controls.Add(Me.chkOpenMaximised3)
        Me.tab_Action3.Controls.Add(Me.cb_TableList3)
        Me.tab_Action3.Controls.Add(Me.chkSecretAction3)
        Me.tab_Action3.Controls.Add(Me.cb_ActionList3)
        Me.tab_Action3.Controls.Add(Me.lbl_Action3AppArgs)
        Me.tab_Action3.Controls.Add(Me.txt_Action3AppArgs)
        Me.tab_Action3.Controls.Add(Me.btn_FileExplorer3)
        Me.tab_Action3.Controls.Add(Me.txt_ActionArg3)
        Me.tab_Action3.Controls.Add(Me.cb_ActionType3)
        Me.tab_Action3.Location = New System.Drawing.Point(4, 22)
        Me.tab_Action3.Name = "tab_Action3"
        Me.tab_Action3.Size = New System.Drawing.Size(472, 102)
        Me.tab_Action3.TabIndex = 2
        Me.tab_Action3.Text = "Action 3"
        '
        'btn_MultiLine3
        '
        Me.btn_MultiLine3.Location = New System.Drawing.Point(390, 40)
        Me.btn_MultiLine3.Name = "btn_MultiLine3"
        Me.btn_MultiLine3.Size = New System.Drawing.Size(72, 22)
        Me.btn_MultiLine3.TabIndex = 30
        Me.btn_MultiLine3.Text = "Multi Line"
        Me.ToolTip1.SetToolTip(Me.btn_MultiLine3, "Edit Multi Line Question")
        Me.btn_MultiLine3.UseVisualStyleBackColor = True
        '
        'lbl_InputFormat3
        '
        Me.lbl_InputFormat3.Location = New System.Drawing.Point(157, 46)
        Me.lbl_InputFormat3.Name = "lbl_InputFormat3"
        Me.lbl_InputFormat3.Size = New System.Drawing.Size(100, 15)
        Me.lbl_InputFormat3.TabIndex = 27
        Me.lbl_InputFormat3.Text = "Input Format (opt)"
        '
        'txt_InputFormat3
        '
        Me.txt_InputFormat3.Location = New System.Drawing.Point(258, 42)
        Me.txt_InputFormat3.Name = "txt_InputFormat3"
        Me.txt_InputFormat3.Size = New System.Drawing.Size(125, 20)
        Me.txt_InputFormat3.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.txt_InputFormat3, "Enter pattern the input must match to be accepted")
        '
        'chkToScreen3
        '
        Me.chkToScreen3.AutoSize = True
        Me.chkToScreen3.Location = New System.Drawing.Point(360, 45)
        Me.chkToScreen3.Name = "chkToScreen3"
        Me.chkToScreen3.Size = New System.Drawing.Size(104, 17)
        Me.chkToScreen3.TabIndex = 25
        Me.chkToScreen3.Text = "Send To Screen"
        Me.ToolTip1.SetToolTip(Me.chkToScreen3, "Make Entry on GDS Interface - ONLY use if you need the user to see the response t" & _
                "o the entry made")
        Me.chkToScreen3.UseVisualStyleBackColor = True
        '
        'chkOpenMaximised3
        '
        Me.chkOpenMaximised3.AutoSize = True
        Me.chkOpenMaximised3.Location = New System.Drawing.Point(160, 45)
        Me.chkOpenMaximised3.Name = "chkOpenMaximised3"
        Me.chkOpenMaximised3.Size = New System.Drawing.Size(104, 17)
        Me.chkOpenMaximised3.TabIndex = 24
        Me.chkOpenMaximised3.Text = "Open Maximised"
        Me.ToolTip1.SetToolTip(Me.chkOpenMaximised3, "Open application or file in maximised window")
        Me.chkOpenMaximised3.UseVisualStyleBackColor = True
        '
        'cb_TableList3
        '
        Me.cb_TableList3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_TableList3.Location = New System.Drawing.Point(160, 42)
        Me.cb_TableList3.Name = "cb_TableList3"
        Me.cb_TableList3.Size = New System.Drawing.Size(220, 21)
        Me.cb_TableList3.TabIndex = 23
        '
        'chkSecretAction3
        '
        Me.chkSecretAction3.AutoSize = True
        Me.chkSecretAction3.Location = New System.Drawing.Point(8, 45)
        Me.chkSecretAction3.Name = "chkSecretAction3"
        Me.chkSecretAction3.Size = New System.Drawing.Size(90, 17)
        Me.chkSecretAction3.TabIndex = 22
        Me.chkSecretAction3.Text = "Secret Action"
        Me.ToolTip1.SetToolTip(Me.chkSecretAction3, "Hide action from PNR Watcher alert window")
        Me.chkSecretAction3.UseVisualStyleBackColor = True
        '
        'cb_ActionList3
        '
        Me.cb_ActionList3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_ActionList3.Location = New System.Drawing.Point(160, 16)
        Me.cb_ActionList3.Name = "cb_ActionList3"
        Me.cb_ActionList3.Size = New System.Drawing.Size(304, 21)
        Me.cb_ActionList3.TabIndex = 14
        '
        'lbl_Action3AppArgs
        '
        Me.lbl_Action3AppArgs.Location = New System.Drawing.Point(8, 72)
        Me.lbl_Action3AppArgs.Name = "lbl_Action3AppArgs"
        Me.lbl_Action3AppArgs.Size = New System.Drawing.Size(136, 16)
        Me.lbl_Action3AppArgs.TabIndex = 15
        Me.lbl_Action3AppArgs.Text = "Command Line Args (opt)"
        '
        'txt_Action3AppArgs
        '
        Me.txt_Action3AppArgs.Location = New System.Drawing.Point(160, 72)
        Me.txt_Action3AppArgs.Name = "txt_Action3AppArgs"
        Me.txt_Action3AppArgs.Size = New System.Drawing.Size(304, 20)
        Me.txt_Action3AppArgs.TabIndex = 16
        '
        'btn_FileExplorer3
        '
        Me.btn_FileExplorer3.Location = New System.Drawing.Point(384, 40)
        Me.btn_FileExplorer3.Name = "btn_FileExplorer3"
        Me.btn_FileExplorer3.Size = New System.Drawing.Size(72, 22)
        Me.btn_FileExplorer3.TabIndex = 15
        Me.btn_FileExplorer3.Text = "Browse..."
        Me.btn_FileExplorer3.Visible = False
        '
        'txt_ActionArg3
        '
        Me.txt_ActionArg3.Location = New System.Drawing.Point(160, 15)
        Me.txt_ActionArg3.Multiline = True
        Me.txt_ActionArg3.Name = "txt_ActionArg3"
        Me.txt_ActionArg3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_ActionArg3.Size = New System.Drawing.Size(304, 81)
        Me.txt_ActionArg3.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txt_ActionArg3, "Enter the text to display")
        '
        'cb_ActionType3
        '
        Me.cb_ActionType3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_ActionType3.Items.AddRange(New Object() {"Select Action...", "Display Alert", "Prompt For Input", "Select From Table", "Make Entry", "Stop Cryptic Entry", "Launch Application", "Open Web Page", "Open Word Document", "Open Excel Workbook", "Open Other File", "XML Handoff"})
        Me.cb_ActionType3.Location = New System.Drawing.Point(8, 15)
        Me.cb_ActionType3.Name = "cb_ActionType3"
        Me.cb_ActionType3.Size = New System.Drawing.Size(144, 21)
        Me.cb_ActionType3.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.cb_ActionType3, "Select an Action")
        '
        'btn_ExpandAll
        '
        Me.btn_ExpandAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ExpandAll.Location = New System.Drawing.Point(8, 426)
        Me.btn_ExpandAll.Name = "btn_ExpandAll"
        Me.btn_ExpandAll.Size = New System.Drawing.Size(16, 16)
        Me.btn_ExpandAll.TabIndex = 3
        Me.btn_ExpandAll.TabStop = False
        Me.btn_ExpandAll.Text = "+"
        Me.ToolTip1.SetToolTip(Me.btn_ExpandAll, "Expand All")
        '
        'btn_CollapseAll
        '
        Me.btn_CollapseAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_CollapseAll.Location = New System.Drawing.Point(32, 426)
        Me.btn_CollapseAll.Name = "btn_CollapseAll"
        Me.btn_CollapseAll.Size = New System.Drawing.Size(16, 16)
        Me.btn_CollapseAll.TabIndex = 4
        Me.btn_CollapseAll.TabStop = False
        Me.btn_CollapseAll.Text = "-"
        Me.ToolTip1.SetToolTip(Me.btn_CollapseAll, "Collapse All")
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(686, 488)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 1
        Me.btn_Save.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btn_Save, "Save Rule")
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(591, 488)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        Me.btn_Close.TabIndex = 2
        Me.btn_Close.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.btn_Close, "Discard Rule")
        '
        'lb_Department
        '
        Me.lb_Department.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Department.Location = New System.Drawing.Point(8, 16)
        Me.lb_Department.Name = "lb_Department"
        Me.lb_Department.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lb_Department.Size = New System.Drawing.Size(328, 95)
        Me.lb_Department.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.lb_Department, "Use CTRL to select multiple departments")
        '
        'gb_Priority
        '
        Me.gb_Priority.Controls.Add(Me.txt_Priority)
        Me.gb_Priority.Controls.Add(Me.lbl_priority)
        Me.gb_Priority.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_Priority.Location = New System.Drawing.Point(416, 160)
        Me.gb_Priority.Name = "gb_Priority"
        Me.gb_Priority.Size = New System.Drawing.Size(344, 48)
        Me.gb_Priority.TabIndex = 3
        Me.gb_Priority.TabStop = False
        Me.gb_Priority.Text = "Priority"
        Me.ToolTip1.SetToolTip(Me.gb_Priority, "1 - High , 2 - Medium, 3 - Low")
        '
        'txt_Priority
        '
        Me.txt_Priority.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Priority.Location = New System.Drawing.Point(8, 16)
        Me.txt_Priority.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.txt_Priority.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txt_Priority.Name = "txt_Priority"
        Me.txt_Priority.Size = New System.Drawing.Size(48, 21)
        Me.txt_Priority.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txt_Priority, "1 - High 2 - Medium, 3 - Low")
        Me.txt_Priority.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lbl_priority
        '
        Me.lbl_priority.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_priority.Location = New System.Drawing.Point(60, 16)
        Me.lbl_priority.Name = "lbl_priority"
        Me.lbl_priority.Size = New System.Drawing.Size(276, 20)
        Me.lbl_priority.TabIndex = 1
        Me.lbl_priority.Text = "1 - High, 2 - Medium, 3 - Low"
        Me.lbl_priority.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnInsertTableName
        '
        Me.btnInsertTableName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInsertTableName.Location = New System.Drawing.Point(286, 153)
        Me.btnInsertTableName.Name = "btnInsertTableName"
        Me.btnInsertTableName.Size = New System.Drawing.Size(75, 23)
        Me.btnInsertTableName.TabIndex = 14
        Me.btnInsertTableName.Text = "Insert"
        Me.ToolTip1.SetToolTip(Me.btnInsertTableName, "Insert TableName at Cursor")
        Me.btnInsertTableName.UseVisualStyleBackColor = True
        '
        'txt_EntryTriggers
        '
        Me.txt_EntryTriggers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_EntryTriggers.Location = New System.Drawing.Point(8, 16)
        Me.txt_EntryTriggers.MaxLength = 16384
        Me.txt_EntryTriggers.Multiline = True
        Me.txt_EntryTriggers.Name = "txt_EntryTriggers"
        Me.txt_EntryTriggers.Size = New System.Drawing.Size(353, 131)
        Me.txt_EntryTriggers.TabIndex = 0
        Me.txt_EntryTriggers.Text = "E;ER;ET;EM;EL;TKP;HB:;RNEX;QEB;"
        '
        'gb_BFFields
        '
        Me.gb_BFFields.Controls.Add(Me.btn_CollapseAll)
        Me.gb_BFFields.Controls.Add(Me.btn_ExpandAll)
        Me.gb_BFFields.Controls.Add(Me.tree_BFStructure)
        Me.gb_BFFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_BFFields.Location = New System.Drawing.Point(9, 8)
        Me.gb_BFFields.Name = "gb_BFFields"
        Me.gb_BFFields.Size = New System.Drawing.Size(248, 448)
        Me.gb_BFFields.TabIndex = 1
        Me.gb_BFFields.TabStop = False
        Me.gb_BFFields.Text = "Booking File Fields"
        '
        'RCMenu_Constant
        '
        Me.RCMenu_Constant.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEditConstant})
        '
        'MenuEditConstant
        '
        Me.MenuEditConstant.Index = 0
        Me.MenuEditConstant.Text = "Edit Constant"
        '
        'RCMenu_Operator
        '
        Me.RCMenu_Operator.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEditOperator})
        '
        'MenuEditOperator
        '
        Me.MenuEditOperator.Index = 0
        Me.MenuEditOperator.Text = "Edit Operator"
        '
        'RCMenu_BFField
        '
        Me.RCMenu_BFField.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEditBFField})
        '
        'MenuEditBFField
        '
        Me.MenuEditBFField.Index = 0
        Me.MenuEditBFField.Text = "Select New BF Field"
        '
        'gb_UpdateBFField
        '
        Me.gb_UpdateBFField.Controls.Add(Me.btn_UpdateBFBack)
        Me.gb_UpdateBFField.Controls.Add(Me.btn_UpdateBFField)
        Me.gb_UpdateBFField.Controls.Add(Me.Label1)
        Me.gb_UpdateBFField.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_UpdateBFField.Location = New System.Drawing.Point(5, 96)
        Me.gb_UpdateBFField.Name = "gb_UpdateBFField"
        Me.gb_UpdateBFField.Size = New System.Drawing.Size(464, 136)
        Me.gb_UpdateBFField.TabIndex = 15
        Me.gb_UpdateBFField.TabStop = False
        Me.gb_UpdateBFField.Text = "New Booking File Field"
        Me.gb_UpdateBFField.Visible = False
        '
        'btn_UpdateBFBack
        '
        Me.btn_UpdateBFBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_UpdateBFBack.Location = New System.Drawing.Point(280, 104)
        Me.btn_UpdateBFBack.Name = "btn_UpdateBFBack"
        Me.btn_UpdateBFBack.Size = New System.Drawing.Size(75, 23)
        Me.btn_UpdateBFBack.TabIndex = 2
        Me.btn_UpdateBFBack.Text = "Back"
        '
        'btn_UpdateBFField
        '
        Me.btn_UpdateBFField.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_UpdateBFField.Location = New System.Drawing.Point(376, 104)
        Me.btn_UpdateBFField.Name = "btn_UpdateBFField"
        Me.btn_UpdateBFField.Size = New System.Drawing.Size(75, 23)
        Me.btn_UpdateBFField.TabIndex = 1
        Me.btn_UpdateBFField.Text = "Update"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(80, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(328, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select the new Booking File Field from the list and click Update"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tc_rules
        '
        Me.tc_rules.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tc_rules.Controls.Add(Me.tp_actions)
        Me.tc_rules.Controls.Add(Me.tp_details)
        Me.tc_rules.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc_rules.ItemSize = New System.Drawing.Size(90, 25)
        Me.tc_rules.Location = New System.Drawing.Point(4, 9)
        Me.tc_rules.Name = "tc_rules"
        Me.tc_rules.Padding = New System.Drawing.Point(10, 4)
        Me.tc_rules.SelectedIndex = 0
        Me.tc_rules.Size = New System.Drawing.Size(774, 496)
        Me.tc_rules.TabIndex = 0
        '
        'tp_actions
        '
        Me.tp_actions.BackColor = System.Drawing.SystemColors.Control
        Me.tp_actions.Controls.Add(Me.gb_Construct)
        Me.tp_actions.Controls.Add(Me.gb_BFFields)
        Me.tp_actions.Controls.Add(Me.gb_Action)
        Me.tp_actions.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tp_actions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tp_actions.Location = New System.Drawing.Point(4, 4)
        Me.tp_actions.Name = "tp_actions"
        Me.tp_actions.Size = New System.Drawing.Size(766, 463)
        Me.tp_actions.TabIndex = 0
        Me.tp_actions.Text = "   Actions   "
        '
        'gb_Construct
        '
        Me.gb_Construct.Controls.Add(Me.tc_Construction)
        Me.gb_Construct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_Construct.Location = New System.Drawing.Point(264, 8)
        Me.gb_Construct.Name = "gb_Construct"
        Me.gb_Construct.Size = New System.Drawing.Size(496, 288)
        Me.gb_Construct.TabIndex = 5
        Me.gb_Construct.TabStop = False
        Me.gb_Construct.Text = "Rule - Construction"
        '
        'tc_Construction
        '
        Me.tc_Construction.Controls.Add(Me.tp_Wizard)
        Me.tc_Construction.Controls.Add(Me.tp_Expert)
        Me.tc_Construction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tc_Construction.Location = New System.Drawing.Point(8, 16)
        Me.tc_Construction.Name = "tc_Construction"
        Me.tc_Construction.SelectedIndex = 0
        Me.tc_Construction.Size = New System.Drawing.Size(480, 264)
        Me.tc_Construction.TabIndex = 0
        '
        'tp_Wizard
        '
        Me.tp_Wizard.Controls.Add(Me.gb_Criteria)
        Me.tp_Wizard.Controls.Add(Me.gb_Condition)
        Me.tp_Wizard.Controls.Add(Me.gb_UpdateBFField)
        Me.tp_Wizard.Controls.Add(Me.gb_EditConstant)
        Me.tp_Wizard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tp_Wizard.Location = New System.Drawing.Point(4, 22)
        Me.tp_Wizard.Name = "tp_Wizard"
        Me.tp_Wizard.Size = New System.Drawing.Size(472, 238)
        Me.tp_Wizard.TabIndex = 0
        Me.tp_Wizard.Text = "Wizard"
        '
        'tp_Expert
        '
        Me.tp_Expert.Controls.Add(Me.gb_expRuleCondition)
        Me.tp_Expert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tp_Expert.Location = New System.Drawing.Point(4, 22)
        Me.tp_Expert.Name = "tp_Expert"
        Me.tp_Expert.Size = New System.Drawing.Size(472, 238)
        Me.tp_Expert.TabIndex = 1
        Me.tp_Expert.Text = "Expert"
        '
        'gb_expRuleCondition
        '
        Me.gb_expRuleCondition.Controls.Add(Me.rtb_xPath)
        Me.gb_expRuleCondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_expRuleCondition.Location = New System.Drawing.Point(5, 5)
        Me.gb_expRuleCondition.Name = "gb_expRuleCondition"
        Me.gb_expRuleCondition.Size = New System.Drawing.Size(464, 226)
        Me.gb_expRuleCondition.TabIndex = 0
        Me.gb_expRuleCondition.TabStop = False
        Me.gb_expRuleCondition.Text = "Rule - Condition"
        '
        'rtb_xPath
        '
        Me.rtb_xPath.Location = New System.Drawing.Point(8, 16)
        Me.rtb_xPath.Name = "rtb_xPath"
        Me.rtb_xPath.Size = New System.Drawing.Size(448, 200)
        Me.rtb_xPath.TabIndex = 0
        Me.rtb_xPath.Text = ""
        '
        'tp_details
        '
        Me.tp_details.Controls.Add(Me.lblRuleModifiedDate)
        Me.tp_details.Controls.Add(Me.lblRuleCreationDate)
        Me.tp_details.Controls.Add(Me.GroupBox2)
        Me.tp_details.Controls.Add(Me.pb_details_PNRWatcher)
        Me.tp_details.Controls.Add(Me.gb_Rulename)
        Me.tp_details.Controls.Add(Me.gb_Description)
        Me.tp_details.Controls.Add(Me.gb_Priority)
        Me.tp_details.Controls.Add(Me.gb_Department)
        Me.tp_details.Controls.Add(Me.GroupBox1)
        Me.tp_details.Location = New System.Drawing.Point(4, 4)
        Me.tp_details.Name = "tp_details"
        Me.tp_details.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tp_details.Size = New System.Drawing.Size(766, 463)
        Me.tp_details.TabIndex = 1
        Me.tp_details.Text = "   Details   "
        '
        'lblRuleModifiedDate
        '
        Me.lblRuleModifiedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRuleModifiedDate.Location = New System.Drawing.Point(416, 350)
        Me.lblRuleModifiedDate.Name = "lblRuleModifiedDate"
        Me.lblRuleModifiedDate.Size = New System.Drawing.Size(344, 13)
        Me.lblRuleModifiedDate.TabIndex = 12
        Me.lblRuleModifiedDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRuleCreationDate
        '
        Me.lblRuleCreationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRuleCreationDate.Location = New System.Drawing.Point(416, 368)
        Me.lblRuleCreationDate.Name = "lblRuleCreationDate"
        Me.lblRuleCreationDate.Size = New System.Drawing.Size(344, 13)
        Me.lblRuleCreationDate.TabIndex = 11
        Me.lblRuleCreationDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkBoxNeverExpires)
        Me.GroupBox2.Controls.Add(Me.dtpRuleTo)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.dtpRuleFrom)
        Me.GroupBox2.Location = New System.Drawing.Point(416, 236)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(344, 100)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Rule Active "
        '
        'chkBoxNeverExpires
        '
        Me.chkBoxNeverExpires.AutoSize = True
        Me.chkBoxNeverExpires.Checked = True
        Me.chkBoxNeverExpires.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBoxNeverExpires.Location = New System.Drawing.Point(231, 48)
        Me.chkBoxNeverExpires.Name = "chkBoxNeverExpires"
        Me.chkBoxNeverExpires.Size = New System.Drawing.Size(105, 17)
        Me.chkBoxNeverExpires.TabIndex = 14
        Me.chkBoxNeverExpires.Text = "Never Expires"
        Me.chkBoxNeverExpires.UseVisualStyleBackColor = True
        '
        'dtpRuleTo
        '
        Me.dtpRuleTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRuleTo.Location = New System.Drawing.Point(232, 22)
        Me.dtpRuleTo.Name = "dtpRuleTo"
        Me.dtpRuleTo.Size = New System.Drawing.Size(104, 20)
        Me.dtpRuleTo.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(188, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "To"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "From"
        '
        'dtpRuleFrom
        '
        Me.dtpRuleFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRuleFrom.Location = New System.Drawing.Point(62, 22)
        Me.dtpRuleFrom.Name = "dtpRuleFrom"
        Me.dtpRuleFrom.Size = New System.Drawing.Size(104, 20)
        Me.dtpRuleFrom.TabIndex = 0
        '
        'pb_details_PNRWatcher
        '
        Me.pb_details_PNRWatcher.Image = CType(resources.GetObject("pb_details_PNRWatcher.Image"), System.Drawing.Image)
        Me.pb_details_PNRWatcher.Location = New System.Drawing.Point(509, 384)
        Me.pb_details_PNRWatcher.Name = "pb_details_PNRWatcher"
        Me.pb_details_PNRWatcher.Size = New System.Drawing.Size(251, 64)
        Me.pb_details_PNRWatcher.TabIndex = 9
        Me.pb_details_PNRWatcher.TabStop = False
        '
        'gb_Rulename
        '
        Me.gb_Rulename.Controls.Add(Me.txt_RuleName)
        Me.gb_Rulename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_Rulename.Location = New System.Drawing.Point(32, 16)
        Me.gb_Rulename.Name = "gb_Rulename"
        Me.gb_Rulename.Size = New System.Drawing.Size(367, 48)
        Me.gb_Rulename.TabIndex = 0
        Me.gb_Rulename.TabStop = False
        Me.gb_Rulename.Text = "Rule - Name"
        '
        'txt_RuleName
        '
        Me.txt_RuleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_RuleName.Location = New System.Drawing.Point(8, 16)
        Me.txt_RuleName.Name = "txt_RuleName"
        Me.txt_RuleName.Size = New System.Drawing.Size(353, 20)
        Me.txt_RuleName.TabIndex = 0
        '
        'gb_Description
        '
        Me.gb_Description.Controls.Add(Me.txt_Description)
        Me.gb_Description.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_Description.Location = New System.Drawing.Point(32, 88)
        Me.gb_Description.Name = "gb_Description"
        Me.gb_Description.Size = New System.Drawing.Size(367, 48)
        Me.gb_Description.TabIndex = 1
        Me.gb_Description.TabStop = False
        Me.gb_Description.Text = "Description"
        '
        'txt_Description
        '
        Me.txt_Description.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Description.Location = New System.Drawing.Point(8, 16)
        Me.txt_Description.Name = "txt_Description"
        Me.txt_Description.Size = New System.Drawing.Size(353, 20)
        Me.txt_Description.TabIndex = 0
        '
        'gb_Department
        '
        Me.gb_Department.Controls.Add(Me.lb_Department)
        Me.gb_Department.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_Department.Location = New System.Drawing.Point(416, 16)
        Me.gb_Department.Name = "gb_Department"
        Me.gb_Department.Size = New System.Drawing.Size(344, 120)
        Me.gb_Department.TabIndex = 2
        Me.gb_Department.TabStop = False
        Me.gb_Department.Text = "Department"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_Tables)
        Me.GroupBox1.Controls.Add(Me.btnInsertTableName)
        Me.GroupBox1.Controls.Add(Me.cbTableNamesForTrigger)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblSN1)
        Me.GroupBox1.Controls.Add(Me.txt_EntryTriggers)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(32, 160)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(367, 288)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Entry Triggers "
        '
        'lbl_Tables
        '
        Me.lbl_Tables.AutoSize = True
        Me.lbl_Tables.Location = New System.Drawing.Point(12, 158)
        Me.lbl_Tables.Name = "lbl_Tables"
        Me.lbl_Tables.Size = New System.Drawing.Size(53, 13)
        Me.lbl_Tables.TabIndex = 15
        Me.lbl_Tables.Text = "Tables :"
        '
        'cbTableNamesForTrigger
        '
        Me.cbTableNamesForTrigger.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTableNamesForTrigger.FormattingEnabled = True
        Me.cbTableNamesForTrigger.Location = New System.Drawing.Point(82, 155)
        Me.cbTableNamesForTrigger.Name = "cbTableNamesForTrigger"
        Me.cbTableNamesForTrigger.Size = New System.Drawing.Size(198, 21)
        Me.cbTableNamesForTrigger.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 260)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(296, 16)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "examples: ER;TKP;PNR;/^(\d{4}[- ]){3}\d{4}|\d{16}$/;"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 243)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(296, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Enclose Regular Expressions within / characters"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 226)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(296, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Enter just TKP, MCOP or QEB to trigger all related entries"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 209)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(296, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Separate multiple triggers with ; (semicolon) character"
        '
        'lblSN1
        '
        Me.lblSN1.Location = New System.Drawing.Point(5, 193)
        Me.lblSN1.Name = "lblSN1"
        Me.lblSN1.Size = New System.Drawing.Size(296, 16)
        Me.lblSN1.TabIndex = 1
        Me.lblSN1.Text = "Note:"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Select location for XML Handoff file..."
        '
        'pb_Help
        '
        Me.pb_Help.Cursor = System.Windows.Forms.Cursors.Help
        Me.pb_Help.Image = CType(resources.GetObject("pb_Help.Image"), System.Drawing.Image)
        Me.pb_Help.Location = New System.Drawing.Point(768, 2)
        Me.pb_Help.Name = "pb_Help"
        Me.pb_Help.Size = New System.Drawing.Size(16, 17)
        Me.pb_Help.TabIndex = 10
        Me.pb_Help.TabStop = False
        '
        'RCMenu_TableDetails
        '
        Me.RCMenu_TableDetails.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEditTableDetails})
        '
        'MenuEditTableDetails
        '
        Me.MenuEditTableDetails.Index = 0
        Me.MenuEditTableDetails.Text = "Edit Table Details"
        '
        'CreateRule
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(784, 516)
        Me.ControlBox = False
        Me.Controls.Add(Me.pb_Help)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.tc_rules)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "CreateRule"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PNR Watcher - Create Rule"
        Me.gb_Criteria.ResumeLayout(False)
        Me.gb_Criteria.PerformLayout()
        Me.gb_Condition.ResumeLayout(False)
        Me.gb_Condition.PerformLayout()
        Me.gb_EditConstant.ResumeLayout(False)
        Me.gb_EditConstant.PerformLayout()
        Me.gb_Action.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tab_Action1.ResumeLayout(False)
        Me.tab_Action1.PerformLayout()
        Me.tab_Action2.ResumeLayout(False)
        Me.tab_Action2.PerformLayout()
        Me.tab_Action3.ResumeLayout(False)
        Me.tab_Action3.PerformLayout()
        Me.gb_Priority.ResumeLayout(False)
        CType(Me.txt_Priority, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_BFFields.ResumeLayout(False)
        Me.gb_UpdateBFField.ResumeLayout(False)
        Me.tc_rules.ResumeLayout(False)
        Me.tp_actions.ResumeLayout(False)
        Me.gb_Construct.ResumeLayout(False)
        Me.tc_Construction.ResumeLayout(False)
        Me.tp_Wizard.ResumeLayout(False)
        Me.tp_Expert.ResumeLayout(False)
        Me.gb_expRuleCondition.ResumeLayout(False)
        Me.tp_details.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pb_details_PNRWatcher, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_Rulename.ResumeLayout(False)
        Me.gb_Rulename.PerformLayout()
        Me.gb_Description.ResumeLayout(False)
        Me.gb_Description.PerformLayout()
        Me.gb_Department.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pb_Help, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
