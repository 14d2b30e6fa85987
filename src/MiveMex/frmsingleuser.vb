' The single-user start screen, shown after the licence check and when the chooser goes Back.
Public Class frmsingleuser
    Private Sub butnext_Click(sender As Object, e As EventArgs) Handles butnext.Click
        Dim newfrm As New frmexnetsim
        newfrm.Show()
        Me.Close()
    End Sub

    Private Sub butexit_Click(sender As Object, e As EventArgs) Handles butexit.Click
        Application.Exit()
    End Sub
End Class
