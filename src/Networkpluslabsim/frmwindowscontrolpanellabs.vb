''' <summary>
''' A control panel lab window, opened from the lab manual for the lab in lab_name. The opener sets
''' blnisfrunning; closing the window clears it, as the manual's closers of this window do.
''' </summary>
Public Class frmwindowscontrolpanellabs
    Private Sub frmwindowscontrolpanellabs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbllabname.Text = "Lab Exercise- " & lab_name
    End Sub

    Private Sub frmwindowscontrolpanellabs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        blnisfrunning = False
    End Sub
End Class
