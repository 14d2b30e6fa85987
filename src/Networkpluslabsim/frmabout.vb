''' <summary>
''' The about box: the program's title, version, copyright and description as
''' My.Application.Info gives them.
''' </summary>
Public Class frmabout
    Private Sub frmabout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        lblproductname.Text = My.Application.Info.ProductName
        lblversion.Text = "Version " & My.Application.Info.Version.ToString
        lblcopyright.Text = My.Application.Info.Copyright
        lblcompanyname.Text = My.Application.Info.CompanyName
        txtdescription.Text = My.Application.Info.Description
    End Sub

    Private Sub butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butok.Click
        Me.Close()
    End Sub
End Class
