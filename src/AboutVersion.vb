''' <summary>
''' On load, shows the product name and the assembly version, formatted as "Version" followed by its
''' number.
''' </summary>
Public Class AboutVersion

    Private Sub AboutVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
    End Sub
End Class
