' Edits the settings of one simulated DHCP server host, named by the shared deviceused value, and
' keeps them in two database tables over the shared connection con. On load, the nine four-box
' address groups are gathered into txtipgroup and filled from the host's dhcpserver_tbl row
' through disp_ipaddinboxes. The login fields are filled from dhcp_userlogin. OK reads each group
' back through fetch_ipaddfromboxes, replaces the host's row, and then updates or inserts the
' login by user name. However the window closes, blnisfrunning is cleared and
' proctoenable_simconsole is called.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmdhcpserver
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpservdefgateway As System.Windows.Forms.GroupBox
    Friend WithEvents txtserdefgate4 As System.Windows.Forms.TextBox
    Friend WithEvents txtserdefgate1 As System.Windows.Forms.TextBox
    Friend WithEvents lblserdefgate3 As System.Windows.Forms.Label
    Friend WithEvents lblserdefgate1 As System.Windows.Forms.Label
    Friend WithEvents txtserdefgate3 As System.Windows.Forms.TextBox
    Friend WithEvents txtserdefgate2 As System.Windows.Forms.TextBox
    Friend WithEvents lblserdefgate2 As System.Windows.Forms.Label
    Friend WithEvents grpservsubnetmask As System.Windows.Forms.GroupBox
    Friend WithEvents txtservsubmask4 As System.Windows.Forms.TextBox
    Friend WithEvents txtservsubmask1 As System.Windows.Forms.TextBox
    Friend WithEvents lblservsubmask3 As System.Windows.Forms.Label
    Friend WithEvents lblservsubmask1 As System.Windows.Forms.Label
    Friend WithEvents txtservsubmask3 As System.Windows.Forms.TextBox
    Friend WithEvents txtservsubmask2 As System.Windows.Forms.TextBox
    Friend WithEvents lblservsubmask2 As System.Windows.Forms.Label
    Friend WithEvents grpservipadd As System.Windows.Forms.GroupBox
    Friend WithEvents txtservipadd4 As System.Windows.Forms.TextBox
    Friend WithEvents txtservipadd1 As System.Windows.Forms.TextBox
    Friend WithEvents lblservipadd3 As System.Windows.Forms.Label
    Friend WithEvents lblservipadd1 As System.Windows.Forms.Label
    Friend WithEvents txtservipadd3 As System.Windows.Forms.TextBox
    Friend WithEvents txtservipadd2 As System.Windows.Forms.TextBox
    Friend WithEvents lblservipadd2 As System.Windows.Forms.Label
    Friend WithEvents lbldefgateway As System.Windows.Forms.Label
    Friend WithEvents lblsubnetmask As System.Windows.Forms.Label
    Friend WithEvents lblserveripadd As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents grpdns2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtdns2add4 As System.Windows.Forms.TextBox
    Friend WithEvents txtdns2add1 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns2add3 As System.Windows.Forms.Label
    Friend WithEvents lbldns2add1 As System.Windows.Forms.Label
    Friend WithEvents txtdns2add3 As System.Windows.Forms.TextBox
    Friend WithEvents txtdns2add2 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns2add2 As System.Windows.Forms.Label
    Friend WithEvents grpdns1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtdns1add4 As System.Windows.Forms.TextBox
    Friend WithEvents txtdns1add1 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns1add3 As System.Windows.Forms.Label
    Friend WithEvents lbldns1add1 As System.Windows.Forms.Label
    Friend WithEvents txtdns1add3 As System.Windows.Forms.TextBox
    Friend WithEvents txtdns1add2 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns1add2 As System.Windows.Forms.Label
    Friend WithEvents grpdefgateway As System.Windows.Forms.GroupBox
    Friend WithEvents txtdefgate4 As System.Windows.Forms.TextBox
    Friend WithEvents txtdefgate1 As System.Windows.Forms.TextBox
    Friend WithEvents lbldefgate3 As System.Windows.Forms.Label
    Friend WithEvents lbldefgate1 As System.Windows.Forms.Label
    Friend WithEvents txtdefgate3 As System.Windows.Forms.TextBox
    Friend WithEvents txtdefgate2 As System.Windows.Forms.TextBox
    Friend WithEvents lbldefgate2 As System.Windows.Forms.Label
    Friend WithEvents grpsubnetmask As System.Windows.Forms.GroupBox
    Friend WithEvents txtsubmask4 As System.Windows.Forms.TextBox
    Friend WithEvents txtsubmask1 As System.Windows.Forms.TextBox
    Friend WithEvents lblsubmask3 As System.Windows.Forms.Label
    Friend WithEvents lblsubmask1 As System.Windows.Forms.Label
    Friend WithEvents txtsubmask3 As System.Windows.Forms.TextBox
    Friend WithEvents txtsubmask2 As System.Windows.Forms.TextBox
    Friend WithEvents lblsubmask2 As System.Windows.Forms.Label
    Friend WithEvents grpendipadd As System.Windows.Forms.GroupBox
    Friend WithEvents txtendipadd4 As System.Windows.Forms.TextBox
    Friend WithEvents txtendipadd1 As System.Windows.Forms.TextBox
    Friend WithEvents lblendipadd3 As System.Windows.Forms.Label
    Friend WithEvents lblendipadd1 As System.Windows.Forms.Label
    Friend WithEvents txtendipadd3 As System.Windows.Forms.TextBox
    Friend WithEvents txtendipadd2 As System.Windows.Forms.TextBox
    Friend WithEvents lblendipadd2 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpstartipadd As System.Windows.Forms.GroupBox
    Friend WithEvents txtstartipadd4 As System.Windows.Forms.TextBox
    Friend WithEvents txtstartipadd1 As System.Windows.Forms.TextBox
    Friend WithEvents lblstartadd3 As System.Windows.Forms.Label
    Friend WithEvents lblstartadd1 As System.Windows.Forms.Label
    Friend WithEvents txtstartipadd3 As System.Windows.Forms.TextBox
    Friend WithEvents txtstartipadd2 As System.Windows.Forms.TextBox
    Friend WithEvents lblstartadd2 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtusername As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblusername As System.Windows.Forms.Label
    Friend WithEvents butok As System.Windows.Forms.Button
    Friend WithEvents butcancel As System.Windows.Forms.Button
    Friend WithEvents txtpassword As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Set only in butok_Click from whether any dhcp_userlogin row already holds the typed user
    ''' name; it chooses between the update and the insert of the login.
    ''' </summary>
    Private blnexist As Boolean ' True if current username exist

    Private blnadduser As Boolean ' true if the user add

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form dispose itself even if disposing the component container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' The nine addresses of the window, four octet boxes each, in the column order of dhcpserver_tbl.
    Private txtipgroup()() As TextBox

    ''' <summary>
    ''' Opens with this server's saved addresses and its user login.
    ''' </summary>
    Private Sub frmdhcpserver_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dr As OleDb.OleDbDataReader
        Dim i As Integer
        ' The order of this array is a contract with both database statements: group i is read
        ' from column i + 1 of the select and bound as the (i + 1)th address parameter of the
        ' insert, so reordering it would swap addresses between columns on both load and save.
        txtipgroup = New TextBox()() {New TextBox() {txtservipadd1, txtservipadd2, txtservipadd3, txtservipadd4},
            New TextBox() {txtservsubmask1, txtservsubmask2, txtservsubmask3, txtservsubmask4},
            New TextBox() {txtserdefgate1, txtserdefgate2, txtserdefgate3, txtserdefgate4},
            New TextBox() {txtstartipadd1, txtstartipadd2, txtstartipadd3, txtstartipadd4},
            New TextBox() {txtendipadd1, txtendipadd2, txtendipadd3, txtendipadd4},
            New TextBox() {txtsubmask1, txtsubmask2, txtsubmask3, txtsubmask4},
            New TextBox() {txtdefgate1, txtdefgate2, txtdefgate3, txtdefgate4},
            New TextBox() {txtdns1add1, txtdns1add2, txtdns1add3, txtdns1add4},
            New TextBox() {txtdns2add1, txtdns2add2, txtdns2add3, txtdns2add4}}

        Dim cmd As New OleDb.OleDbCommand("select * from dhcpserver_tbl where hostname=?", con)
        ' Concatenating with an empty string turns a Nothing deviceused into a string, so the
        ' parameter always gets a string value.
        cmd.Parameters.AddWithValue("@hostname", deviceused & "")
        dr = cmd.ExecuteReader
        ' With no saved row for this host, the boxes keep whatever the designer put in them.
        If dr.Read() Then
            ' Column 0 is the host name; the addresses follow, "UA" for one never set.
            For i = 0 To 8
                ' The raw column value is handed over as read; for example, i = 3 reads column 4,
                ' start_ipadd, into the start address boxes, and i = 8 reads column 9, dns2.
                Call disp_ipaddinboxes(dr(i + 1), txtipgroup(i))
            Next
        End If
        dr.Close()
        ' The login is found by host name, and only the first matching row is shown if several
        ' exist.
        cmd = New OleDb.OleDbCommand("select username,passwd from dhcp_userlogin where hostname=?", con)
        cmd.Parameters.AddWithValue("@hostname", deviceused & "")
        dr = cmd.ExecuteReader
        If dr.Read() Then
            txtusername.Text = dr(0)
            txtpassword.Text = dr(1)
        End If
        dr.Close()
        ' The window always opens on the first tab, whichever tab was last selected.
        TabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Saves the addresses and the user login, then closes. An invalid octet keeps the window
    ''' open and saves nothing.
    ''' </summary>
    Private Sub butok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butok.Click
        Dim stripadd(8) As String
        Dim i As Integer
        Dim cmd As OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader

        ' Every group is checked before anything is written, so one group that yields an empty
        ' string returns here with the window still open. The delete below has not yet run, and
        ' the old row stays intact.
        For i = 0 To 8
            stripadd(i) = fetch_ipaddfromboxes(txtipgroup(i))
            If stripadd(i) = "" Then Exit Sub
        Next
        ' Deleting and then inserting works whether or not the host already has a row, and leaves
        ' the host with the single row written here.
        cmd = New OleDb.OleDbCommand("delete from dhcpserver_tbl where hostname=?", con)
        cmd.Parameters.AddWithValue("@hostname", deviceused & "")
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("insert into dhcpserver_tbl(hostname,serv_ipadd,serv_subnetmask,serv_defgateway,start_ipadd,end_ipadd,subnetmask,def_gateway,dns1,dns2) values (?,?,?,?,?,?,?,?,?,?)", con)
        cmd.Parameters.AddWithValue("@hostname", deviceused & "")
        ' OleDb binds parameters by position, not by name, so these nine values follow the host
        ' name in the order of the insert's column list: serv_ipadd first and dns2 last.
        For i = 0 To 8
            cmd.Parameters.AddWithValue("?", stripadd(i))
        Next
        cmd.ExecuteNonQuery()

        ' A blank user name skips the login step entirely, so any login row already stored for
        ' this host is left unchanged.
        If txtusername.Text <> "" Then
            ' Existence is checked by user name across all hosts, not by host name. A user name
            ' already stored for another host is therefore updated below and moved to this host.
            cmd = New OleDb.OleDbCommand("select username from dhcp_userlogin where username=?", con)
            cmd.Parameters.AddWithValue("@username", txtusername.Text)
            dr = cmd.ExecuteReader
            blnexist = dr.HasRows
            dr.Close()
            If blnexist = True Then
                ' Positional binding again: the password, host name and user name parameters must
                ' be added in the order of the three placeholders.
                cmd = New OleDb.OleDbCommand("update dhcp_userlogin set passwd=?,hostname=? where username=?", con)
                cmd.Parameters.AddWithValue("@passwd", txtpassword.Text)
                cmd.Parameters.AddWithValue("@hostname", deviceused & "")
                cmd.Parameters.AddWithValue("@username", txtusername.Text)
            Else
                cmd = New OleDb.OleDbCommand("insert into dhcp_userlogin(username,passwd,hostname) values (?,?,?)", con)
                cmd.Parameters.AddWithValue("@username", txtusername.Text)
                cmd.Parameters.AddWithValue("@passwd", txtpassword.Text)
                cmd.Parameters.AddWithValue("@hostname", deviceused & "")
            End If
            cmd.ExecuteNonQuery()
        End If
        ' Closing raises FormClosing, which does the simulator hand-back for this path as well.
        Me.Close()
    End Sub

    Private Sub butcancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butcancel.Click
        ' Nothing is written on this path, so all edits made in the window are discarded.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the simulator open device windows again.
    ''' </summary>
    Private Sub frmdhcpserver_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' FormClosing runs for OK, for Cancel and for the window's own close box, so this flag is
        ' cleared on every way out of the dialog.
        blnisfrunning = False
        Call proctoenable_simconsole()
    End Sub
End Class
