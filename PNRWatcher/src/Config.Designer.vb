<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Config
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gb_InvokeCmds As System.Windows.Forms.GroupBox
    Friend WithEvents btn_ConfigSave As System.Windows.Forms.Button
    Friend WithEvents btn_ConfigCancel As System.Windows.Forms.Button
    Friend WithEvents chk_Display As System.Windows.Forms.CheckBox
    Friend WithEvents chk_OtherGal As System.Windows.Forms.CheckBox
    Friend WithEvents txt_OtherGal As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chk_NonGal As System.Windows.Forms.CheckBox
    Friend WithEvents txt_NonGal As System.Windows.Forms.TextBox
    Friend WithEvents gb_EndingCmds As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chk_E As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ER As System.Windows.Forms.CheckBox
    Friend WithEvents chk_QEB As System.Windows.Forms.CheckBox
    Friend WithEvents chk_EL As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ET As System.Windows.Forms.CheckBox
    Friend WithEvents chk_EM As System.Windows.Forms.CheckBox
    Friend WithEvents pb_Help As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Config))
        Me.gb_InvokeCmds = New System.Windows.Forms.GroupBox
        Me.txt_NonGal = New System.Windows.Forms.TextBox
        Me.txt_OtherGal = New System.Windows.Forms.TextBox
        Me.chk_OtherGal = New System.Windows.Forms.CheckBox
        Me.chk_Display = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chk_NonGal = New System.Windows.Forms.CheckBox
        Me.btn_ConfigSave = New System.Windows.Forms.Button
        Me.btn_ConfigCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gb_EndingCmds = New System.Windows.Forms.GroupBox
        Me.chk_ET = New System.Windows.Forms.CheckBox
        Me.chk_E = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chk_ER = New System.Windows.Forms.CheckBox
        Me.chk_QEB = New System.Windows.Forms.CheckBox
        Me.chk_EL = New System.Windows.Forms.CheckBox
        Me.chk_EM = New System.Windows.Forms.CheckBox
        Me.pb_Help = New System.Windows.Forms.PictureBox
        Me.gb_InvokeCmds.SuspendLayout()
        Me.gb_EndingCmds.SuspendLayout()
        CType(Me.pb_Help, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gb_InvokeCmds
        '
        Me.gb_InvokeCmds.Controls.Add(Me.txt_NonGal)
        Me.gb_InvokeCmds.Controls.Add(Me.txt_OtherGal)
        Me.gb_InvokeCmds.Controls.Add(Me.chk_OtherGal)
        Me.gb_InvokeCmds.Controls.Add(Me.chk_Display)
        Me.gb_InvokeCmds.Controls.Add(Me.Label1)
        Me.gb_InvokeCmds.Controls.Add(Me.chk_NonGal)
        Me.gb_InvokeCmds.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_InvokeCmds.Location = New System.Drawing.Point(8, 8)
        Me.gb_InvokeCmds.Name = "gb_InvokeCmds"
        Me.gb_InvokeCmds.Size = New System.Drawing.Size(440, 88)
        Me.gb_InvokeCmds.TabIndex = 0
        Me.gb_InvokeCmds.TabStop = False
        Me.gb_InvokeCmds.Text = " Invoke Commands"
        '
        'txt_NonGal
        '
        Me.txt_NonGal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_NonGal.Enabled = False
        Me.txt_NonGal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NonGal.Location = New System.Drawing.Point(368, 58)
        Me.txt_NonGal.Name = "txt_NonGal"
        Me.txt_NonGal.Size = New System.Drawing.Size(48, 20)
        Me.txt_NonGal.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txt_NonGal, "This entry will perform the check and will NOT transmit to Galileo i.e. :QC or BFC" & _
                "")
        '
        'txt_OtherGal
        '
        Me.txt_OtherGal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_OtherGal.Enabled = False
        Me.txt_OtherGal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_OtherGal.Location = New System.Drawing.Point(196, 58)
        Me.txt_OtherGal.Name = "txt_OtherGal"
        Me.txt_OtherGal.Size = New System.Drawing.Size(48, 20)
        Me.txt_OtherGal.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txt_OtherGal, "This entry will perform the check and still transmit to Galileo i.e. *I" & _
                "")
        '
        'chk_OtherGal
        '
        Me.chk_OtherGal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_OtherGal.Location = New System.Drawing.Point(104, 56)
        Me.chk_OtherGal.Name = "chk_OtherGal"
        Me.chk_OtherGal.Size = New System.Drawing.Size(96, 24)
        Me.chk_OtherGal.TabIndex = 2
        Me.chk_OtherGal.Text = "Other Galileo :"
        '
        'chk_Display
        '
        Me.chk_Display.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Display.Location = New System.Drawing.Point(32, 56)
        Me.chk_Display.Name = "chk_Display"
        Me.chk_Display.Size = New System.Drawing.Size(40, 24)
        Me.chk_Display.TabIndex = 1
        Me.chk_Display.Text = "*R"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(420, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PNR Watcher automatically checks the booking on E, ER, EL, QEB or TKP commands. O" & _
            "ptional commands are  :"
        '
        'chk_NonGal
        '
        Me.chk_NonGal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_NonGal.Location = New System.Drawing.Point(283, 56)
        Me.chk_NonGal.Name = "chk_NonGal"
        Me.chk_NonGal.Size = New System.Drawing.Size(96, 24)
        Me.chk_NonGal.TabIndex = 2
        Me.chk_NonGal.Text = "Non Galileo :"
        '
        'btn_ConfigSave
        '
        Me.btn_ConfigSave.Location = New System.Drawing.Point(368, 200)
        Me.btn_ConfigSave.Name = "btn_ConfigSave"
        Me.btn_ConfigSave.Size = New System.Drawing.Size(75, 23)
        Me.btn_ConfigSave.TabIndex = 1
        Me.btn_ConfigSave.Text = "Save"
        '
        'btn_ConfigCancel
        '
        Me.btn_ConfigCancel.Location = New System.Drawing.Point(8, 200)
        Me.btn_ConfigCancel.Name = "btn_ConfigCancel"
        Me.btn_ConfigCancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_ConfigCancel.TabIndex = 1
        Me.btn_ConfigCancel.Text = "Cancel"
        '
        'gb_EndingCmds
        '
        Me.gb_EndingCmds.Controls.Add(Me.chk_ET)
        Me.gb_EndingCmds.Controls.Add(Me.chk_E)
        Me.gb_EndingCmds.Controls.Add(Me.Label2)
        Me.gb_EndingCmds.Controls.Add(Me.chk_ER)
        Me.gb_EndingCmds.Controls.Add(Me.chk_QEB)
        Me.gb_EndingCmds.Controls.Add(Me.chk_EL)
        Me.gb_EndingCmds.Controls.Add(Me.chk_EM)
        Me.gb_EndingCmds.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_EndingCmds.Location = New System.Drawing.Point(8, 104)
        Me.gb_EndingCmds.Name = "gb_EndingCmds"
        Me.gb_EndingCmds.Size = New System.Drawing.Size(440, 88)
        Me.gb_EndingCmds.TabIndex = 2
        Me.gb_EndingCmds.TabStop = False
        Me.gb_EndingCmds.Text = " End Commands"
        '
        'chk_ET
        '
        Me.chk_ET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_ET.Location = New System.Drawing.Point(174, 56)
        Me.chk_ET.Name = "chk_ET"
        Me.chk_ET.Size = New System.Drawing.Size(40, 24)
        Me.chk_ET.TabIndex = 2
        Me.chk_ET.Text = "ET"
        '
        'chk_E
        '
        Me.chk_E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_E.Location = New System.Drawing.Point(32, 56)
        Me.chk_E.Name = "chk_E"
        Me.chk_E.Size = New System.Drawing.Size(48, 24)
        Me.chk_E.TabIndex = 1
        Me.chk_E.Text = "E"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(416, 32)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Rules can be built to stop ""Ending"" entries from submitting to Galileo. Select whi" & _
            "ch commands should be included in this category :"
        '
        'chk_ER
        '
        Me.chk_ER.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_ER.Location = New System.Drawing.Point(103, 56)
        Me.chk_ER.Name = "chk_ER"
        Me.chk_ER.Size = New System.Drawing.Size(48, 24)
        Me.chk_ER.TabIndex = 1
        Me.chk_ER.Text = "ER"
        '
        'chk_QEB
        '
        Me.chk_QEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_QEB.Location = New System.Drawing.Point(371, 56)
        Me.chk_QEB.Name = "chk_QEB"
        Me.chk_QEB.Size = New System.Drawing.Size(48, 24)
        Me.chk_QEB.TabIndex = 1
        Me.chk_QEB.Text = "QEB"
        '
        'chk_EL
        '
        Me.chk_EL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_EL.Location = New System.Drawing.Point(300, 56)
        Me.chk_EL.Name = "chk_EL"
        Me.chk_EL.Size = New System.Drawing.Size(48, 24)
        Me.chk_EL.TabIndex = 1
        Me.chk_EL.Text = "EL"
        '
        'chk_EM
        '
        Me.chk_EM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_EM.Location = New System.Drawing.Point(237, 56)
        Me.chk_EM.Name = "chk_EM"
        Me.chk_EM.Size = New System.Drawing.Size(40, 24)
        Me.chk_EM.TabIndex = 2
        Me.chk_EM.Text = "EM"
        '
        'pb_Help
        '
        Me.pb_Help.Cursor = System.Windows.Forms.Cursors.Help
        Me.pb_Help.Image = CType(resources.GetObject("pb_Help.Image"), System.Drawing.Image)
        Me.pb_Help.Location = New System.Drawing.Point(438, 6)
        Me.pb_Help.Name = "pb_Help"
        Me.pb_Help.Size = New System.Drawing.Size(16, 17)
        Me.pb_Help.TabIndex = 10
        Me.pb_Help.TabStop = False
        '
        'Config
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(454, 228)
        Me.ControlBox = False
        Me.Controls.Add(Me.pb_Help)
        Me.Controls.Add(Me.gb_EndingCmds)
        Me.Controls.Add(Me.btn_ConfigSave)
        Me.Controls.Add(Me.gb_InvokeCmds)
        Me.Controls.Add(Me.btn_ConfigCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration"
        Me.gb_InvokeCmds.ResumeLayout(False)
        Me.gb_InvokeCmds.PerformLayout()
        Me.gb_EndingCmds.ResumeLayout(False)
        CType(Me.pb_Help, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
