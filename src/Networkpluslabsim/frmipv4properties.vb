Public Class frmipv4properties
    ' The five addresses of the window, four octet boxes each: IP address, subnet mask, default
    ' gateway, preferred and alternate DNS server.
    Private txtipgroup()() As TextBox
    ' What pcipv4prop held at Load, in the same order; an address obtained automatically keeps it.
    Private strprevadd(4) As String
    Private blnwasipauto, blnwasdnsauto As Boolean

    ''' <summary>
    ''' Opens with the workstation's settings from pcipv4prop; a workstation never set obtains
    ''' its address automatically.
    ''' </summary>
    Private Sub frmipv4properties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dr As OleDbDataReader
        Dim i, j As Integer

        txtipgroup = New TextBox()() {New TextBox() {txtipadd1, txtipadd2, txtipadd3, txtipadd4},
            New TextBox() {txtsubmask1, txtsubmask2, txtsubmask3, txtsubmask4},
            New TextBox() {txtdefgate1, txtdefgate2, txtdefgate3, txtdefgate4},
            New TextBox() {txtdns1add1, txtdns1add2, txtdns1add3, txtdns1add4},
            New TextBox() {txtdns2add1, txtdns2add2, txtdns2add3, txtdns2add4}}
        For i = 0 To 4
            For j = 0 To 3
                AddHandler txtipgroup(i)(j).KeyPress, AddressOf txtoctet_KeyPress
                AddHandler txtipgroup(i)(j).TextChanged, AddressOf txtoctet_TextChanged
            Next
        Next

        Dim cmd As New OleDbCommand("select * from pcipv4prop where hostname=?", con)
        cmd.Parameters.AddWithValue("@hostname", deviceused & "")
        dr = cmd.ExecuteReader
        If dr.Read() Then
            blnwasipauto = dr("ipautomatic")
            blnwasdnsauto = dr("dnsautomatic")
            strprevadd = New String() {dr("ipadd"), dr("subnetmask"), dr("def_gateway"), dr("dns1"), dr("dns2")}
        Else
            blnwasipauto = True
            blnwasdnsauto = True
            strprevadd = New String() {"UA", "UA", "UA", "UA", "UA"}
        End If
        dr.Close()
        ' Only addresses typed in (not obtained) are shown in the boxes.
        For i = 0 To 4
            If Not IIf(i < 3, blnwasipauto, blnwasdnsauto) Then Call disp_ipaddinboxes(strprevadd(i), txtipgroup(i))
        Next
        rdoipautomatic.Checked = blnwasipauto
        rdoipstatic.Checked = Not blnwasipauto
        rdodnsautomatic.Checked = blnwasdnsauto
        rdodnsstatic.Checked = Not blnwasdnsauto
        Call proctoenable_ipboxes()
    End Sub

    Private Sub rdoipstatic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoipstatic.CheckedChanged
        Call proctoenable_ipboxes()
    End Sub

    Private Sub rdodnsstatic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdodnsstatic.CheckedChanged
        Call proctoenable_ipboxes()
    End Sub

    ''' <summary>
    ''' The boxes take input only for what is set by hand; a static address needs static DNS
    ''' servers too.
    ''' </summary>
    Private Sub proctoenable_ipboxes()
        Dim i, j As Integer
        If txtipgroup Is Nothing Then Exit Sub
        If rdoipstatic.Checked = True Then rdodnsstatic.Checked = True
        rdodnsautomatic.Enabled = Not rdoipstatic.Checked
        For i = 0 To 4
            For j = 0 To 3
                txtipgroup(i)(j).Enabled = IIf(i < 3, rdoipstatic.Checked, rdodnsstatic.Checked)
            Next
        Next
    End Sub

    Private Sub txtoctet_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The same check as the access point's octet boxes: at three characters the value must be
    ''' 0-255, and focus moves on to the next box.
    ''' </summary>
    Private Sub txtoctet_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txtoct As TextBox = sender
        If Len(txtoct.Text) >= 3 Then
            If Val(txtoct.Text) >= 0 And Val(txtoct.Text) <= 255 Then
                Me.SelectNextControl(txtoct, True, True, True, True)
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtoct.Text = ""
                txtoct.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the settings to pcipv4prop and the address to the workstation's interface in the
    ''' routing table, which ping and the console read; then closes. An address obtained
    ''' automatically stays as it was obtained ("UA" until ipconfig /renew).
    ''' </summary>
    Private Sub butok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butok.Click
        Dim stradd(4) As String
        Dim strmac As String = "UA"
        Dim i As Integer
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader

        For i = 0 To 4
            If txtipgroup(i)(0).Enabled = True Then
                stradd(i) = fetch_ipaddfromboxes(txtipgroup(i))
                If stradd(i) = "" Then Exit Sub
            ElseIf IIf(i < 3, blnwasipauto, blnwasdnsauto) Then
                stradd(i) = strprevadd(i)
            Else
                stradd(i) = "UA"
            End If
        Next
        cmd = New OleDbCommand("select mac_addr from switch_macaddr where dev_name=?", con)
        cmd.Parameters.AddWithValue("@dev_name", deviceused & "")
        dr = cmd.ExecuteReader
        If dr.Read() Then strmac = dr(0)
        dr.Close()

        cmd = New OleDbCommand("delete from pcipv4prop where hostname=?", con)
        cmd.Parameters.AddWithValue("@hostname", deviceused & "")
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("insert into pcipv4prop(hostname,ipadd,macaddr,ipautomatic,subnetmask,def_gateway,dnsautomatic,dns1,dns2) values (?,?,?,?,?,?,?,?,?)", con)
        cmd.Parameters.AddWithValue("@hostname", deviceused & "")
        cmd.Parameters.AddWithValue("@ipadd", stradd(0))
        cmd.Parameters.AddWithValue("@macaddr", strmac)
        cmd.Parameters.AddWithValue("@ipautomatic", rdoipautomatic.Checked)
        cmd.Parameters.AddWithValue("@subnetmask", stradd(1))
        cmd.Parameters.AddWithValue("@def_gateway", stradd(2))
        cmd.Parameters.AddWithValue("@dnsautomatic", rdodnsautomatic.Checked)
        cmd.Parameters.AddWithValue("@dns1", stradd(3))
        cmd.Parameters.AddWithValue("@dns2", stradd(4))
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("update " & riptbl & " set ip=?,mask=? where ref in (select dev_no from " & rdevtble & " where dev_name=?)", con)
        cmd.Parameters.AddWithValue("@ip", stradd(0))
        cmd.Parameters.AddWithValue("@mask", stradd(1))
        cmd.Parameters.AddWithValue("@dev_name", deviceused & "")
        cmd.ExecuteNonQuery()
        Me.Close()
    End Sub

    Private Sub butcancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the simulator open device windows again.
    ''' </summary>
    Private Sub frmipv4properties_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        blnisfrunning = False
        Call proctoenable_simconsole()
    End Sub
End Class
