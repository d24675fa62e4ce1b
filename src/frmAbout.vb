''' <summary>
''' Shows the product name and version from the assembly info on load.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblName.Text = My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString
    End Sub
End Class
