' The console's command checks and the workstation commands (ipconfig, arp, netstat, ping), and
' the interface lists the simulator rebuilds after a lab or configuration is loaded.
Partial Public Module modroutsim

    ''' <summary>
    ''' True when typed is a legal value for a &lt;placeholder&gt; row of the command tree:
    ''' &lt;WORD&gt; any word, &lt;A.B.C.D&gt; a dotted address, &lt;slot/port&gt; "0" or "0/0",
    ''' &lt;n-m&gt; a number in that range.
    ''' </summary>
    Public Function syntaxtblecheck(ByVal placeholder As String, ByVal typed As String) As Boolean
        Dim strrange() As String
        Select Case UCase(placeholder)
            Case "<WORD>"
                Return typed <> ""
            Case "<A.B.C.D>"
                Return System.Text.RegularExpressions.Regex.IsMatch(typed, "^((25[0-5]|2[0-4]\d|1?\d?\d)\.){3}(25[0-5]|2[0-4]\d|1?\d?\d)$")
            Case "<SLOT/PORT>"
                Return System.Text.RegularExpressions.Regex.IsMatch(typed, "^\d+(/\d+)?$")
        End Select
        strrange = Split(Mid(placeholder, 2, Len(placeholder) - 2), "-")
        If UBound(strrange) = 1 AndAlso IsNumeric(strrange(0)) AndAlso IsNumeric(strrange(1)) AndAlso System.Text.RegularExpressions.Regex.IsMatch(typed, "^\d+$") Then
            Return Val(typed) >= Val(strrange(0)) And Val(typed) <= Val(strrange(1))
        End If
        Return False
    End Function

    ' The network number of an address under a mask, e.g. 10.0.0.1 255.0.0.0 gives 10.0.0.0.
    Public Function functoget_nwnum(ByVal strip As String, ByVal strmask As String) As String
        Dim ipparts() As String = Split(strip, ".")
        Dim maskparts() As String = Split(strmask, ".")
        Dim i As Integer
        If UBound(ipparts) <> 3 Or UBound(maskparts) <> 3 Then Return "UA"
        For i = 0 To 3
            ipparts(i) = CStr(CInt(Val(ipparts(i))) And CInt(Val(maskparts(i))))
        Next
        Return Join(ipparts, ".")
    End Function

    ' The addresses of one device (or of all when strdev is ""): dev_name, ip, mask, up. A
    ' workstation's come from its IPv4 properties (pcipv4prop) once they are set, the others'
    ' from the route table.
    Private Function functofetch_devaddresses(ByVal strdev As String) As DataTable
        Dim dt As New DataTable
        Dim dtpc As New DataTable
        Dim cmd As New OleDbCommand("SELECT [" & rdevtble & "].[dev_name], [" & riptbl & "].[ip], [" & riptbl & "].[mask], [" & riptbl & "].[int_status] FROM " & rdevtble & " INNER JOIN " & riptbl & " ON [" & rdevtble & "].[dev_no] = [" & riptbl & "].[ref] " &
            "where (? = '' or [" & rdevtble & "].[dev_name] = ?) and [" & rdevtble & "].[dev_name] not in (select hostname from pcipv4prop)", con)
        cmd.Parameters.AddWithValue("?", strdev)
        cmd.Parameters.AddWithValue("?", strdev)
        Dim da As New OleDbDataAdapter(cmd)
        da.Fill(dt)
        cmd = New OleDbCommand("select hostname, ipadd, subnetmask from pcipv4prop where (? = '' or hostname = ?)", con)
        cmd.Parameters.AddWithValue("?", strdev)
        cmd.Parameters.AddWithValue("?", strdev)
        da = New OleDbDataAdapter(cmd)
        da.Fill(dtpc)
        For Each dr As DataRow In dtpc.Rows
            dt.Rows.Add(dr(0), dr(1), dr(2), dr(1) <> "UA")
        Next
        Return dt
    End Function

    ''' <summary>
    ''' ping from the console's device: it succeeds when the address belongs to an interface that is
    ''' up, in the network of an interface of this device that is up. Sets ping_success and returns
    ''' the text to print, in the router's or the workstation's form.
    ''' </summary>
    Public Function functoping(ByVal strdestip As String) As String
        Dim strresult As String
        ping_success = False
        For Each drdst As DataRow In functofetch_devaddresses("").Rows
            If drdst(1) = strdestip And CBool(drdst(3)) Then
                For Each drsrc As DataRow In functofetch_devaddresses(deviceused).Rows
                    If drsrc(1) <> "UA" And CBool(drsrc(3)) AndAlso functoget_nwnum(drsrc(1), drsrc(2)) = functoget_nwnum(strdestip, drsrc(2)) And functoget_nwnum(drdst(1), drdst(2)) = functoget_nwnum(drsrc(1), drdst(2)) Then
                        ping_success = True
                    End If
                Next
            End If
        Next
        If dev_used_ind = 3 Then
            strresult = "Pinging " & strdestip & " with 32 bytes of data:" & vbCrLf & vbCrLf
            If ping_success Then
                For i As Integer = 1 To 4
                    strresult = strresult & "Reply from " & strdestip & ": bytes=32 time<1ms TTL=255" & vbCrLf
                Next
                strresult = strresult & vbCrLf & "Ping statistics for " & strdestip & ":" & vbCrLf & "    Packets: Sent = 4, Received = 4, Lost = 0 (0% loss)"
            Else
                strresult = strresult & "Destination is unknown or destination unreachable"
            End If
        Else
            strresult = "Type escape sequence to abort." & vbCrLf & "Sending 5, 100-byte ICMP Echos to " & strdestip & ", timeout is 2 seconds:" & vbCrLf
            If ping_success Then
                strresult = strresult & "!!!!!" & vbCrLf & "Success rate is 100 percent (5/5), round-trip min/avg/max = 1/2/4 ms"
            Else
                strresult = strresult & "Destination is unknown or destination unreachable"
            End If
        End If
        Return strresult
    End Function

    ' The IPv4 properties row of the console's workstation. A workstation never set gets the row
    ' its properties window opens with: addresses obtained automatically, none yet.
    Private Function functofetch_pcipv4prop() As DataRow
        Dim dt As New DataTable
        Dim cmd As New OleDbCommand("select * from pcipv4prop where hostname = ?", con)
        cmd.Parameters.AddWithValue("?", deviceused)
        Dim da As New OleDbDataAdapter(cmd)
        da.Fill(dt)
        If dt.Rows.Count = 0 Then
            cmd = New OleDbCommand("insert into pcipv4prop(hostname,ipadd,macaddr,ipautomatic,subnetmask,def_gateway,dnsautomatic,dns1,dns2) values (?,?,?,?,?,?,?,?,?)", con)
            For Each value As Object In New Object() {deviceused, "UA", "UA", True, "UA", "UA", True, "UA", "UA"}
                cmd.Parameters.AddWithValue("?", value)
            Next
            cmd.ExecuteNonQuery()
            Return functofetch_pcipv4prop()
        End If
        Return dt.Rows(0)
    End Function

    ' An address value as ipconfig shows it: unassigned ("UA") shows as 0.0.0.0.
    Private Function functoshow_add(ByVal value As Object) As String
        If IsDBNull(value) OrElse value = "UA" OrElse value = "" Then Return "0.0.0.0"
        Return value
    End Function

    ' ipconfig, and with blnall ipconfig /all, from the workstation's IPv4 properties.
    Public Function functodisp_ipconfig(ByVal blnall As Boolean) As String
        Dim dr As DataRow = functofetch_pcipv4prop()
        Dim strresult As String = "Windows IP Configuration" & vbCrLf & vbCrLf
        Dim strmac As String = ""
        If blnall Then
            strresult = strresult & "        Host Name . . . . . . . . . . . . : " & device & vbCrLf & vbCrLf
        End If
        strresult = strresult & "Ethernet adapter Local Area Connection:" & vbCrLf & vbCrLf
        If blnall Then
            Dim cmd As New OleDbCommand("select mac_addr from switch_macaddr where dev_name = ?", con)
            cmd.Parameters.AddWithValue("?", deviceused)
            Dim rdr As OleDbDataReader = cmd.ExecuteReader
            If rdr.Read Then strmac = rdr(0)
            rdr.Close()
            If Not IsDBNull(dr("macaddr")) AndAlso dr("macaddr") <> "UA" AndAlso dr("macaddr") <> "" Then strmac = dr("macaddr")
            strresult = strresult & "        Physical Address. . . . . . . . . : " & strmac & vbCrLf &
                "        DHCP Enabled. . . . . . . . . . . : " & If(CBool(dr("ipautomatic")), "Yes", "No") & vbCrLf
        End If
        strresult = strresult & "        IP Address. . . . . . . . . . . . : " & functoshow_add(dr("ipadd")) & vbCrLf &
            "        Subnet Mask . . . . . . . . . . . : " & functoshow_add(dr("subnetmask")) & vbCrLf &
            "        Default Gateway . . . . . . . . . : " & If(dr("def_gateway") = "UA", "", dr("def_gateway"))
        If blnall Then
            strresult = strresult & vbCrLf & "        DNS Servers . . . . . . . . . . . : " & If(dr("dns1") = "UA", "", dr("dns1"))
            If dr("dns2") <> "UA" Then strresult = strresult & vbCrLf & "                                            " & dr("dns2")
        End If
        Return strresult
    End Function

    Public Function proctodisp_ipconfigall() As String
        Return functodisp_ipconfig(True)
    End Function

    ''' <summary>
    ''' ipconfig /release: a workstation that takes its address automatically gives it back (its
    ''' address, mask and gateway become unassigned); one with a static address cannot.
    ''' </summary>
    Public Function proctodisp_ipconfigrelease() As String
        Dim dr As DataRow = functofetch_pcipv4prop()
        If Not CBool(dr("ipautomatic")) Then
            Return "The operation failed as no adapter is in the state permissible for this operation."
        End If
        Call proctoset_pcaddress("UA", "UA", "UA")
        Return functodisp_ipconfig(False)
    End Function

    ' Sets the workstation's address, mask and gateway in its IPv4 properties, and its address and
    ' mask in the route table, as its properties window does on OK.
    Private Sub proctoset_pcaddress(ByVal ipadd As Object, ByVal maskadd As Object, ByVal defgateway As Object)
        Dim cmd As New OleDbCommand("update pcipv4prop set ipadd = ?, subnetmask = ?, def_gateway = ? where hostname = ?", con)
        cmd.Parameters.AddWithValue("?", ipadd)
        cmd.Parameters.AddWithValue("?", maskadd)
        cmd.Parameters.AddWithValue("?", defgateway)
        cmd.Parameters.AddWithValue("?", deviceused)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("update " & riptbl & " set ip = ?, mask = ? where ref in (select dev_no from " & rdevtble & " where dev_name = ?)", con)
        cmd.Parameters.AddWithValue("?", ipadd)
        cmd.Parameters.AddWithValue("?", maskadd)
        cmd.Parameters.AddWithValue("?", deviceused)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' ipconfig /renew: a workstation that takes its address automatically gets the first address
    ''' of the DHCP server's range that no other device uses, with the server's mask, gateway and
    ''' (when its DNS is automatic too) DNS servers.
    ''' </summary>
    Public Function proctodisp_ipconfigrenew() As String
        Dim dr As DataRow = functofetch_pcipv4prop()
        Dim dtserv As New DataTable
        Dim dtused As DataTable
        Dim ipparts() As String
        Dim strip As String = ""
        Dim lngip, lngend As Long
        If Not CBool(dr("ipautomatic")) Then
            Return "The operation failed as no adapter is in the state permissible for this operation."
        End If
        Dim da As New OleDbDataAdapter("select * from dhcpserver_tbl where start_ipadd <> 'UA' and end_ipadd <> 'UA'", con)
        da.Fill(dtserv)
        If dtserv.Rows.Count > 0 Then
            dtused = functofetch_devaddresses("")
            ipparts = Split(dtserv.Rows(0)("start_ipadd"), ".")
            lngip = ((CLng(ipparts(0)) * 256 + ipparts(1)) * 256 + ipparts(2)) * 256 + ipparts(3)
            ipparts = Split(dtserv.Rows(0)("end_ipadd"), ".")
            lngend = ((CLng(ipparts(0)) * 256 + ipparts(1)) * 256 + ipparts(2)) * 256 + ipparts(3)
            Do While lngip <= lngend
                strip = (lngip \ 16777216) & "." & ((lngip \ 65536) Mod 256) & "." & ((lngip \ 256) Mod 256) & "." & (lngip Mod 256)
                For Each drused As DataRow In dtused.Rows
                    If StrComp(drused(0), deviceused, CompareMethod.Text) <> 0 And drused(1) = strip Then strip = ""
                Next
                If strip <> "" Then Exit Do
                lngip = lngip + 1
            Loop
        End If
        If strip = "" Then
            Return "An error occurred while renewing interface Local Area Connection : unable to contact your DHCP server. Request has timed out."
        End If
        Call proctoset_pcaddress(strip, dtserv.Rows(0)("subnetmask"), dtserv.Rows(0)("def_gateway"))
        If CBool(dr("dnsautomatic")) Then
            Dim cmd As New OleDbCommand("update pcipv4prop set dns1 = ?, dns2 = ? where hostname = ?", con)
            cmd.Parameters.AddWithValue("?", dtserv.Rows(0)("dns1"))
            cmd.Parameters.AddWithValue("?", dtserv.Rows(0)("dns2"))
            cmd.Parameters.AddWithValue("?", deviceused)
            cmd.ExecuteNonQuery()
        End If
        Return functodisp_ipconfig(False)
    End Function

    ''' <summary>
    ''' arp -a: the address table (ARP) entries in the networks of the workstation's address.
    ''' </summary>
    Public Function proctodisp_pcarpdet() As String
        Dim strresult As String = ""
        Dim dtarp As New DataTable
        Dim da As New OleDbDataAdapter("select ip, mac_addr from ARP order by ip", con)
        da.Fill(dtarp)
        For Each drsrc As DataRow In functofetch_devaddresses(deviceused).Rows
            If drsrc(1) <> "UA" Then
                strresult = strresult & "Interface: " & drsrc(1) & " --- 0x2" & vbCrLf & "  Internet Address      Physical Address      Type"
                For Each drarp As DataRow In dtarp.Rows
                    If drarp(0) <> drsrc(1) And functoget_nwnum(drarp(0), drsrc(2)) = functoget_nwnum(drsrc(1), drsrc(2)) Then
                        strresult = strresult & vbCrLf & "  " & drarp(0) & Space(Math.Max(22 - Len(drarp(0)), 1)) & drarp(1) & Space(Math.Max(22 - Len(drarp(1)), 1)) & "dynamic"
                    End If
                Next
            End If
        Next
        If strresult = "" Then strresult = "No ARP Entries Found"
        Return strresult
    End Function

    Public Function proctodisp_netstatdet() As String
        Return "Active Connections" & vbCrLf & vbCrLf & "  Proto  Local Address          Foreign Address        State"
    End Function

    ''' <summary>
    ''' Fills the address table (ARP) with the address and MAC of every interface that has both:
    ''' the route table's interfaces and the workstations' IPv4 properties (their MAC from the
    ''' switch's table when the properties give none).
    ''' </summary>
    Public Sub populate_arptable()
        Dim dt As New DataTable
        Dim cmd As New OleDbCommand("delete * from ARP", con)
        cmd.ExecuteNonQuery()
        Dim da As New OleDbDataAdapter("SELECT [" & rdevtble & "].[dev_name], [" & riptbl & "].[ip], [" & riptbl & "].[mac_addr], [" & riptbl & "].[int_name] FROM " & rdevtble & " INNER JOIN " & riptbl & " ON [" & rdevtble & "].[dev_no] = [" & riptbl & "].[ref] where [" & riptbl & "].[ip] <> 'UA' and [" & riptbl & "].[mac_addr] <> 'UA' " &
            "union all select p.hostname, p.ipadd, coalesce(nullif(nullif(p.macaddr, 'UA'), ''), s.mac_addr), 'ethernet0' from pcipv4prop p left join switch_macaddr s on s.dev_name = p.hostname where p.ipadd <> 'UA'", con)
        da.Fill(dt)
        For Each dr As DataRow In dt.Rows
            If Not IsDBNull(dr(2)) Then
                cmd = New OleDbCommand("insert into ARP (dev_name, ip, mac_addr, int_name) values (?, ?, ?, ?)", con)
                For i As Integer = 0 To 3
                    cmd.Parameters.AddWithValue("?", dr(i))
                Next
                cmd.ExecuteNonQuery()
            End If
        Next
    End Sub

    ' Records the address of a router's Ethernet interface in the Ethernet address list.
    Public Sub ip_router_populate_new(ByVal ipadd As String, ByVal maskadd As String)
        Dim cmd As New OleDbCommand("insert into eth_iplist (ip_add, mask_add) values (?, ?)", con)
        cmd.Parameters.AddWithValue("?", ipadd)
        cmd.Parameters.AddWithValue("?", maskadd)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' After a lab or configuration load (one column per device in routervariables): puts the
    ''' console on the first device, as procto_setthestartingprompt does at the start.
    ''' </summary>
    Public Sub fetchthedevusedandind()
        Dim cmd As New OleDbCommand("select * from " & rvblestble & " where Config_Variable = 'HostName'", con)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader
        ' A loaded network without devices has no device column.
        If rdr.Read AndAlso rdr.FieldCount > 1 Then
            device = rdr(1)
            deviceused = rdr.GetName(1)
            prevdev = device : prevdevused = deviceused
        End If
        rdr.Close()
        cmd = New OleDbCommand("select * from device where Device_Name = ?", con)
        cmd.Parameters.AddWithValue("?", If(deviceused, ""))
        rdr = cmd.ExecuteReader
        If rdr.Read Then
            dev_used_ind = rdr(0)
            device_cat = rdr(1)
        End If
        rdr.Close()
        prompt = If(dev_used_ind = 3, ":", ">")
        prompt1 = device & prompt
    End Sub

    ' The workstations' interfaces are always up (a workstation has no shutdown).
    Public Sub updateintstatefor_pc()
        Dim cmd As New OleDbCommand("update " & riptbl & " set int_status = true where ref in (select dev_no from " & rdevtble & " where dev_name in (select Device_Name from device where Dev_cat in ('PC', 'Work Station', 'Wireless PC')))", con)
        cmd.ExecuteNonQuery()
    End Sub

    ' The interface tables (int_device, int_det) describe router interfaces: a load's workstation
    ' and switch entries are taken out.
    Public Sub rempcswitchfrom_inttbl()
        Dim strdevs As String = "(select Device_Name from device where Dev_cat in ('PC', 'Work Station', 'Wireless PC', 'Switch'))"
        Dim cmd As New OleDbCommand("delete * from int_det where ref in (select int_index from int_device where dev_name in " & strdevs & ")", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("delete * from int_device where dev_name in " & strdevs, con)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Leaving an ISDN BRI interface: its layer 2 is up (l2_isdn) when the interface is up with an
    ''' address.
    ''' </summary>
    Public Sub L2isdn_check()
        Call proctoset_l2state("l2_isdn", "int_status = true and ip <> 'UA'")
    End Sub

    ''' <summary>
    ''' Leaving a serial interface or subinterface: its frame relay layer 2 is up (l2_frame) when the
    ''' interface is up with an address and the frame relay map table has a map for it.
    ''' </summary>
    Public Sub L2frame_check()
        Call proctoset_l2state("l2_frame", "int_status = true and ip <> 'UA' and exists (select * from " & frmaptble & " where dev_name = ? and int_name = ?)")
    End Sub

    ' Sets a layer-2 flag of the interface being configured in the route tables that keep one.
    Private Sub proctoset_l2state(ByVal strcolumn As String, ByVal strcondition As String)
        For Each strtbl As String() In {New String() {riptbl, rdevtble}, New String() {osiptbl, osdevtble}}
            Dim cmd As New OleDbCommand("update " & strtbl(0) & " set " & strcolumn & " = (" & strcondition & ") where int_name = ? and ref in (select dev_no from " & strtbl(1) & " where dev_name = ?)", con)
            If InStr(strcondition, "?") > 0 Then
                cmd.Parameters.AddWithValue("?", deviceused)
                cmd.Parameters.AddWithValue("?", interface_type)
            End If
            cmd.Parameters.AddWithValue("?", interface_type)
            cmd.Parameters.AddWithValue("?", deviceused)
            cmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' After a configuration file is loaded by a copy: the interface details (int_det) take the
    ''' addresses the loaded route table gives the routers' interfaces.
    ''' </summary>
    Public Sub fetch_runningconfigdetails()
        Dim strrow As String = "from " & riptbl & " r inner join " & rdevtble & " d on d.dev_no = r.ref inner join int_device i on i.dev_name = d.dev_name where i.int_index = int_det.ref and r.int_name = int_det.int_name"
        Dim cmd As New OleDbCommand("update int_det set ip_add = (select r.ip " & strrow & "), mask_add = (select r.mask " & strrow & ") where exists (select * " & strrow & ")", con)
        cmd.ExecuteNonQuery()
    End Sub
End Module
