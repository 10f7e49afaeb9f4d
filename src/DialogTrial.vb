''' <summary>
''' Shows when the trial ends, read from the registry as the dialog loads, and closes with an OK
''' result when OK is pressed.
''' </summary>
Public Class DialogTrial

    Private Sub DialogTrial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The limit is read once, at load, so the label keeps that date while the dialog stays
        ' open.
        TrialLimitLabel.Text = "試用期限：" & ClassRegistry.getTrialLimitValue().ToString("yyyy/MM/dd")
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
