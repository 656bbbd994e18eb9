' A settings form that loads the first row of the Commands table through dbFunctions, shows its
' flag columns as check boxes and two pattern columns as text boxes, and writes the edits back.
' Save depends on Load having run, because it edits the DataSet filled at load time and passes it
' to UpdateDB with the same query. The two text columns are stored upper-cased with a leading ^
' and with *, #, : and . escaped by a backslash; Load removes that form and Save rebuilds it.
Imports DatabaseHandler
Imports DatabaseHandler.dbFunctions
Imports System.Data.OleDb

Public Class Config
    Private dataSetObj As DataSet
    Private dbHandler As New DatabaseHandler.dbFunctions
    Private sqlString As String = "Select * from Commands;"

    ''' <summary>
    ''' Each text box can be edited only while its check box is ticked, and Save ignores the text
    ''' while the box is unticked.
    ''' </summary>
    Private Sub chk_OtherGal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_OtherGal.CheckedChanged
        If sender.Checked Then
            txt_OtherGal.Enabled = True
        Else
            txt_OtherGal.Enabled = False
        End If
    End Sub

    Private Sub chk_NonGal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_NonGal.CheckedChanged
        If sender.Checked Then
            txt_NonGal.Enabled = True
        Else
            txt_NonGal.Enabled = False
        End If
    End Sub

    Private Sub Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only row 0 is used, and columns are read by position from 1 to 11, so the column order
        ' of Commands must match these indexes.
        dataSetObj = dbHandler.getDataFromDB(sqlString, "Commands", Nothing, False)
        chk_Display.Checked = dataSetObj.Tables("Commands").Rows(0)(1)
        chk_OtherGal.Checked = dataSetObj.Tables("Commands").Rows(0)(2)
        If chk_OtherGal.Checked Then
            ' Reverses Save's escaping, so "^A\*B" shows as "A*B". Only the leading ^ is trimmed
            ' here, while the NonGal column also has its trailing $ trimmed.
            txt_OtherGal.Text = dataSetObj.Tables("Commands").Rows(0)(3).Replace("\*", "*").Replace("\#", "#").Replace("\:", ":").Replace("\.", ".").TrimStart("^".ToCharArray)
        End If
        chk_NonGal.Checked = dataSetObj.Tables("Commands").Rows(0)(4)
        If chk_NonGal.Checked Then
            txt_NonGal.Text = dataSetObj.Tables("Commands").Rows(0)(5).Replace("\*", "*").Replace("\#", "#").Replace("\:", ":").Replace("\.", ".").TrimStart("^".ToCharArray).TrimEnd("$".ToCharArray)
        End If
        chk_E.Checked = dataSetObj.Tables("Commands").Rows(0)(6)
        chk_ER.Checked = dataSetObj.Tables("Commands").Rows(0)(7)
        chk_ET.Checked = dataSetObj.Tables("Commands").Rows(0)(8)
        chk_EM.Checked = dataSetObj.Tables("Commands").Rows(0)(9)
        chk_EL.Checked = dataSetObj.Tables("Commands").Rows(0)(10)
        chk_QEB.Checked = dataSetObj.Tables("Commands").Rows(0)(11)
    End Sub

    Private Sub btn_ConfigCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ConfigCancel.Click
        ' Answering No leaves DialogResult unset, so the form stays open.
        If MessageBox.Show("Are you sure you wish to cancel ?", "Confirm Cancel", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub btn_ConfigSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ConfigSave.Click
        dataSetObj.Tables("Commands").Rows(0)(1) = chk_Display.Checked
        dataSetObj.Tables("Commands").Rows(0)(2) = chk_OtherGal.Checked
        If chk_OtherGal.Checked Then
            ' For example, "ab.1" is saved as "^AB\.1". This column gets no trailing $, unlike
            ' column 5.
            dataSetObj.Tables("Commands").Rows(0)(3) = "^" + txt_OtherGal.Text.Replace("*", "\*").Replace("#", "\#").Replace(":", "\:").Replace(".", "\.").ToUpper
        Else
            ' A cleared value is fine, because Load fills the text box only when the flag is set.
            dataSetObj.Tables("Commands").Rows(0)(3) = ""
        End If
        dataSetObj.Tables("Commands").Rows(0)(4) = chk_NonGal.Checked
        If chk_NonGal.Checked Then
            ' For example, "x#" is saved as "^X\#$".
            dataSetObj.Tables("Commands").Rows(0)(5) = "^" + txt_NonGal.Text.Replace("*", "\*").Replace("#", "\#").Replace(":", "\:").Replace(".", "\.").ToUpper + "$"
        Else
            dataSetObj.Tables("Commands").Rows(0)(5) = ""
        End If
        dataSetObj.Tables("Commands").Rows(0)(6) = chk_E.Checked
        dataSetObj.Tables("Commands").Rows(0)(7) = chk_ER.Checked
        dataSetObj.Tables("Commands").Rows(0)(8) = chk_ET.Checked
        dataSetObj.Tables("Commands").Rows(0)(9) = chk_EM.Checked
        dataSetObj.Tables("Commands").Rows(0)(10) = chk_EL.Checked
        dataSetObj.Tables("Commands").Rows(0)(11) = chk_QEB.Checked
        ' Writes back using the same select statement the data was loaded with.
        dbHandler.UpdateDB(dataSetObj, "Commands", sqlString)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub entry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_OtherGal.KeyPress, txt_NonGal.KeyPress
        ' Typed keys other than *, :, #, ., letters, digits and control keys such as Backspace are
        ' discarded.
        If Not e.KeyChar.ToString() = "*" And Not e.KeyChar.ToString() = ":" And Not e.KeyChar.ToString() = "#" And Not e.KeyChar.ToString() = "." And Not Char.IsLetterOrDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub pb_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_Help.Click
        System.Diagnostics.Process.Start("https://lessons.example/lessons/PNR_Watcher_3_0_Overview.html")
    End Sub
End Class
