' Lets the user choose a lab profile from the `lab_profconfig` table, with "DefaultProfile" always
' listed first. Load Profile stores the choice in `gstrlabprofile`, clears the lab progress
' globals and answers, and sets `IsProfileLoading` before closing, so the closing handler stores
' the combo text again. Cancel closes with the flag still false from load, which leaves the stored
' profile as it was. The query uses the shared connection `con`, which must already be open.
Imports System.Data.OleDb
Public Class frmselectprofiles
    Private Sub frmselectprofiles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim reason As System.Windows.Forms.CloseReason = e.CloseReason
        Dim Cancel As Boolean = e.Cancel

        ' When the dialog is closed through Load Profile, the current combo text is stored as the
        ' profile.
        If reason = CloseReason.UserClosing AndAlso IsProfileLoading Then
            gstrlabprofile = cboprofile.Text
            e.Cancel = Cancel
        End If
    End Sub
    Private Sub frmselectprofiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        populate_labprofiles()
        ' Clearing the flag on load means only a close started by Load Profile updates
        ' `gstrlabprofile`.
        IsProfileLoading = False
    End Sub
    Private Sub populate_labprofiles()
        cboprofile.Items.Clear()
        Dim cmd As New OleDbCommand("select * from lab_profconfig", con)
        Dim objdatareader As OleDbDataReader
        objdatareader = cmd.ExecuteReader()
        cboprofile.Items.Add("DefaultProfile")
        While objdatareader.Read()
            cboprofile.Items.Add(objdatareader.Item("profname"))
        End While
        objdatareader.Close()
        ' Index 0 is always valid because "DefaultProfile" is added before any database rows.
        cboprofile.SelectedIndex = 0
    End Sub
    Private Sub cboprofile_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboprofile.KeyDown
        ' Delete is suppressed so the combo text cannot be edited.
        If e.KeyCode = Keys.Delete Then
            e.Handled = True
        End If
    End Sub
    Private Sub cboprofile_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboprofile.KeyPress
        ' Backspace and every other character are swallowed, so a profile can only be picked from
        ' the list.
        If e.KeyChar = Convert.ToChar(Keys.Back) Then
            e.Handled = True
            Exit Sub
        End If
        e.Handled = True
    End Sub
    Private Sub butloadprof_Click(sender As System.Object, e As System.EventArgs) Handles butloadprof.Click
        gstrlabprofile = cboprofile.Text
        ' The reset has to happen before `Close` so that `IsProfileLoading` is already true when
        ' the closing handler runs.
        procto_make_control_invisible()
        Me.Close()
    End Sub
    Private Sub butcancel_Click(sender As System.Object, e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub
    Private Sub procto_make_control_invisible()
        prev_expfilepath = ""
        gblnopenexp = False
        intlabattemptedcnt = 0
        gintlabcomplete = 0
        gintlabind = 0
        gintprevlabind = 0
        gblnlabsuccess = False
        strconsoleres1 = ""
        IsProfileLoading = True
        update_labanswers_todef()
    End Sub
End Class
