' The about box: the launcher's name, version, copyright and description from its assembly.
Public Class frmabout
    Private Sub frmabout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        lblproduct.Text = My.Application.Info.ProductName
        lblversion.Text = "Version " & My.Application.Info.Version.ToString()
        lblcopyright.Text = My.Application.Info.Copyright
        lbldescription.Text = My.Application.Info.Description
    End Sub

    Private Sub butok_Click(sender As Object, e As EventArgs) Handles butok.Click
        Me.Close()
    End Sub
End Class
