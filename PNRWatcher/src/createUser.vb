Option Explicit On
Public Class createUser
    Private actionMode As String

    Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' Loads the department names into the combo box, and both DisplayMember and ValueMember
        ' use the same column, so SelectedValue is the department text itself.
        Dim dbQueryString As String = "SELECT Departments.Department FROM Departments;"
        Dim dbFunc As New DatabaseHandler.dbFunctions
        Dim dsDept As DataSet = dbFunc.getDataFromDB(dbQueryString, "Department", Nothing, False)
        Me.cb_User_Department.DataSource = dsDept.Tables("Department")
        Me.cb_User_Department.DisplayMember = "Department"
        Me.cb_User_Department.ValueMember = "Department"
    End Sub
    
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ' If the user answers No, DialogResult stays unset, so the form stays open with its
        ' entries intact.
        If MessageBox.Show("Are you sure you wish to cancel ?", "Confirm Cancel", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub
    
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        ' Or evaluates all three tests, and any blank field stops the save and keeps the form
        ' open.
        If (Me.tb_SignOn.Text = "" Or Me.tb_User_Name.Text = "" Or Me.cb_User_Department.SelectedValue = "") Then
            MessageBox.Show("All fields are mandatory", "Required data missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Setting DialogResult closes a modally shown form with OK.
        Me.DialogResult = DialogResult.OK
    End Sub
    
#Region "Properties"

#End Region
End Class
