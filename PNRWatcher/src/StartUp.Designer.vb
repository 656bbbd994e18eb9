<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartUp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StartUp))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btn_Rules = New System.Windows.Forms.Button()
        Me.btn_Department = New System.Windows.Forms.Button()
        Me.btn_users = New System.Windows.Forms.Button()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btn_selectDB = New System.Windows.Forms.Button()
        Me.tb_CurrentDB = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_Tables = New System.Windows.Forms.Button()
        Me.btn_Configuration = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(445, 150)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(103, 117)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btn_Rules
        '
        Me.btn_Rules.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Rules.Location = New System.Drawing.Point(71, 160)
        Me.btn_Rules.Name = "btn_Rules"
        Me.btn_Rules.Size = New System.Drawing.Size(128, 23)
        Me.btn_Rules.TabIndex = 2
        Me.btn_Rules.Text = "Maintain &Rules"
        Me.btn_Rules.UseVisualStyleBackColor = False
        '
        'btn_Department
        '
        Me.btn_Department.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Department.Location = New System.Drawing.Point(239, 160)
        Me.btn_Department.Name = "btn_Department"
        Me.btn_Department.Size = New System.Drawing.Size(128, 23)
        Me.btn_Department.TabIndex = 3
        Me.btn_Department.Text = "Maintain &Departments"
        Me.btn_Department.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Department.UseVisualStyleBackColor = False
        '
        'btn_users
        '
        Me.btn_users.BackColor = System.Drawing.SystemColors.Control
        Me.btn_users.Location = New System.Drawing.Point(239, 197)
        Me.btn_users.Name = "btn_users"
        Me.btn_users.Size = New System.Drawing.Size(128, 23)
        Me.btn_users.TabIndex = 4
        Me.btn_users.Text = "Maintain &Users"
        Me.btn_users.UseVisualStyleBackColor = False
        '
        'lblVersion
        '
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblVersion.Location = New System.Drawing.Point(492, 9)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(56, 16)
        Me.lblVersion.TabIndex = 6
        Me.lblVersion.Text = "v 3.0.31"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblVersion, "View Release Notes")
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(12, 2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(257, 70)
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'btn_selectDB
        '
        Me.btn_selectDB.BackColor = System.Drawing.SystemColors.Control
        Me.btn_selectDB.Location = New System.Drawing.Point(511, 104)
        Me.btn_selectDB.Name = "btn_selectDB"
        Me.btn_selectDB.Size = New System.Drawing.Size(37, 23)
        Me.btn_selectDB.TabIndex = 8
        Me.btn_selectDB.Text = "..."
        Me.btn_selectDB.UseVisualStyleBackColor = False
        '
        'tb_CurrentDB
        '
        Me.tb_CurrentDB.Location = New System.Drawing.Point(12, 106)
        Me.tb_CurrentDB.Name = "tb_CurrentDB"
        Me.tb_CurrentDB.Size = New System.Drawing.Size(493, 20)
        Me.tb_CurrentDB.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Current DB Location :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Tables
        '
        Me.btn_Tables.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Tables.Location = New System.Drawing.Point(71, 197)
        Me.btn_Tables.Name = "btn_Tables"
        Me.btn_Tables.Size = New System.Drawing.Size(128, 23)
        Me.btn_Tables.TabIndex = 13
        Me.btn_Tables.Text = "Maintain &Tables"
        Me.btn_Tables.UseVisualStyleBackColor = False
        '
        'btn_Configuration
        '
        Me.btn_Configuration.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Configuration.Location = New System.Drawing.Point(71, 234)
        Me.btn_Configuration.Name = "btn_Configuration"
        Me.btn_Configuration.Size = New System.Drawing.Size(128, 23)
        Me.btn_Configuration.TabIndex = 14
        Me.btn_Configuration.Text = "&Configuration"
        Me.btn_Configuration.UseVisualStyleBackColor = False
        '
        'StartUp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(560, 279)
        Me.Controls.Add(Me.btn_Configuration)
        Me.Controls.Add(Me.btn_Tables)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tb_CurrentDB)
        Me.Controls.Add(Me.btn_selectDB)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btn_Department)
        Me.Controls.Add(Me.btn_Rules)
        Me.Controls.Add(Me.btn_users)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "StartUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Pelvirio Solutions - PNR Watcher"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_Rules As System.Windows.Forms.Button
    Friend WithEvents btn_Department As System.Windows.Forms.Button
    Friend WithEvents btn_users As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_selectDB As System.Windows.Forms.Button
    Friend WithEvents tb_CurrentDB As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_Tables As System.Windows.Forms.Button
    Friend WithEvents btn_Configuration As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblVersion As System.Windows.Forms.Label
End Class
