''' <summary>
''' Dialog whose Save button ends it with OK, and whose Cancel button ends it with Cancel only after
''' a Yes/No confirmation.
''' </summary>
Public Class MultiLineEditor

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ' Answering No leaves DialogResult unset, so the dialog stays open.
        If MessageBox.Show("Are you sure you wish to cancel ?", "Confirm Cancel", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
End Class
