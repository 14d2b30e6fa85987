' Resets the lab simulator's database to a default state and manages the form's window, clock and
' diagram. set_defaultcondtotable empties the working tables over the shared OleDb connection con.
' It then copies rows from the definition tables into the working tables, resets interface
' columns, records the starting device and builds the derived tables. Every query concatenates
' table-name variables such as riptbl and rvblestble, so proctosetdeftblnametovariable (or another
' assignment) must fill them before any reset runs. The remaining members save and restore window
' geometry through SaveSetting/GetSetting, tick a clock label, and load the network diagram and
' its description.
Imports System.Data.OleDb
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties switch_macaddr and then inserts six fixed rows, each pairing a dotted MAC string
    ''' with WS1 to WS6. Because the delete runs first, repeated calls leave exactly those six rows
    ''' instead of piling up duplicates.
    ''' </summary>
    Private Sub insertpcmacaddr()
        Dim insertcmd As OleDbCommand
        Dim macaddr, devname As String
        insertcmd = New OleDbCommand("delete * from switch_macaddr", con)
        insertcmd.ExecuteNonQuery()
        macaddr = "00A0.c914.f5c5" : devname = "WS1"
        insertcmd = New OleDbCommand("insert into switch_macaddr(mac_addr,dev_name) values('" & macaddr & "','" & devname & "')", con)
        insertcmd.ExecuteNonQuery()
        macaddr = "00A0.c914.b0a5" : devname = "WS2"
        insertcmd = New OleDbCommand("insert into switch_macaddr(mac_addr,dev_name) values('" & macaddr & "','" & devname & "')", con)
        insertcmd.ExecuteNonQuery()
        macaddr = "00A0.c914.d3f9" : devname = "WS3"
        insertcmd = New OleDbCommand("insert into switch_macaddr(mac_addr,dev_name) values('" & macaddr & "','" & devname & "')", con)
        insertcmd.ExecuteNonQuery()
        macaddr = "00A0.c914.d0a7" : devname = "WS4"
        insertcmd = New OleDbCommand("insert into switch_macaddr(mac_addr,dev_name) values('" & macaddr & "','" & devname & "')", con)
        insertcmd.ExecuteNonQuery()
        macaddr = "00A0.c914.a7b3" : devname = "WS5"
        insertcmd = New OleDbCommand("insert into switch_macaddr(mac_addr,dev_name) values('" & macaddr & "','" & devname & "')", con)
        insertcmd.ExecuteNonQuery()
        macaddr = "00A0.c914.f0e9" : devname = "WS6"
        insertcmd = New OleDbCommand("insert into switch_macaddr(mac_addr,dev_name) values('" & macaddr & "','" & devname & "')", con)
        insertcmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Wipes every working table, then rebuilds defaults through five calls whose order matters.
    ''' Device rows must exist before procto_setthestartingprompt looks up the starting device. The
    ''' interface columns must be reset to 'UA' before procto_loadethiplist_table filters on that
    ''' value.
    ''' </summary>
    Private Sub set_defaultcondtotable()
        Dim delcmd As OleDbCommand
        'DELETE DETAILS IF ANY IN TABLES
        delcmd = New OleDbCommand("DELETE * from device", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("DELETE * from vlan_info", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("DELETE * from mac_addr", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("DELETE * from port_security", con)
        delcmd.ExecuteNonQuery()
        ' The table cleared here is whatever name frmaptble holds at call time; after
        ' proctosetdeftblnametovariable that is frame_map_def.
        delcmd = New OleDbCommand("DELETE * from " & frmaptble, con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("DELETE * from int_device", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("DELETE * from int_det", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("DELETE * from eth_iplist", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("DELETE * from sw_riplist", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("DELETE * from access_list", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from Ext_Aclist", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from Namd_Aclist", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from Namd_Aclist_Det", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from staticroutedet", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from ARP", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete from IPV_Info", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete from dhcp_info_tbl", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from IPV6_OSPF_Info", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from IPV6_rip_info", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from IPV6_riprouter_info", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from IPV6_eigrp_info", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from stp_info", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from stp_portinfo", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("DELETE * from nat_pool", con) : delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from bgp_negtbl", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from rout_map_tbl", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from redist_tbl", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from pcipv4prop", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from pcwirelessconf", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from accpoint_setup_autoconfdhcp", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from accpoint_setup_staticip", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from accpoint_wireless", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from dhcpserver_tbl", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from accpoint_macfilter", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from dhcp_userlogin", con)
        delcmd.ExecuteNonQuery()
        'Insert default values into the tables
        fetch_devicedefand_insertdevtable()
        proctoset_tabledatatonull()
        procto_insert_intdetfromdeftable()
        procto_setthestartingprompt()
        procto_loadethiplist_table()
    End Sub
    ''' <summary>
    ''' Reads the 'HostName' row of rvblestble and takes column index 2. The cell value becomes
    ''' device, and the column's header name becomes deviceused, so the starting device is
    ''' identified by a column name. Both are copied into prevdev/prevdevused. The device row whose
    ''' Device_Name equals that header supplies dev_used_ind (column 0) and device_cat (column 1);
    ''' with no match, those two keep their earlier values.
    ''' </summary>
    Private Sub procto_setthestartingprompt()
        Dim rstd As OleDbDataReader
        Dim rstd1 As OleDbDataReader
        Dim colmn As Integer
        Dim dbcmd, ddcmd As OleDbCommand
        dbcmd = New OleDbCommand("select * from " & rvblestble & " where Config_Variable = " & "'HostName' ", con)
        rstd = dbcmd.ExecuteReader
        ' The Read result is not tested, so a 'HostName' row must exist; with none, reading
        ' rstd(colmn) throws.
        rstd.Read()
        colmn = 2
        ' Column 2 holds the value copied from column 1 by the pairwise UPDATE in
        ' fetch_devicedefand_insertdevtable.
        device = rstd(colmn)
        deviceused = rstd.GetName(colmn)
        prevdev = device : prevdevused = deviceused
        rstd.Close()
        ddcmd = New OleDbCommand("select * from device where Device_Name = ?", con)
        ddcmd.Parameters.AddWithValue("?", deviceused)
        rstd1 = ddcmd.ExecuteReader
        If rstd1.HasRows Then
            rstd1.Read()
            dev_used_ind = rstd1(0)
            device_cat = rstd1(1)
        End If
        rstd1.Close()
    End Sub
    ''' <summary>
    ''' Joins rdevtble to riptbl on dev_no = ref to list every device interface with its IP and
    ''' mask, then looks up the device's dev_index by name. A row reaches ip_router_populate_new
    ''' only when dev_index is 1, the interface name contains "ethernet", and the IP is neither "UA"
    ''' nor "NA". Afterwards it runs add_sw_riplist and fills IPV_Info and dhcp_info_tbl. It is
    ''' Shared, so it can run without a form instance.
    ''' </summary>
    Public Shared Sub procto_loadethiplist_table()
        Dim rstd1 As OleDbDataReader
        Dim rstd As OleDbDataReader
        Dim devname, intname, ipadd, maskadd As String
        Dim dev_index As Integer
        Dim dbcmd, dbcmd1 As OleDbCommand
        dbcmd = New OleDbCommand("SELECT [" & rdevtble & "].[dev_name], [" & riptbl & "].[ip] ,[" & riptbl & "].[mask],[" & riptbl & "].[int_name]  FROM " & rdevtble & " INNER JOIN " & riptbl & " ON " & "[" & rdevtble & "].[dev_no]=[" & riptbl & "].[ref]", con)
        rstd1 = dbcmd.ExecuteReader
        Do While rstd1.Read()
            devname = rstd1(0)
            intname = rstd1(3)
            ipadd = rstd1(1)
            maskadd = rstd1(2)
            dbcmd1 = New OleDbCommand("select * from device where Device_Name = ?", con)
            dbcmd1.Parameters.AddWithValue("?", devname)
            rstd = dbcmd1.ExecuteReader : rstd.Read()
            If rstd.HasRows Then
                dev_index = rstd(0)
            End If
            rstd.Close()
            ' vbTextCompare ignores case, so "FastEthernet0/1" already passes the first InStr
            ' test. Right after proctoset_tabledatatonull every ip is 'UA', so rows are sent on
            ' only once addresses have been set.
            If dev_index = 1 And (InStr(1, intname, "ethernet", vbTextCompare) <> 0 Or InStr(1, intname, "fastethernet", vbTextCompare) <> 0) And ipadd <> "UA" And ipadd <> "NA" Then
                ip_router_populate_new(ipadd, maskadd)
            End If
        Loop
        rstd1.Close()
        add_sw_riplist()

        proctoadd_interfaceinfo_toipv6andDHCPtable()
    End Sub
    ''' <summary>
    ''' Runs the same nested loops twice, once per target table. For each device number in rdevtble,
    ''' it reads that device's interfaces from riptbl. It inserts int_name, next-hop device and
    ''' next-hop interface, with ref set to the device number, first into IPV_Info and then into
    ''' dhcp_info_tbl. Both tables end with identical rows; set_defaultcondtotable empties them
    ''' beforehand, so a full reset does not duplicate rows.
    ''' </summary>
    Private Shared Sub proctoadd_interfaceinfo_toipv6andDHCPtable()
        Dim rout_num As Integer
        Dim dbcmd, dbcmd1 As OleDbCommand
        Dim rstd, rstd1 As OleDbDataReader
        Dim intname, nxthopdev, nxtnhopint As String
        dbcmd = New OleDbCommand("SELECT * from " & rdevtble, con)
        rstd = dbcmd.ExecuteReader
        Do While rstd.Read()
            rout_num = rstd(0)
            dbcmd1 = New OleDbCommand("select int_name,next_hop_devname,next_hop_intname from " & riptbl & " where ref=" & rout_num, con)
            rstd1 = dbcmd1.ExecuteReader
            Do While rstd1.Read()
                intname = rstd1(0)
                nxthopdev = rstd1(1)
                nxtnhopint = rstd1(2)
                ' Reassigning dbcmd does not affect the open outer reader rstd, which already
                ' holds its own result.
                dbcmd = New OleDbCommand("insert into IPV_Info(int_name,next_hop_dev,next_hop_intname,ref) values('" & intname & "','" & nxthopdev & "','" & nxtnhopint & "'," & rout_num & ")", con)
                dbcmd.ExecuteNonQuery()
            Loop
            rstd1.Close()
        Loop
        rstd.Close()

        dbcmd = New OleDbCommand("SELECT * from " & rdevtble, con)
        rstd = dbcmd.ExecuteReader
        Do While rstd.Read()
            rout_num = rstd(0)
            dbcmd1 = New OleDbCommand("select int_name,next_hop_devname,next_hop_intname from " & riptbl & " where ref=" & rout_num, con)
            rstd1 = dbcmd1.ExecuteReader
            Do While rstd1.Read()
                intname = rstd1(0)
                nxthopdev = rstd1(1)
                nxtnhopint = rstd1(2)
                dbcmd = New OleDbCommand("insert into dhcp_info_tbl(int_name,next_hop_dev,next_hop_intname,ref) values('" & intname & "','" & nxthopdev & "','" & nxtnhopint & "'," & rout_num & ")", con)
                dbcmd.ExecuteNonQuery()
            Loop
            rstd1.Close()
        Loop
        rstd.Close()
    End Sub
    ''' <summary>
    ''' Works in two stages. First, each device_def row (index, category, name) is inserted into
    ''' device. Second, rvblestble is loaded into a DataTable only to read its column names. Columns
    ''' are walked from index 1 in steps of 2, and each UPDATE sets column colval+1 to column colval
    ''' in every row. Example: with five columns c0..c4, the updates are c2 = c1 and c4 = c3.
    ''' </summary>
    Private Sub fetch_devicedefand_insertdevtable()
        Dim index As Integer
        Dim colval As Integer = 0
        Dim dev_cat, dev_name As String
        Dim dbcmd, ddcmd As OleDbCommand
        Dim rstd As OleDbDataReader
        Dim dt As DataTable
        Dim srccolname, destcolname As String
        Dim da As OleDbDataAdapter

        'rather then doing several selects of particular column data for each devcie from devtab_1_access in final table & selects from device_def for
        'each type of info for each device in table device_def....we will select all records from table device_def in one select and insert each row into table device
        dbcmd = New OleDbCommand("select * from device_def ", con)
        rstd = dbcmd.ExecuteReader
        Do While rstd.Read()
            index = rstd(0) : dev_cat = rstd(1) : dev_name = rstd(2)
            ' index is concatenated as a number, while the two text values are bound to positional
            ' ? markers. OleDb matches these by the order of AddWithValue, so dev_cat must be
            ' added before dev_name.
            ddcmd = New OleDbCommand("INSERT INTO device (dev_index,Dev_cat,Device_Name) VALUES (" & index & ",?, ?)", con)
            ddcmd.Parameters.AddWithValue("?", dev_cat)
            ddcmd.Parameters.AddWithValue("?", dev_name)
            ddcmd.ExecuteNonQuery()
        Loop
        rstd.Close()

        dt = New DataTable : srccolname = "" : destcolname = ""
        da = New OleDbDataAdapter("select * from " & rvblestble, con)
        da.Fill(dt)
        ' The loop reads Columns(colval + 1), so the table needs an odd column count. With four
        ' columns, colval reaches 3 and Columns(4) does not exist.
        For colval = 1 To dt.Columns.Count - 1 Step 2
            srccolname = dt.Columns(colval + 1).ColumnName : destcolname = dt.Columns(colval).ColumnName
            ddcmd = New OleDbCommand("UPDATE " & rvblestble & " SET " & srccolname & " = " & destcolname, con)
            ddcmd.ExecuteNonQuery()
        Next

    End Sub
    ''' <summary>
    ''' Copies int_device_def into int_device and int_det_def into int_det. int_index and int_name
    ''' come from columns 0 and 1, and ref comes from ordinal 24. This means int_det_def must have
    ''' at least 25 columns, with the reference value at position 24.
    ''' </summary>
    Private Sub procto_insert_intdetfromdeftable()
        Dim rstd As OleDbDataReader
        Dim dbcmd As OleDbCommand
        dbcmd = New OleDbCommand("select * from int_device_def", con)
        rstd = dbcmd.ExecuteReader
        Do While rstd.Read
            dbcmd = New OleDbCommand("INSERT into int_device  (int_index,dev_name) values(?, ?)", con)
            dbcmd.Parameters.AddWithValue("?", rstd(0))
            ' ToString turns a DBNull name into an empty string rather than failing the insert.
            dbcmd.Parameters.AddWithValue("?", rstd(1).ToString())
            dbcmd.ExecuteNonQuery()
        Loop
        rstd.Close()
        dbcmd = New OleDbCommand("select * from int_det_def", con)
        rstd = dbcmd.ExecuteReader
        Do While rstd.Read
            dbcmd = New OleDbCommand("INSERT into int_det  (int_index,int_name,ref) values(?, ?,?)", con)
            dbcmd.Parameters.AddWithValue("?", rstd(0))
            dbcmd.Parameters.AddWithValue("?", rstd(1).ToString())
            dbcmd.Parameters.AddWithValue("?", rstd(24))
            dbcmd.ExecuteNonQuery()
        Loop
        rstd.Close()

    End Sub
    ''' <summary>
    ''' For the tables named by riptbl, osiptbl, eiiptbl and bgpiptbl, sets addresses, masks and
    ''' network numbers to 'UA', protocol to 'd', metric to 0 and status to false. It then sets
    ''' status back to true only where ref = 4. The first three tables also lose loopback rows and
    ''' rows whose index column is 0. osdevtble's device_id becomes 'UA' and tbl_nat_inout is
    ''' emptied.
    ''' </summary>
    Private Sub proctoset_tabledatatonull()
        Dim dbcmd As OleDbCommand
        Dim intnametoden As String
        ' ACL numbers of -1 and nat_outside_int false give every interface the same neutral
        ' starting values before any lab configuration.
        dbcmd = New OleDbCommand("UPDATE " & riptbl & " SET nw_protocol = 'd',ip = 'UA',mask = 'UA',next_hopip = 'UA',next_hopmask = 'UA',nwnum = 'UA',metric = 0,int_status = false,in_acl_num = -1,out_acl_num = -1,nat_outside_int= false,mac_addr='UA'", con)
        dbcmd.ExecuteNonQuery()
        dbcmd = New OleDbCommand("UPDATE " & riptbl & " SET int_status = true where ref = 4", con)
        dbcmd.ExecuteNonQuery()
        ' Through OleDb the engine uses ANSI wildcards, so % matches any suffix, e.g. "loopback0"
        ' or "loopback12".
        intnametoden = "loopback%"
        dbcmd = New OleDbCommand("DELETE * From " & riptbl & " where int_name like " & "'" & intnametoden & "' ", con)
        dbcmd.ExecuteNonQuery()
        dbcmd = New OleDbCommand("DELETE * From " & riptbl & " where rip_index = 0 ", con)
        dbcmd.ExecuteNonQuery()
        'ospf_ip_table
        dbcmd = New OleDbCommand("UPDATE " & osiptbl & " SET nw_protocol = 'd',ip = 'UA',mask = 'UA',next_hopip = 'UA',next_hopmask = 'UA',nwnum = 'UA',metric = 0,int_status = false,int_area_num = -1,nxt_int_area_num=-1,in_acl_num = -1,out_acl_num = -1,nat_outside_int= false ", con)
        dbcmd.ExecuteNonQuery()
        dbcmd = New OleDbCommand("UPDATE " & osiptbl & " SET int_status = true where ref = 4  ", con)
        dbcmd.ExecuteNonQuery()
        dbcmd = New OleDbCommand("DELETE * From " & osiptbl & " where int_name like " & "'" & intnametoden & "' ", con)
        dbcmd.ExecuteNonQuery()
        dbcmd = New OleDbCommand("UPDATE " & osdevtble & " SET device_id = 'UA' ", con)
        dbcmd.ExecuteNonQuery()
        dbcmd = New OleDbCommand("DELETE * From " & osiptbl & " where osip_index = 0 ", con)
        dbcmd.ExecuteNonQuery()
        'eigrp_ip_table
        dbcmd = New OleDbCommand("UPDATE " & eiiptbl & " SET nw_protocol = 'd',ip = 'UA',mask = 'UA',next_hopip = 'UA',next_hopmask = 'UA',nwnum = 'UA',metric = 0,int_status = false,in_acl_num=-1,out_acl_num=-1,nat_outside_int= false ", con)
        dbcmd.ExecuteNonQuery() : dbcmd = New OleDbCommand("UPDATE " & eiiptbl & " SET int_status = true where ref = 4  ", con)
        dbcmd.ExecuteNonQuery()
        dbcmd = New OleDbCommand("DELETE * From " & eiiptbl & " where int_name like " & "'" & intnametoden & "' ", con)
        dbcmd.ExecuteNonQuery()
        ' The BGP table uses ip_add/mask_add column names, sets as_number to 0 and local_pref to
        ' 100, and keeps its loopback and zero-index rows.
        dbcmd = New OleDbCommand("update " & bgpiptbl & " set nw_protocol = 'd',ip_add = 'UA',mask_add = 'UA',next_hopip = 'UA',next_hopmask = 'UA',as_number=0,metric=0,int_status =false,local_pref=100", con)
        dbcmd.ExecuteNonQuery()
        dbcmd = New OleDbCommand("UPDATE " & bgpiptbl & " SET int_status = true where ref = 4  ", con)
        dbcmd.ExecuteNonQuery()
        dbcmd = New OleDbCommand("DELETE * From " & tbl_nat_inout, con)
        dbcmd.ExecuteNonQuery()
        dbcmd = New OleDbCommand("DELETE * From " & eiiptbl & " where eiip_index = 0 ", con)
        dbcmd.ExecuteNonQuery()
        ' Dispose here releases only the last command object created in this method.
        dbcmd.Dispose()
    End Sub
    ''' <summary>
    ''' Stores the default lab description in net_des; the string carries a '#' separator before a
    ''' trailing phrase, and proctoloadnetdgm later passes it to checkfornetdes. SendKeys then sends
    ''' an End keystroke to whichever control has focus.
    ''' </summary>
    Private Sub disp_defnetdes()
        net_des = "The default lab consists of DHCP " & _
                    "Server, wireless access point (AP1), Ethernet enabled work stations (WS1, WS2), wireless " & _
                    "workstations (WS3 through WS6), Cisco 2950 Switch (SW1), Cisco 2501 Router (R1). All these " & _
                    "devices are configurable by clicking on the icon. The default lab provides a plat form " & _
                    "to begin exploring various configuration options. Note that a user will be able to configure his/her own lab using Designer module after gaining " & _
                    "some practice using lab exercises.#Small Business Networking Practice Lab"
        SendKeys.Send("{END}")
    End Sub
    ''' <summary>
    ''' Points every shared table-name variable at its *_def table, so the reset and copy methods
    ''' that build SQL from these names act on the definition tables.
    ''' </summary>
    Private Sub proctosetdeftblnametovariable()
        'give definition table names
        rvblestble = "routervariables_def"
        rdevtble = "rout_dev_def"
        riptbl = "route_ip_def"
        osdevtble = "ospf_dev_def"
        osiptbl = "ospf_ip_def"
        eidevtble = "eigrp_dev_def"
        eiiptbl = "eigrp_ip_def"
        tbl_nat_dev = "nat_dev_def"
        tbl_nat_inout = "nat_inout_def"
        frdevtble = "frame_device_def"
        friptble = "frame_ip_def"
        frmaptble = "frame_map_def"
        bgpdevtbl = "bgp_dev_def"
        bgpiptbl = "bgp_ip_def"
    End Sub
    ''' <summary>
    ''' Empties bgpdevtbl, bgpiptbl, eigrp_asnum and dev_conntype. It then rebuilds only the two BGP
    ''' tables via addbgp_iptableinfo; eigrp_asnum and dev_conntype are left empty.
    ''' </summary>
    Private Sub add_bgtableinfo()
        Dim delcmd As OleDbCommand

        delcmd = New OleDbCommand("delete * from " & bgpdevtbl, con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from " & bgpiptbl, con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from eigrp_asnum", con)
        delcmd.ExecuteNonQuery()
        delcmd = New OleDbCommand("delete * from dev_conntype", con)
        delcmd.ExecuteNonQuery()
        addbgp_iptableinfo()
    End Sub

    ''' <summary>
    ''' Makes two passes over rdevtble. The first copies each device number and name into bgpdevtbl.
    ''' The second copies every riptbl interface of that device into bgpiptbl: name, address, mask,
    ''' next-hop device, next-hop interface, next-hop address and next-hop mask. ref is set to the
    ''' device number, so the BGP rows mirror riptbl one to one.
    ''' </summary>
    Private Sub addbgp_iptableinfo()
        Dim ifrstd, ifrstd1 As OleDbDataReader
        Dim rout_num As Integer
        Dim intname, ipadd, maskadd, nxthopdevname, nxthopintname, nxthopip, nxthopmask As String
        Dim ifdbcmd, ifdbcmd1, ifdbcmd2 As OleDbCommand
        ifdbcmd = New OleDbCommand("select * from " & rdevtble, con)
        ifrstd = ifdbcmd.ExecuteReader
        Do While ifrstd.Read()
            ifdbcmd2 = New OleDbCommand("insert into " & bgpdevtbl & " (dev_no,dev_name) values(?,?)", con)
            ifdbcmd2.Parameters.AddWithValue("?", ifrstd(0))
            ifdbcmd2.Parameters.AddWithValue("?", ifrstd(1).ToString())
            ifdbcmd2.ExecuteNonQuery()
        Loop
        ifrstd.Close()

        ifdbcmd = New OleDbCommand("SELECT * from " & rdevtble, con)
        ifrstd = ifdbcmd.ExecuteReader
        Do While ifrstd.Read()
            rout_num = ifrstd(0)
            ifdbcmd = New OleDbCommand("select int_name,ip,mask,next_hop_devname,next_hop_intname,next_hopip,next_hopmask from " & riptbl & " where ref=" & rout_num, con)
            ifrstd1 = ifdbcmd.ExecuteReader
            Do While ifrstd1.Read()
                intname = ifrstd1(0)
                ipadd = ifrstd1(1)
                maskadd = ifrstd1(2)
                nxthopdevname = ifrstd1(3)
                nxthopintname = ifrstd1(4)
                nxthopip = ifrstd1(5)
                nxthopmask = ifrstd1(6)
                ' rout_num is concatenated into the text, while the seven ? markers are bound in
                ' the order of the AddWithValue calls below, matching the column list.
                ifdbcmd1 = New OleDbCommand("insert into " & bgpiptbl & " (int_name,ip_add,mask_add,next_hop_devname,next_hop_intname,next_hopip,next_hopmask,ref) values(?,?,?,?,?,?,?," & rout_num & ")", con)
                ifdbcmd1.Parameters.AddWithValue("?", intname)
                ifdbcmd1.Parameters.AddWithValue("?", ipadd)
                ifdbcmd1.Parameters.AddWithValue("?", maskadd)
                ifdbcmd1.Parameters.AddWithValue("?", nxthopdevname)
                ifdbcmd1.Parameters.AddWithValue("?", nxthopintname)
                ifdbcmd1.Parameters.AddWithValue("?", nxthopip)
                ifdbcmd1.Parameters.AddWithValue("?", nxthopmask)
                ifdbcmd1.ExecuteNonQuery()
            Loop
            ifrstd1.Close()
        Loop
        ifrstd.Close()

    End Sub
    ''' <summary>
    ''' Puts the terminal-session state back to its starting values. Flags become False, buffers are
    ''' cleared, response becomes "nill", tel_id becomes 0 and _historyIndex becomes 1.
    ''' </summary>
    Private Sub set_truefalse_variables()
        initmessage = False : userpasscheck = False : linepass = False
        _helpPending = False : exitdisp = False : downkey = False
        uparrow = False : userpass = False : outputdisp = False
        buffer1 = "" : current_configfile = "" : response = "nill"
        moredisp = False : mousedisp = False : telsuspend = False
        telsuspend1 = False : spacedisp = False : tel_id = 0
        _historyIndex = 1
        ' Each array is cut to one element (index 0). Only virt_link_pair keeps that element's
        ' value through Preserve; ipaddarr and redist_prot are reset to default.
        ReDim Preserve virt_link_pair(0) : ReDim ipaddarr(0) : ReDim redist_prot(0)
        Dim lab_man As Boolean = mnulabmanual
        intvlan_num = 0
    End Sub
    ''' <summary>
    ''' Shows the date as weekday, month name, two-digit day and four-digit year. It then enables
    ''' Timer1 at 1000 ms, so Timer1_Tick refreshes lbltime once per second.
    ''' </summary>
    Private Sub disp_datetime()
        lbldate.Text = DateTime.Now.ToString("dddd, MMMM dd, yyyy")
        Timer1.Enabled = True
        Timer1.Interval = 1000
    End Sub
    ''' <summary>
    ''' Saves window state under application "Networkpluslabsim", section "frmroutsim". Max is 2
    ''' when maximized and 0 when normal, along with Left, Top, Width and Height. A minimized window
    ''' writes nothing, so the earlier values stay for proctorestore_formsettings.
    ''' </summary>
    Private Sub saveform_settingstoregistry()
        If Me.WindowState = FormWindowState.Maximized Then
            SaveSetting("Networkpluslabsim", "frmroutsim", "Max", 2)
            SaveSetting("Networkpluslabsim", "frmroutsim", "Left", Me.Left)
            SaveSetting("Networkpluslabsim", "frmroutsim", "Top", Me.Top)
            SaveSetting("Networkpluslabsim", "frmroutsim", "Width", Me.Width)
            SaveSetting("Networkpluslabsim", "frmroutsim", "Height", Me.Height)
        ElseIf Me.WindowState = FormWindowState.Normal Then
            SaveSetting("Networkpluslabsim", "frmroutsim", "Left", Me.Left)
            SaveSetting("Networkpluslabsim", "frmroutsim", "Top", Me.Top)
            SaveSetting("Networkpluslabsim", "frmroutsim", "Width", Me.Width)
            SaveSetting("Networkpluslabsim", "frmroutsim", "Height", Me.Height)
            SaveSetting("Networkpluslabsim", "frmroutsim", "Max", 0)
        End If
    End Sub
    ''' <summary>
    ''' Does nothing if Max was never saved. A Max of 2 maximizes the window, and a Max of 1 or four
    ''' empty geometry values leave the form unchanged. Otherwise the stored strings are implicitly
    ''' converted to integers. Example: Max "0" with Left "100" places the form at x = 100.
    ''' </summary>
    Private Sub proctorestore_formsettings()
        Dim lftset, topset, widthset, heightset, maxset As String
        lftset = GetSetting("Networkpluslabsim", "frmroutsim", "Left", "")
        topset = GetSetting("Networkpluslabsim", "frmroutsim", "Top", "")
        widthset = GetSetting("Networkpluslabsim", "frmroutsim", "Width", "")
        heightset = GetSetting("Networkpluslabsim", "frmroutsim", "Height", "")
        maxset = GetSetting("Networkpluslabsim", "frmroutsim", "Max", "")
        If maxset <> "" Then
            ' maxset is a String compared with a number, so VB converts it implicitly; "2" equals
            ' 2.
            If maxset = 2 Then
                Me.WindowState = FormWindowState.Maximized
            ElseIf maxset = 1 Then
            ElseIf lftset = "" And topset = "" And widthset = "" And heightset = "" Then
            Else
                Me.Left = lftset
                Me.Top = topset
                Me.Width = widthset
                Me.Height = heightset
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fires every 1000 ms once disp_datetime has enabled Timer1, writing 24-hour time.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lbltime.Text = Now.ToString("HH:mm:ss")
    End Sub
    ''' <summary>
    ''' Loads NetworkDiagramPicture from ndgmpath, with backslashes turned into forward slashes.
    ''' Then, when gblnopenexp is False and expfilepath is set, it saves device coordinates through
    ''' fetchdevcoord_savetotable. Finally it shows net_des in txtNetDesc after checkfornetdes has
    ''' processed it. lblnetlabel is shown only if strnetlabel is non-empty afterwards.
    ''' </summary>
    Public Sub proctoloadnetdgm()
        Dim chkstr As String
        Dim impos As Integer

        ' InStrRev finds the last dot, so "lab\net.dat" gives position 8. Mid then keeps
        ' "lab\net." and the next line makes it "lab\net.jpeg". With no dot, impos is 0, Mid
        ' returns "", and the path becomes just "jpeg".
        impos = InStrRev(ndgmpath, ".", , CompareMethod.Binary)
        If gblnopenexp = True Then
            chkstr = Mid(ndgmpath, 1, impos)
            chkstr = chkstr & "jpeg"
            Me.NetworkDiagramPicture.Load(chkstr.Replace("\", "/"))
        Else
            Me.NetworkDiagramPicture.Load(ndgmpath.Replace("\", "/"))
        End If
        If gblnopenexp = False Then
            If expfilepath <> "" Then
                fetchdevcoord_savetotable()
            End If
        End If
        ' strnetlabel is cleared before checkfornetdes so that a label from an earlier diagram
        ' cannot remain visible.
        strnetdes = net_des : strnetlabel = ""
        checkfornetdes(strnetdes)
        txtNetDesc.Text = ""
        txtNetDesc.Text = Trim(strnetdes)
        If strnetlabel <> "" Then
            Me.lblnetlabel.Visible = True
            Me.lblnetlabel.Text = strnetlabel
        Else
            Me.lblnetlabel.Visible = False
            Me.lblnetlabel.Text = ""
        End If

    End Sub
End Class
