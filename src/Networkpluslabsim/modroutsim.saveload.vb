' Readers of the configuration files (.con, written by Save Config and by the lab auto-save) and of
' the lab files (.exp): each one reads back the section its writer (in Modsaveconf,
' frmroutsim.saveconf or frmroutsim.savedevicetables) wrote, into the table that writer dumped, in
' the same column order.
' File layout: the device blocks ("<type>", "[device]", "Config_Variable:value" lines), the line
' "netpath:<diagram>", then one section per table. A section starts with its header line; a table
' section holds one value per line in the table's column order and "EOR" after each record; the
' routing sections hold "<dev_no>", "<dev_name>" and the interface row's values per record. A .exp
' file writes the headers in angle brackets ("<pcipv4prop>"), so both spellings are read.
Partial Public Module modroutsim
    ' The headers of the sections, without angle brackets. A section ends at the next of these.
    Private ReadOnly strsectionheaders() As String = {"routing information", "ospf information", "eigrp information", "description", "vlan information", "mac information", "port security", "framemap", "intdevice", "intdet", "virtual link", "nat device", "nat mapping", "Access list", "Extended Access list", "MAC-Address Information", "IPV6-Information", "DHCP-Information", "bgp information", "BGPneg-Information", "route_redist_information", "device_coordinates", "eigrp_asnum", "dev_conntype", "image_coordinates", "nat pool", "pcipv4prop", "pcipv4wirelessprop", "accpointautoconfdhcp", "accpointstaticip", "accpointwireless", "dhcpserverparameters", "dhcpuserlogin", "accpointmacfilter", "labuserans", "switchmacaddress", "img_coordinates"}

    ' The ospf columns in the order saveospfrouting_tblinfo writes them after dev_no and dev_name.
    Private Const strospfipfields As String = "nw_protocol,nwnum,int_name,ip,mask,next_hop_devname,next_hop_intname,next_hopip,next_hopmask,metric,int_status,ref,l2_isdn,l2_frame,osip_index,int_area_num,int_area_type,con_to_backbone,nxt_int_area_num,nxt_int_area_type,nxt_con_to_backbone,nat_outside_int,in_acl_num,out_acl_num,nat_inside_int"

    ''' <summary>
    ''' Drops every device column of rvblestble, leaving Config_Variable and its rows, so that
    ''' openfile can add the columns of the file's devices.
    ''' </summary>
    Public Sub delcolumn()
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim strcolumns As New List(Of String)
        Dim i As Integer

        cmd = New OleDbCommand("select * from " & rvblestble, con)
        dr = cmd.ExecuteReader()
        For i = 0 To dr.FieldCount - 1
            If LCase(dr.GetName(i)) <> "config_variable" Then
                strcolumns.Add(dr.GetName(i))
            End If
        Next
        dr.Close()
        For Each strcolumn As String In strcolumns
            cmd = New OleDbCommand("ALTER TABLE " & rvblestble & " DROP COLUMN [" & strcolumn & "]", con)
            cmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Reads the device blocks into rvblestble (one column per device) and the device table, the
    ''' diagram path from the netpath line, and the RIP, OSPF and EIGRP sections into their device
    ''' and interface tables, which are emptied first.
    ''' </summary>
    Public Sub openfile(ByVal strpath As String)
        Dim strlines() As String
        Dim strline As String
        Dim strdevtype As String = ""
        Dim strdevname As String = ""
        Dim intpos As Integer
        Dim intindex As Integer
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader

        If File.Exists(strpath) Then
            strlines = File.ReadAllLines(strpath)
            For Each strline In strlines
                If Left(strline, 8) = "netpath:" Then
                    ' The path was written on the saving machine; it is kept only if it is here.
                    If File.Exists(Mid(strline, 9)) Then
                        ndgmpath = Mid(strline, 9)
                    End If
                    Exit For
                ElseIf functoret_sectionheader(strline) <> "" Then
                    Exit For
                ElseIf Left(strline, 1) = "<" And Right(strline, 1) = ">" Then
                    strdevtype = Mid(strline, 2, Len(strline) - 2)
                ElseIf Left(strline, 1) = "[" And Right(strline, 1) = "]" Then
                    strdevname = Mid(strline, 2, Len(strline) - 2)
                    cmd = New OleDbCommand("ALTER TABLE " & rvblestble & " ADD COLUMN [" & strdevname & "] TEXT", con)
                    cmd.ExecuteNonQuery()
                    cmd = New OleDbCommand("select * from device where Device_Name = ?", con)
                    cmd.Parameters.AddWithValue("?", strdevname)
                    dr = cmd.ExecuteReader()
                    If dr.HasRows = False Then
                        ' The device's index is the one device_def gives its category.
                        intindex = 0
                        cmd = New OleDbCommand("select dev_index from device_def where Dev_cat = ?", con)
                        cmd.Parameters.AddWithValue("?", strdevtype)
                        Dim drdef As OleDbDataReader = cmd.ExecuteReader()
                        If drdef.Read() Then intindex = drdef(0)
                        drdef.Close()
                        cmd = New OleDbCommand("INSERT INTO device (dev_index,Dev_cat,Device_Name) VALUES (?,?,?)", con)
                        cmd.Parameters.AddWithValue("?", intindex)
                        cmd.Parameters.AddWithValue("?", strdevtype)
                        cmd.Parameters.AddWithValue("?", strdevname)
                        cmd.ExecuteNonQuery()
                    End If
                    dr.Close()
                ElseIf strdevname <> "" And InStr(strline, ":") > 0 Then
                    intpos = InStr(strline, ":")
                    cmd = New OleDbCommand("UPDATE " & rvblestble & " SET [" & strdevname & "] = ? WHERE Config_Variable = ?", con)
                    cmd.Parameters.AddWithValue("?", Mid(strline, intpos + 1))
                    cmd.Parameters.AddWithValue("?", Left(strline, intpos - 1))
                    If cmd.ExecuteNonQuery() = 0 Then
                        cmd = New OleDbCommand("INSERT INTO " & rvblestble & " (Config_Variable,[" & strdevname & "]) VALUES (?,?)", con)
                        cmd.Parameters.AddWithValue("?", Left(strline, intpos - 1))
                        cmd.Parameters.AddWithValue("?", Mid(strline, intpos + 1))
                        cmd.ExecuteNonQuery()
                    End If
                End If
            Next
            Call jointablefromfile(strlines, "routing information", rdevtble, "*", riptbl, "*")
            Call jointablefromfile(strlines, "ospf information", osdevtble, "dev_no,dev_name", osiptbl, strospfipfields)
            Call jointablefromfile(strlines, "eigrp information", eidevtble, "*", eiiptbl, "*")
        End If
    End Sub

    ''' <summary>
    ''' The diagram of a lab is the picture beside its file with the ending jpg:
    ''' "...\labs\ospf1.exp" gives "...\labs\ospf1.jpg".
    ''' </summary>
    Public Sub fetch_netdgmpathfromlabpath(ByVal strpath As String)
        Dim intpos As Integer
        intpos = InStrRev(strpath, ".")
        If intpos > 0 Then
            ndgmpath = Mid(strpath, 1, intpos) & "jpg"
        End If
    End Sub

    ''' <summary>
    ''' The description section: its lines up to the next section make net_des ("text#label").
    ''' </summary>
    Public Sub fetch_netdesfromfile(ByVal strpath As String)
        Dim strlines() As String
        Dim intline As Integer
        Dim strdes As String = ""

        If File.Exists(strpath) Then
            strlines = File.ReadAllLines(strpath)
            intline = functofind_section(strlines, "description")
            If intline >= 0 Then
                Do While intline <= UBound(strlines)
                    If functoret_sectionheader(strlines(intline)) <> "" Then
                        Exit Do
                    End If
                    If strdes <> "" Then
                        strdes = strdes & vbCrLf
                    End If
                    strdes = strdes & strlines(intline)
                    intline = intline + 1
                Loop
                net_des = strdes
            End If
        End If
    End Sub
    Public Sub net_des_fromfile(ByVal strpath As String)
        Call fetch_netdesfromfile(strpath)
    End Sub

    ''' <summary>
    ''' The image_coordinates section holds the path of the lab the configuration was made from.
    ''' </summary>
    Public Sub exppathfromfile(ByVal strpath As String)
        Dim strlines() As String
        Dim intline As Integer

        If File.Exists(strpath) Then
            strlines = File.ReadAllLines(strpath)
            intline = functofind_section(strlines, "image_coordinates")
            If intline >= 0 And intline <= UBound(strlines) Then
                expfilepath = strlines(intline)
            End If
        End If
    End Sub

    ' The interface tables of a lab file.
    Public Sub subint_fromfile(ByVal strpath As String)
        Call intdev_fromfile(strpath)
        Call intdet_fromfile(strpath)
    End Sub

    Public Sub bgpinfo_fromfile(ByVal strpath As String)
        If File.Exists(strpath) Then
            Call jointablefromfile(File.ReadAllLines(strpath), "bgp information", bgpdevtbl, "*", bgpiptbl, "*")
        End If
    End Sub

    Public Sub vlanadd_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "vlan information", "vlan_info")
    End Sub
    Public Sub macadd_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "mac information", "mac_addr")
    End Sub
    Public Sub port_security_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "port security", "port_security")
    End Sub
    Public Sub framemap_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "framemap", frmaptble)
    End Sub
    Public Sub intdev_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "intdevice", "int_device")
    End Sub
    Public Sub intdet_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "intdet", "int_det")
    End Sub
    ' The whole OSPF device rows, with the router ids, replace the ones openfile made.
    Public Sub vlink_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "virtual link", osdevtble)
    End Sub
    Public Sub nat_device_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "nat device", tbl_nat_dev)
    End Sub
    Public Sub natmap_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "nat mapping", tbl_nat_inout)
    End Sub
    Public Sub acclist_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "Access list", "access_list")
    End Sub
    Public Sub ExtAclistfromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "Extended Access list", "Ext_Aclist")
    End Sub
    Public Sub mac_add_from_fileforrouter(ByVal strpath As String)
        Call tablefromfile(strpath, "MAC-Address Information", "ARP")
    End Sub
    Public Sub IPv6info_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "IPV6-Information", "IPV_Info")
    End Sub
    Public Sub DHCPinfo_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "DHCP-Information", "dhcp_info_tbl")
    End Sub
    Public Sub bgpneginfo_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "BGPneg-Information", "bgp_negtbl")
    End Sub
    Public Sub routeredistinfo_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "route_redist_information", "redist_tbl")
    End Sub
    Public Sub devcoordinates_fromconfigfile(ByVal strpath As String)
        Call tablefromfile(strpath, "device_coordinates", "devicenames")
    End Sub
    Public Sub devcoordinates_fromfile(ByVal strpath As String)
        Call devcoordinates_fromconfigfile(strpath)
    End Sub
    Public Sub eigrpasnum_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "eigrp_asnum", "eigrp_asnum")
    End Sub
    Public Sub deviceconntype_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "dev_conntype", "dev_conntype")
    End Sub
    Public Sub devconntype_fromfile(ByVal strpath As String)
        Call deviceconntype_fromfile(strpath)
    End Sub
    Public Sub natpool_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "nat pool", "nat_pool")
    End Sub
    Public Sub switchmacaddr_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "switchmacaddress", "switch_macaddr")
    End Sub
    Public Sub pcipv4propfromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "pcipv4prop", "pcipv4prop")
    End Sub
    Public Sub pcipv4prop_fomfile(ByVal strpath As String)
        Call pcipv4propfromfile(strpath)
    End Sub
    Public Sub pcipv4wirelessprop_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "pcipv4wirelessprop", "pcwirelessconf")
    End Sub
    Public Sub pcipv4wirelesspropfromfile(ByVal strpath As String)
        Call pcipv4wirelessprop_fromfile(strpath)
    End Sub
    Public Sub accpointautoconfdhcp_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "accpointautoconfdhcp", "accpoint_setup_autoconfdhcp")
    End Sub
    Public Sub accpointautoconfdhcpfromfile(ByVal strpath As String)
        Call accpointautoconfdhcp_fromfile(strpath)
    End Sub
    Public Sub accpointstaticip_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "accpointstaticip", "accpoint_setup_staticip")
    End Sub
    Public Sub accpointstaticipfromfile(ByVal strpath As String)
        Call accpointstaticip_fromfile(strpath)
    End Sub
    Public Sub accpointwirelessconf_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "accpointwireless", "accpoint_wireless")
    End Sub
    Public Sub accpointwirelessfromfile(ByVal strpath As String)
        Call accpointwirelessconf_fromfile(strpath)
    End Sub
    Public Sub dhcpserverparameters_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "dhcpserverparameters", "dhcpserver_tbl")
    End Sub
    Public Sub dhcpserverparametersfromfile(ByVal strpath As String)
        Call dhcpserverparameters_fromfile(strpath)
    End Sub
    Public Sub dhcpserveruserloginfromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "dhcpuserlogin", "dhcp_userlogin")
    End Sub
    Public Sub dhcpuserlogin_fromfile(ByVal strpath As String)
        Call dhcpserveruserloginfromfile(strpath)
    End Sub
    Public Sub accpointmacfilter_fromfile(ByVal strpath As String)
        Call tablefromfile(strpath, "accpointmacfilter", "accpoint_macfilter")
    End Sub
    Public Sub accpointmacfilterfromfile(ByVal strpath As String)
        Call accpointmacfilter_fromfile(strpath)
    End Sub

    ''' <summary>
    ''' The SQL literal of a value read from a file, for a column of the given .NET type
    ''' (GetFieldType(i).ToString): numbers as they are, Yes/No as True or False, text quoted.
    ''' </summary>
    Public Function configstr(ByVal value As String, ByVal typename As String) As String
        Select Case typename
            Case "System.Boolean"
                If LCase(Trim(value)) = "true" Then
                    Return "True"
                End If
                Return "False"
            Case "System.Byte", "System.Int16", "System.Int32", "System.Int64", "System.Single", "System.Double", "System.Decimal"
                Return Val(value).ToString(Globalization.CultureInfo.InvariantCulture)
            Case Else
                Return "'" & Replace(value, "'", "''") & "'"
        End Select
    End Function

    ' The section header a line stands for ("" for any other line), with or without angle brackets.
    Private Function functoret_sectionheader(ByVal strline As String) As String
        Dim strhead As String = Trim(strline)
        If Left(strhead, 1) = "<" And Right(strhead, 1) = ">" Then
            strhead = Mid(strhead, 2, Len(strhead) - 2)
        End If
        If Array.IndexOf(strsectionheaders, strhead) >= 0 Then
            Return strhead
        End If
        Return ""
    End Function

    ' The index of the first line after the section's header, or -1 when the file has no such section.
    Private Function functofind_section(ByVal strlines() As String, ByVal strheader As String) As Integer
        Dim intline As Integer
        For intline = 0 To UBound(strlines)
            If functoret_sectionheader(strlines(intline)) = strheader Then
                Return intline + 1
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Empties strtable and fills it from the file's section strheader: the values of a record one
    ''' per line in the table's column order, "EOR" after each. A record cut short by the next
    ''' section or the end of the file is not inserted.
    ''' </summary>
    Private Sub tablefromfile(ByVal strpath As String, ByVal strheader As String, ByVal strtable As String)
        Dim strlines() As String
        Dim intline As Integer
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim strfields() As String
        Dim strtypes() As String
        Dim values As New List(Of Object)
        Dim i As Integer

        If File.Exists(strpath) Then
            strlines = File.ReadAllLines(strpath)
            cmd = New OleDbCommand("select * from " & strtable, con)
            dr = cmd.ExecuteReader()
            ReDim strfields(dr.FieldCount - 1)
            ReDim strtypes(dr.FieldCount - 1)
            For i = 0 To dr.FieldCount - 1
                strfields(i) = "[" & dr.GetName(i) & "]"
                strtypes(i) = dr.GetFieldType(i).ToString
            Next
            dr.Close()
            cmd = New OleDbCommand("delete * from " & strtable, con)
            cmd.ExecuteNonQuery()
            intline = functofind_section(strlines, strheader)
            If intline >= 0 Then
                Do While intline <= UBound(strlines)
                    If functoret_sectionheader(strlines(intline)) <> "" Then
                        Exit Do
                    End If
                    If Trim(strlines(intline)) = "EOR" Then
                        Call insertrowfromfile(strtable, strfields, values)
                        values.Clear()
                    ElseIf values.Count <= UBound(strfields) Then
                        values.Add(frmroutsim.coordfieldparam(strlines(intline), strtypes(values.Count)))
                    End If
                    intline = intline + 1
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties a device table and its interface table and fills them from a routing section: per
    ''' record "&lt;dev_no&gt;", "&lt;dev_name&gt;", the rest of the device columns strdevfields and
    ''' then the interface columns stripfields, one per line. A device row is added once.
    ''' </summary>
    Private Sub jointablefromfile(ByVal strlines() As String, ByVal strheader As String, ByVal strdevtbl As String, ByVal strdevfields As String, ByVal striptbl As String, ByVal stripfields As String)
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim strfields() As String
        Dim strtypes() As String
        Dim intdevcnt, intfldcnt As Integer
        Dim intline, i As Integer
        Dim strvalue As String
        Dim blncut As Boolean
        Dim values As New List(Of Object)

        ' The device columns, then the interface columns, as the writer's join gives them.
        cmd = New OleDbCommand("select " & strdevfields & " from " & strdevtbl, con)
        dr = cmd.ExecuteReader()
        intdevcnt = dr.FieldCount
        cmd = New OleDbCommand("select " & stripfields & " from " & striptbl, con)
        Dim drip As OleDbDataReader = cmd.ExecuteReader()
        intfldcnt = intdevcnt + drip.FieldCount
        ReDim strfields(intfldcnt - 1)
        ReDim strtypes(intfldcnt - 1)
        For i = 0 To intfldcnt - 1
            If i < intdevcnt Then
                strfields(i) = "[" & dr.GetName(i) & "]"
                strtypes(i) = dr.GetFieldType(i).ToString
            Else
                strfields(i) = "[" & drip.GetName(i - intdevcnt) & "]"
                strtypes(i) = drip.GetFieldType(i - intdevcnt).ToString
            End If
        Next
        dr.Close()
        drip.Close()
        cmd = New OleDbCommand("delete * from " & strdevtbl, con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("delete * from " & striptbl, con)
        cmd.ExecuteNonQuery()

        intline = functofind_section(strlines, strheader)
        If intline >= 0 Then
            Do While intline + intfldcnt - 1 <= UBound(strlines)
                blncut = False
                values.Clear()
                For i = 0 To intfldcnt - 1
                    strvalue = strlines(intline + i)
                    If functoret_sectionheader(strvalue) <> "" Then
                        blncut = True
                        Exit For
                    End If
                    If i < 2 Then
                        strvalue = Mid(Trim(strvalue), 2, Len(Trim(strvalue)) - 2)
                    End If
                    values.Add(frmroutsim.coordfieldparam(strvalue, strtypes(i)))
                Next
                If blncut Then
                    Exit Do
                End If
                cmd = New OleDbCommand("select * from " & strdevtbl & " where " & strfields(0) & " = ?", con)
                cmd.Parameters.AddWithValue("?", values(0))
                dr = cmd.ExecuteReader()
                If dr.HasRows = False Then
                    Call insertrowfromfile(strdevtbl, strfields, values.GetRange(0, intdevcnt))
                End If
                dr.Close()
                Call insertrowfromfile(striptbl, strfields.Skip(intdevcnt).ToArray(), values.GetRange(intdevcnt, intfldcnt - intdevcnt))
                intline = intline + intfldcnt
            Loop
        End If
    End Sub

    ' Inserts one row: the values go, in order, into the first columns of strfields.
    Private Sub insertrowfromfile(ByVal strtable As String, ByVal strfields() As String, ByVal values As List(Of Object))
        Dim cmd As OleDbCommand
        Dim strmarks As String = ""
        Dim i As Integer

        If values.Count > 0 Then
            For i = 0 To values.Count - 1
                strmarks = strmarks & "?,"
            Next
            strmarks = Left(strmarks, Len(strmarks) - 1)
            cmd = New OleDbCommand("insert into " & strtable & " (" & String.Join(",", strfields, 0, values.Count) & ") values (" & strmarks & ")", con)
            For Each value As Object In values
                cmd.Parameters.AddWithValue("?", value)
            Next
            cmd.ExecuteNonQuery()
        End If
    End Sub
End Module
