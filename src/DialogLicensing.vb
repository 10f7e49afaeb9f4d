Public Class DialogLicensing

    Private Sub Accept_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Accept_Button.Click
        ' The acceptance is kept in the registry, so the agreement is shown only until it is accepted.
        ClassRegistry.setLicensingValue()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Decline_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Decline_Button.Click
        ' Without the agreement the program does not start.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
        End
    End Sub
End Class
