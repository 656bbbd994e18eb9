Partial Class mainRuleScreen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btn_Clone As System.Windows.Forms.Button
    Friend WithEvents btn_Filter As System.Windows.Forms.Button
    Friend WithEvents txtFilterPhrase As System.Windows.Forms.TextBox
    Friend WithEvents btn_ClearFilter As System.Windows.Forms.Button
    Friend WithEvents btn_Edit As System.Windows.Forms.Button
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_New As System.Windows.Forms.Button
    Friend WithEvents btn_close As System.Windows.Forms.Button
    Friend WithEvents dtgrid_rules As System.Windows.Forms.DataGrid
    Friend WithEvents gb_RuleList As System.Windows.Forms.GroupBox
    Friend WithEvents pb_Help As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainRuleScreen))
        Me.dtgrid_rules = New System.Windows.Forms.DataGrid()
        Me.btn_Edit = New System.Windows.Forms.Button()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_New = New System.Windows.Forms.Button()
        Me.btn_close = New System.Windows.Forms.Button()
        Me.gb_RuleList = New System.Windows.Forms.GroupBox()
        Me.pb_Help = New System.Windows.Forms.PictureBox()
        Me.btn_ClearFilter = New System.Windows.Forms.Button()
        Me.btn_Filter = New System.Windows.Forms.Button()
        Me.txtFilterPhrase = New System.Windows.Forms.TextBox()
        Me.btn_Clone = New System.Windows.Forms.Button()
        CType(Me.dtgrid_rules, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_RuleList.SuspendLayout()
        CType(Me.pb_Help, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtgrid_rules
        '
        Me.dtgrid_rules.AllowNavigation = False
        Me.dtgrid_rules.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid_rules.CaptionText = "Double Click the rule to edit.."
        Me.dtgrid_rules.CaptionVisible = False
        Me.dtgrid_rules.DataMember = ""
        Me.dtgrid_rules.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dtgrid_rules.Location = New System.Drawing.Point(7, 23)
        Me.dtgrid_rules.Name = "dtgrid_rules"
        Me.dtgrid_rules.PreferredColumnWidth = 232
        Me.dtgrid_rules.ReadOnly = True
        Me.dtgrid_rules.RowHeaderWidth = 15
        Me.dtgrid_rules.Size = New System.Drawing.Size(847, 345)
        Me.dtgrid_rules.TabIndex = 1
        '
        'btn_Edit
        '
        Me.btn_Edit.Location = New System.Drawing.Point(97, 376)
        Me.btn_Edit.Name = "btn_Edit"
        Me.btn_Edit.Size = New System.Drawing.Size(75, 23)
        Me.btn_Edit.TabIndex = 2
        Me.btn_Edit.Text = "&Edit"
        '
        'btn_Delete
        '
        Me.btn_Delete.Location = New System.Drawing.Point(178, 376)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(75, 23)
        Me.btn_Delete.TabIndex = 3
        Me.btn_Delete.Text = "&Delete"
        '
        'btn_New
        '
        Me.btn_New.Location = New System.Drawing.Point(16, 376)
        Me.btn_New.Name = "btn_New"
        Me.btn_New.Size = New System.Drawing.Size(75, 23)
        Me.btn_New.TabIndex = 4
        Me.btn_New.Text = "&Create"
        '
        'btn_close
        '
        Me.btn_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_close.Location = New System.Drawing.Point(768, 376)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(75, 23)
        Me.btn_close.TabIndex = 5
        Me.btn_close.Text = "&Finish"
        '
        'gb_RuleList
        '
        Me.gb_RuleList.Controls.Add(Me.pb_Help)
        Me.gb_RuleList.Controls.Add(Me.btn_ClearFilter)
        Me.gb_RuleList.Controls.Add(Me.btn_Filter)
        Me.gb_RuleList.Controls.Add(Me.txtFilterPhrase)
        Me.gb_RuleList.Controls.Add(Me.btn_Clone)
        Me.gb_RuleList.Controls.Add(Me.btn_New)
        Me.gb_RuleList.Controls.Add(Me.btn_Edit)
        Me.gb_RuleList.Controls.Add(Me.btn_Delete)
        Me.gb_RuleList.Controls.Add(Me.dtgrid_rules)
        Me.gb_RuleList.Controls.Add(Me.btn_close)
        Me.gb_RuleList.Cursor = System.Windows.Forms.Cursors.Default
        Me.gb_RuleList.Location = New System.Drawing.Point(10, 8)
        Me.gb_RuleList.Name = "gb_RuleList"
        Me.gb_RuleList.Size = New System.Drawing.Size(860, 416)
        Me.gb_RuleList.TabIndex = 6
        Me.gb_RuleList.TabStop = False
        Me.gb_RuleList.Text = " Select Rule or Click Create"
        '
        'pb_Help
        '
        Me.pb_Help.Cursor = System.Windows.Forms.Cursors.Help
        Me.pb_Help.Image = CType(resources.GetObject("pb_Help.Image"), System.Drawing.Image)
        Me.pb_Help.Location = New System.Drawing.Point(843, 0)
        Me.pb_Help.Name = "pb_Help"
        Me.pb_Help.Size = New System.Drawing.Size(20, 17)
        Me.pb_Help.TabIndex = 9
        Me.pb_Help.TabStop = False
        '
        'btn_ClearFilter
        '
        Me.btn_ClearFilter.Location = New System.Drawing.Point(615, 376)
        Me.btn_ClearFilter.Name = "btn_ClearFilter"
        Me.btn_ClearFilter.Size = New System.Drawing.Size(75, 23)
        Me.btn_ClearFilter.TabIndex = 12
        Me.btn_ClearFilter.Text = "Clear"
        Me.btn_ClearFilter.UseVisualStyleBackColor = True
        '
        'btn_Filter
        '
        Me.btn_Filter.Location = New System.Drawing.Point(534, 376)
        Me.btn_Filter.Name = "btn_Filter"
        Me.btn_Filter.Size = New System.Drawing.Size(75, 23)
        Me.btn_Filter.TabIndex = 11
        Me.btn_Filter.Text = "&Search"
        Me.btn_Filter.UseVisualStyleBackColor = True
        '
        'txtFilterPhrase
        '
        Me.txtFilterPhrase.Location = New System.Drawing.Point(428, 378)
        Me.txtFilterPhrase.Name = "txtFilterPhrase"
        Me.txtFilterPhrase.Size = New System.Drawing.Size(100, 20)
        Me.txtFilterPhrase.TabIndex = 0
        '
        'btn_Clone
        '
        Me.btn_Clone.Location = New System.Drawing.Point(259, 376)
        Me.btn_Clone.Name = "btn_Clone"
        Me.btn_Clone.Size = New System.Drawing.Size(75, 23)
        Me.btn_Clone.TabIndex = 10
        Me.btn_Clone.Text = "Cop&y"
        Me.btn_Clone.UseVisualStyleBackColor = True
        '
        'mainRuleScreen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(882, 434)
        Me.ControlBox = False
        Me.Controls.Add(Me.gb_RuleList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "mainRuleScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pelvirio Solutions - PNR Watcher"
        CType(Me.dtgrid_rules, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_RuleList.ResumeLayout(False)
        Me.gb_RuleList.PerformLayout()
        CType(Me.pb_Help, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
