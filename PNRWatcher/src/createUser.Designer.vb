Partial Class createUser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents gb_User_Name As System.Windows.Forms.GroupBox
    Friend WithEvents gb_SignOn As System.Windows.Forms.GroupBox
    Friend WithEvents gb_User_Dept As System.Windows.Forms.GroupBox
    Friend WithEvents tb_User_Name As System.Windows.Forms.TextBox
    Friend WithEvents tb_SignOn As System.Windows.Forms.TextBox
    Friend WithEvents cb_User_Department As System.Windows.Forms.ComboBox
    Friend WithEvents createUserTP As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(createUser))
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.btn_Save = New System.Windows.Forms.Button
        Me.gb_User_Name = New System.Windows.Forms.GroupBox
        Me.tb_User_Name = New System.Windows.Forms.TextBox
        Me.gb_SignOn = New System.Windows.Forms.GroupBox
        Me.tb_SignOn = New System.Windows.Forms.TextBox
        Me.gb_User_Dept = New System.Windows.Forms.GroupBox
        Me.cb_User_Department = New System.Windows.Forms.ComboBox
        Me.createUserTP = New System.Windows.Forms.ToolTip(Me.components)
        Me.gb_User_Name.SuspendLayout()
        Me.gb_SignOn.SuspendLayout()
        Me.gb_User_Dept.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(8, 200)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_Cancel.TabIndex = 4
        Me.btn_Cancel.Text = "Cancel"
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(197, 200)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 3
        Me.btn_Save.Text = "&Save"
        '
        'gb_User_Name
        '
        Me.gb_User_Name.Controls.Add(Me.tb_User_Name)
        Me.gb_User_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_User_Name.Location = New System.Drawing.Point(8, 8)
        Me.gb_User_Name.Name = "gb_User_Name"
        Me.gb_User_Name.Size = New System.Drawing.Size(264, 48)
        Me.gb_User_Name.TabIndex = 0
        Me.gb_User_Name.TabStop = False
        Me.gb_User_Name.Text = "Name"
        '
        'tb_User_Name
        '
        Me.tb_User_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_User_Name.Location = New System.Drawing.Point(8, 16)
        Me.tb_User_Name.Name = "tb_User_Name"
        Me.tb_User_Name.Size = New System.Drawing.Size(248, 20)
        Me.tb_User_Name.TabIndex = 0
        Me.createUserTP.SetToolTip(Me.tb_User_Name, "Enter Name")
        '
        'gb_SignOn
        '
        Me.gb_SignOn.Controls.Add(Me.tb_SignOn)
        Me.gb_SignOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_SignOn.Location = New System.Drawing.Point(8, 72)
        Me.gb_SignOn.Name = "gb_SignOn"
        Me.gb_SignOn.Size = New System.Drawing.Size(264, 48)
        Me.gb_SignOn.TabIndex = 1
        Me.gb_SignOn.TabStop = False
        Me.gb_SignOn.Text = "Galileo Sign On"
        '
        'tb_SignOn
        '
        Me.tb_SignOn.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb_SignOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_SignOn.Location = New System.Drawing.Point(8, 16)
        Me.tb_SignOn.MaxLength = 8
        Me.tb_SignOn.Name = "tb_SignOn"
        Me.tb_SignOn.Size = New System.Drawing.Size(248, 20)
        Me.tb_SignOn.TabIndex = 0
        Me.createUserTP.SetToolTip(Me.tb_SignOn, "Enter Galileo Sign on (3 characters)")
        '
        'gb_User_Dept
        '
        Me.gb_User_Dept.Controls.Add(Me.cb_User_Department)
        Me.gb_User_Dept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_User_Dept.Location = New System.Drawing.Point(8, 136)
        Me.gb_User_Dept.Name = "gb_User_Dept"
        Me.gb_User_Dept.Size = New System.Drawing.Size(264, 48)
        Me.gb_User_Dept.TabIndex = 2
        Me.gb_User_Dept.TabStop = False
        Me.gb_User_Dept.Text = "Department"
        '
        'cb_User_Department
        '
        Me.cb_User_Department.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_User_Department.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_User_Department.Location = New System.Drawing.Point(8, 16)
        Me.cb_User_Department.Name = "cb_User_Department"
        Me.cb_User_Department.Size = New System.Drawing.Size(248, 21)
        Me.cb_User_Department.TabIndex = 0
        '
        'createUser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(278, 236)
        Me.ControlBox = False
        Me.Controls.Add(Me.gb_User_Name)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.gb_User_Dept)
        Me.Controls.Add(Me.gb_SignOn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "createUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create User"
        Me.gb_User_Name.ResumeLayout(False)
        Me.gb_User_Name.PerformLayout()
        Me.gb_SignOn.ResumeLayout(False)
        Me.gb_SignOn.PerformLayout()
        Me.gb_User_Dept.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
End Class
