Imports System.Data.OleDb

''' <summary>
''' Shows the trial-end choice: OK closes the dialog with an OK result, and Cancel sets a Cancel
''' result and then ends the whole application. The two order handlers each open the same order page
''' in the default browser.
''' </summary>
Public Class DialogTrialEnd

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Because End follows, the caller never gets this Cancel result back and the process
        ' stops.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
        End

    End Sub

    Private Sub DialogTrialEnd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub OrderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.vendor.example/software/order.html")
    End Sub

    Private Sub OrderURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.vendor.example/software/order.html")
    End Sub
End Class
