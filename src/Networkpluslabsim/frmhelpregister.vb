''' <summary>
''' Help > Register: tells the user how to register the program.
''' </summary>
Public Class frmhelpregister
    Private Sub frmhelpregister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The message takes the product name from the assembly info at Load, so it follows
        ' whatever name the build carries; the two line breaks leave a blank line between the
        ' sentences.
        lblregister.Text = "This is the demo version of " & My.Application.Info.ProductName & "." & vbCrLf & vbCrLf & _
            "To register, start the launcher the program came with, choose Register and enter the registration key you received with your purchase."
    End Sub

    Private Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        Me.Close()
    End Sub
End Class
