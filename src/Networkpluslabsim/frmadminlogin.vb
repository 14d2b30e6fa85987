''' <summary>
''' Administrator login of the lab manual's Lab Configuration menu. After a valid login it shows
''' the lab configuration: mode "a" adds a user lab profile, mode "e" edits or deletes one. A
''' profile is a lab_profconfig row; each lab enabled in it is a lab_conf row, which keeps that
''' profile's own lab status. blnconfiglabopen is set while the configuration is shown.
''' </summary>
Public Class frmadminlogin
    ''' <summary>
    ''' Mode chosen by the caller: "a" means add, and every check here tests only for "a", so any
    ''' other value gives edit/delete behaviour.
    ''' </summary>
    Dim strmode As String
    ''' <summary>
    ''' Kept parallel to chklabs.Items: entry i is the labindex read for checked-list item i, which
    ''' maps each checkbox position to a lab_conf labind value.
    ''' </summary>
    Dim labindarr As New List(Of Integer)

    Public Sub New(ByVal mode As String)
        InitializeComponent()
        strmode = mode
    End Sub

    Private Sub frmadminlogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If strmode = "a" Then
            Me.Text = "Add Lab Profiles"
        Else
            Me.Text = "Edit/Delete Lab Profiles"
        End If
        ' The configuration panel stays hidden until butlogin_Click accepts the credentials.
        pnlconf.Visible = False
    End Sub

    Private Sub frmadminlogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the shared flag set at a successful login, whichever way the form is closed.
        blnconfiglabopen = False
    End Sub

    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click, butclose.Click
        Me.Close()
    End Sub

    Private Sub butlogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butlogin.Click
        If txtuname.Text = "" Then
            MsgBox("User Name cannot be empty,Please enter user name")
            txtuname.Focus()
            Exit Sub
        End If
        ' The login is valid when at least one admin_login row matches both values; OleDb binds
        ' "?" placeholders by position, so the parameters must be added as username, then
        ' password.
        Dim cmd As New OleDbCommand("select * from admin_login where username=? and passwd=?", con)
        cmd.Parameters.AddWithValue("@username", txtuname.Text)
        cmd.Parameters.AddWithValue("@passwd", txtpass.Text)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        Dim blnvalid As Boolean = dr.HasRows
        ' The reader is closed before any other command runs on the shared connection.
        dr.Close()
        If blnvalid = False Then
            MsgBox("Invalid user name or password")
            txtpass.Text = ""
            txtpass.Focus()
            Exit Sub
        End If
        blnconfiglabopen = True
        pnllogin.Visible = False
        pnlconf.Visible = True
        ' Labs are loaded before profiles because proctofill_profiles selects index 0, which fires
        ' cboprofile_SelectedIndexChanged, and that handler indexes labindarr by chklabs position.
        proctofill_labs()
        If strmode = "a" Then
            cboprofile.Visible = False
            butdelete.Visible = False
        Else
            txtprofile.Visible = False
            proctofill_profiles()
        End If
    End Sub

    ' The labs of labs-sim.txt: a "labindex=" line precedes its "labname=" line.
    Private Sub proctofill_labs()
        Dim strpath As String = App_path() & "\labs-sim.txt"
        Dim aryline() As String
        Dim intlabind As Integer
        chklabs.Items.Clear()
        labindarr.Clear()
        If File.Exists(strpath) Then
            Dim sr As New StreamReader(strpath)
            While sr.Peek <> -1
                ' Splits on "="; for example, "labindex = 3" gives "labindex " and " 3". The key
                ' is trimmed, and the value is converted to Integer on assignment; lines with any
                ' other key are ignored.
                aryline = Split(Trim(sr.ReadLine), "=")
                aryline(0) = Trim(aryline(0))
                If aryline(0) = "labindex" Then
                    intlabind = aryline(1)
                ElseIf aryline(0) = "labname" Then
                    ' A labname takes the most recent labindex read; with none before it,
                    ' intlabind is still 0.
                    chklabs.Items.Add(Trim(aryline(1)))
                    labindarr.Add(intlabind)
                End If
            End While
            sr.Close()
        End If
    End Sub

    Private Sub proctofill_profiles()
        cboprofile.Items.Clear()
        ' Only rows marked userprof are listed, so other profiles cannot be picked for editing or
        ' deletion here.
        Dim cmd As New OleDbCommand("select * from lab_profconfig where userprof=yes", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        While dr.Read()
            cboprofile.Items.Add(dr.Item("profname"))
        End While
        dr.Close()
        If cboprofile.Items.Count > 0 Then
            ' Setting the index raises SelectedIndexChanged, which loads the flags and lab ticks
            ' of the first profile.
            cboprofile.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns the profind of the first row with that name, or 0 when none exists; butsave_Click
    ''' reads 0 as "name not taken".
    ''' </summary>
    Private Function fetch_profindex(ByVal strprofname As String) As Integer
        Dim intprofind As Integer
        Dim cmd As New OleDbCommand("select * from lab_profconfig where profname=?", con)
        cmd.Parameters.AddWithValue("@profname", strprofname)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            intprofind = dr.Item("profind")
        End If
        dr.Close()
        Return intprofind
    End Function

    ' Shows the chosen profile's flags and ticks the labs it enables.
    Private Sub cboprofile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboprofile.SelectedIndexChanged
        ' When the name is not found the index is 0, no row matches, and the three flag boxes keep
        ' their current values.
        Dim intprofind As Integer = fetch_profindex(cboprofile.Text)
        Dim cmd As New OleDbCommand("select * from lab_profconfig where profind=?", con)
        cmd.Parameters.AddWithValue("@profind", intprofind)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            chkshowanswer.Checked = dr.Item("showanswer")
            chkverifyans.Checked = dr.Item("verifyans")
            chkviewlab.Checked = dr.Item("viewlab")
        End If
        dr.Close()
        For i As Integer = 0 To chklabs.Items.Count - 1
            chklabs.SetItemChecked(i, check_labenabled(intprofind, labindarr(i)))
        Next
    End Sub

    Private Function check_labenabled(ByVal intprofind As Integer, ByVal intlabind As Integer) As Boolean
        Dim cmd As New OleDbCommand("select * from lab_conf where profind=? and labind=?", con)
        cmd.Parameters.AddWithValue("@profind", intprofind)
        cmd.Parameters.AddWithValue("@labind", intlabind)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        ' A lab counts as enabled for the profile exactly when a lab_conf row exists for the pair.
        check_labenabled = dr.HasRows
        dr.Close()
    End Function

    Private Sub butsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsave.Click
        Dim strprofname As String
        Dim intprofind As Integer
        If strmode = "a" Then
            strprofname = Trim(txtprofile.Text)
            If strprofname = "" Then
                MsgBox("Profile name cannot be empty")
                Exit Sub
            End If
            ' "DEFAULTPROFILE" is refused in any letter case; any other name is refused if
            ' fetch_profindex finds a row for it.
            If strprofname.ToUpper = "DEFAULTPROFILE" Or fetch_profindex(strprofname) <> 0 Then
                MsgBox("Profile name already exists")
                Exit Sub
            End If
            ' The literal yes for userprof makes the new profile appear in proctofill_profiles.
            Dim cmdins As New OleDbCommand("insert into lab_profconfig(profname,showanswer,verifyans,viewlab,userprof) values(?,?,?,?,yes)", con)
            cmdins.Parameters.AddWithValue("@profname", strprofname)
            cmdins.Parameters.AddWithValue("@showanswer", chkshowanswer.Checked)
            cmdins.Parameters.AddWithValue("@verifyans", chkverifyans.Checked)
            cmdins.Parameters.AddWithValue("@viewlab", chkviewlab.Checked)
            cmdins.ExecuteNonQuery()
        Else
            ' In edit mode the update is keyed by the selected name, since the name itself is not
            ' edited on this form.
            strprofname = cboprofile.Text
            If strprofname = "" Then
                MsgBox("Please select a profile")
                Exit Sub
            End If
            Dim cmdupd As New OleDbCommand("update lab_profconfig set showanswer=?,verifyans=?,viewlab=? where profname=?", con)
            cmdupd.Parameters.AddWithValue("@showanswer", chkshowanswer.Checked)
            cmdupd.Parameters.AddWithValue("@verifyans", chkverifyans.Checked)
            cmdupd.Parameters.AddWithValue("@viewlab", chkviewlab.Checked)
            cmdupd.Parameters.AddWithValue("@profname", strprofname)
            cmdupd.ExecuteNonQuery()
        End If
        ' The index is read back after the insert or update, because a new profile's profind is
        ' only known once its row exists.
        intprofind = fetch_profindex(strprofname)
        ' A ticked lab keeps its lab_conf row (and so its status); an unticked lab loses it.
        For i As Integer = 0 To chklabs.Items.Count - 1
            If chklabs.GetItemChecked(i) Then
                ' Inserting only when no row exists avoids duplicate rows for the pair.
                If Not check_labenabled(intprofind, labindarr(i)) Then
                    Dim cmdlab As New OleDbCommand("insert into lab_conf(profind,labind) values(?,?)", con)
                    cmdlab.Parameters.AddWithValue("@profind", intprofind)
                    cmdlab.Parameters.AddWithValue("@labind", labindarr(i))
                    cmdlab.ExecuteNonQuery()
                End If
            Else
                ' Runs even when no row exists, in which case it affects no rows.
                Dim cmdlab As New OleDbCommand("delete from lab_conf where profind=? and labind=?", con)
                cmdlab.Parameters.AddWithValue("@profind", intprofind)
                cmdlab.Parameters.AddWithValue("@labind", labindarr(i))
                cmdlab.ExecuteNonQuery()
            End If
        Next
        MsgBox("Lab profile " & strprofname & " has been saved")
        If strmode = "a" Then
            ' Only the name is cleared in add mode, so the next save needs a new name while the
            ' flags and ticks stay as they were.
            txtprofile.Text = ""
        End If
    End Sub

    Private Sub butdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butdelete.Click
        If cboprofile.Text = "" Then
            MsgBox("Please select a profile")
            Exit Sub
        End If
        If MsgBox("Do you want to delete the profile " & cboprofile.Text & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim intprofind As Integer = fetch_profindex(cboprofile.Text)
        ' The profile's lab_conf rows are removed before its lab_profconfig row; both deletes are
        ' keyed by the same profind.
        Dim cmd As New OleDbCommand("delete from lab_conf where profind=?", con)
        cmd.Parameters.AddWithValue("@profind", intprofind)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("delete from lab_profconfig where profind=?", con)
        cmd.Parameters.AddWithValue("@profind", intprofind)
        cmd.ExecuteNonQuery()
        ' Refilling reselects the first remaining profile; if none remain, the list is empty and
        ' the checkboxes keep their previous state.
        proctofill_profiles()
    End Sub
End Class
