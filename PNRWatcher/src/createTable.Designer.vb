<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateTable
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreateTable))
        Me.gb_Table_Name = New System.Windows.Forms.GroupBox()
        Me.tb_Table_Name = New System.Windows.Forms.TextBox()
        Me.gb_SignOn = New System.Windows.Forms.GroupBox()
        Me.tb_TableData = New System.Windows.Forms.TextBox()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.gb_Table_Name.SuspendLayout()
        Me.gb_SignOn.SuspendLayout()
        Me.SuspendLayout()
        '
        'gb_Table_Name
        '
        Me.gb_Table_Name.Controls.Add(Me.tb_Table_Name)
        Me.gb_Table_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_Table_Name.Location = New System.Drawing.Point(8, 12)
        Me.gb_Table_Name.Name = "gb_Table_Name"
        Me.gb_Table_Name.Size = New System.Drawing.Size(264, 48)
        Me.gb_Table_Name.TabIndex = 1
        Me.gb_Table_Name.TabStop = False
        Me.gb_Table_Name.Text = "Table Name"
        '
        'tb_Table_Name
        '
        Me.tb_Table_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Table_Name.Location = New System.Drawing.Point(8, 16)
        Me.tb_Table_Name.Name = "tb_Table_Name"
        Me.tb_Table_Name.Size = New System.Drawing.Size(248, 20)
        Me.tb_Table_Name.TabIndex = 0
        '
        'gb_SignOn
        '
        Me.gb_SignOn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gb_SignOn.Controls.Add(Me.tb_TableData)
        Me.gb_SignOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_SignOn.Location = New System.Drawing.Point(8, 66)
        Me.gb_SignOn.Name = "gb_SignOn"
        Me.gb_SignOn.Size = New System.Drawing.Size(271, 321)
        Me.gb_SignOn.TabIndex = 2
        Me.gb_SignOn.TabStop = False
        Me.gb_SignOn.Text = "Table Data (one entry per line)"
        '
        'tb_TableData
        '
        Me.tb_TableData.AcceptsReturn = True
        Me.tb_TableData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tb_TableData.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tb_TableData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_TableData.Location = New System.Drawing.Point(8, 16)
        Me.tb_TableData.Multiline = True
        Me.tb_TableData.Name = "tb_TableData"
        Me.tb_TableData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_TableData.Size = New System.Drawing.Size(255, 299)
        Me.tb_TableData.TabIndex = 0
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.Location = New System.Drawing.Point(197, 393)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 5
        Me.btn_Save.Text = "&Save"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Cancel.Location = New System.Drawing.Point(8, 393)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_Cancel.TabIndex = 6
        Me.btn_Cancel.Text = "Cancel"
        '
        'CreateTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(278, 428)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.gb_SignOn)
        Me.Controls.Add(Me.gb_Table_Name)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CreateTable"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CreateTable"
        Me.gb_Table_Name.ResumeLayout(False)
        Me.gb_Table_Name.PerformLayout()
        Me.gb_SignOn.ResumeLayout(False)
        Me.gb_SignOn.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gb_Table_Name As System.Windows.Forms.GroupBox
    Friend WithEvents tb_Table_Name As System.Windows.Forms.TextBox
    Friend WithEvents gb_SignOn As System.Windows.Forms.GroupBox
    Friend WithEvents tb_TableData As System.Windows.Forms.TextBox
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button

End Class
