' Writes the simulator's database-held network configuration to a text file, and sets up the
' lab-exercise panel when an exported file is opened. The save button handler opens one
' StreamWriter and passes it through a fixed sequence of writer methods. Each writer emits a
' marker line and then table rows, so that call order is the file layout a loader has to follow.
' All queries share the form's connection con and the table-name fields set by
' assigntblnameto_variable. For labs, fetchlabindexfrom_labextable stores gintlabind, which
' fetch_labmanual_bookmark then reads, so the two must run in that order.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.IO

Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    Private Sub checkfor_exportedfile(ByVal strfname As String)
        Dim ct As Integer
        Dim fname1 As String = ""
        Dim str1 As String

        ct = InStrRev(strfname, "user_conf")
        If ct > 0 Then
            fname1 = Mid(strfname, ct)
        End If
        fname1 = Split(fname1, "\")(1)
        fname1 = Trim(fname1)

        ' Only these four exported files are lab exercises. Any other name resets gintlabind to 0
        ' and collapses the lab rows in the else branch.
        If fname1 = "wsconfig7.exp" Or fname1 = "wsconfig8.exp" Or fname1 = "wsconfig9.exp" Or fname1 = "accpoint_config4.exp" Then
            ' Sets gintlabind, which the bookmark lookup on the next line depends on.
            fetchlabindexfrom_labextable(fname1)
            str1 = fetch_labmanual_bookmark()
            If checkfor_labsuccess() = False Then
                ' Shrinks, blanks and whitens every step box except the last array element,
                ' because the loop stops at UBound - 1.
                For ct = 0 To UBound(txtincsteps) - 1
                    txtincsteps(ct).BackColor = Color.White
                    txtincsteps(ct).Width = 10
                    txtincsteps(ct).Height = 16
                    txtlabsteps(ct).Size = New Size(10, 20)
                    txtlabsteps(ct).Text = ""

                Next
                ' Fixes row 5 at 75 pixels so the lab-steps label has room while the individual
                ' step boxes stay hidden.
                Me.TableLayoutPanel1.RowStyles(5).SizeType = SizeType.Absolute
                Me.TableLayoutPanel1.RowStyles(5).Height = 75
                lbllabsteps.Visible = True
                For ct = 0 To UBound(txtincsteps) - 1
                    txtincsteps(ct).Visible = False
                    txtlabsteps(ct).Visible = False
                Next
                butreset.Visible = False
                butreset.Enabled = False
                butnext.Visible = False
                fetch_labsteps()
                Try
                    ' Hides any open form named frmlabs. Exceptions raised during this scan are
                    ' ignored, so the lab manual still opens.
                    For Each comp In Application.OpenForms
                        If comp.name = "frmlabs" Then
                            comp.hide()
                        End If
                    Next
                Catch ex As Exception

                End Try

            End If


            ' Runs whether or not the lab was already completed. Only the step panel reset depends
            ' on checkfor_labsuccess.
            view_labmanual1(str1)
        Else
            gintlabind = 0
            lbllabsteps.Visible = False
            For ct = 0 To UBound(txtincsteps) - 1
                txtlabsteps(ct).Visible = False
                txtincsteps(ct).Visible = False
            Next
            butreset.Visible = False
            butnext.Visible = False
            ' Percent rows of height 0 collapse the step area completely when no lab is active.
            Me.TableLayoutPanel1.RowStyles(4).SizeType = SizeType.Percent
            Me.TableLayoutPanel1.RowStyles(4).Height = 0
            Me.TableLayoutPanel1.RowStyles(5).SizeType = SizeType.Percent
            Me.TableLayoutPanel1.RowStyles(5).Height = 0
        End If

    End Sub

    ''' <summary>
    ''' Returns column 2 of the first Lab_Exercises row whose labind equals gintlabind, or "" when
    ''' no row matches. gintlabind must already be set.
    ''' </summary>
    Private Function fetch_labmanual_bookmark() As String
        Dim cmd As New OleDbCommand("select * from Lab_Exercises where labind=" & gintlabind, con)
        Dim dr1 As OleDbDataReader
        Dim fname As String = ""

        dr1 = cmd.ExecuteReader
        If dr1.HasRows Then
            dr1.Read()
            fname = dr1(2)

        End If
        dr1.Close()
        Return fname
    End Function
    ''' <summary>
    ''' Looks up the lab row by exported file name and copies its column 0 into gintlabind. When
    ''' nothing matches, gintlabind keeps its previous value. OleDb binds the ? placeholder by
    ''' position, so the parameter name is only a label.
    ''' </summary>
    Private Function fetchlabindexfrom_labextable(ByVal strfname1 As String)
        Dim cmd As New OleDbCommand("select * from Lab_Exercises where labexpfilename=?", con)
        cmd.Parameters.AddWithValue("@labexpfilename", strfname1)
        Dim dr1 As OleDbDataReader

        dr1 = cmd.ExecuteReader
        If dr1.HasRows Then
            dr1.Read()
            gintlabind = dr1(0)
        End If
        dr1.Close()

    End Function

    ''' <summary>
    ''' Returns the chosen .exp path, or "" if the dialog is cancelled. It starts in the user_conf
    ''' folder that checkfor_exportedfile expects in the path.
    ''' </summary>
    Private Function fetch_exported_filename() As String
        Dim frmopen As New OpenFileDialog
        Dim fname As String = ""

        frmopen.Title = "Open Exported File"
        frmopen.Filter = "Exported files (*.exp)|*.exp"
        frmopen.DefaultExt = ".exp"
        frmopen.InitialDirectory = App_path() & "\user_conf\"
        If frmopen.ShowDialog = Windows.Forms.DialogResult.OK Then


            fname = frmopen.FileName


        End If
        Return fname
    End Function
    ''' <summary>
    ''' These table-name fields are concatenated into the SQL of the writers below.
    ''' save_deviceinfotofile also compares rvblestble with "routervariables" to choose its column
    ''' layout.
    ''' </summary>
    Private Sub assigntblnameto_variable()
        rvblestble = "routervariables"
        rdevtble = "rout_dev"
        riptbl = "route_ip"
        osdevtble = "ospf_dev"
        osiptbl = "ospf_ip"
        eidevtble = "eigrp_dev"
        eiiptbl = "eigrp_ip"
        tbl_nat_dev = "nat_dev"
        tbl_nat_inout = "nat_inout"
        frdevtble = "frame_device"
        friptble = "frame_ip"
        frmaptble = "frame_map"
        bgpdevtbl = "bgp_dev"
        bgpiptbl = "bgp_ip"

    End Sub
    ''' <summary>
    ''' Empties eight switching and interface tables with the Access "DELETE *" syntax. The table
    ''' structures are kept.
    ''' </summary>
    Private Sub clearthetable_entries()
        Dim cmd As OleDbCommand

        cmd = New OleDbCommand("DELETE * from device", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("DELETE * from vlan_info", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("DELETE * from mac_addr", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("DELETE * from port_security", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("DELETE * from int_device", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("DELETE * from int_det", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("DELETE * from eth_iplist", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("DELETE * from sw_riplist", con)
        cmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Rebuilds rvblestble as a single Config_Variable column filled with one row per
    ''' config_template entry. The DROP needs the table to exist beforehand.
    ''' </summary>
    Private Sub insertinto_routervariablestable()
        Dim cmd, cmd1 As OleDbCommand
        Dim str As String
        Dim dr As OleDbDataReader

        cmd = New OleDbCommand("DROP TABLE " & rvblestble, con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("CREATE TABLE " & rvblestble & " (Config_Variable TEXT)", con)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("SELECT Config_Variable FROM config_template  ", con)
        dr = cmd.ExecuteReader

        ' Uses a fresh parameterized INSERT for each template row, so values containing quotes
        ' need no escaping.
        Do While dr.Read
            str = dr(0)
            cmd1 = New OleDbCommand("INSERT INTO " & rvblestble & " (Config_Variable) VALUES (?)", con)
            cmd1.Parameters.AddWithValue("@Config_Variable", str)
            cmd1.ExecuteNonQuery()
        Loop
        dr.Close()

    End Sub

    ''' <summary>
    ''' For each OSPF device, picks one address from its ospf_ip rows and stores it as device_id.
    ''' </summary>
    Public Sub device_id_populate()
        Dim drr1, drr2 As OleDbDataReader
        Dim ref10 As Integer = 0
        Dim dev1 As String = ""
        Dim cmd As OleDbCommand


        cmd = New OleDbCommand("SELECT * from ospf_dev ", con)
        drr1 = cmd.ExecuteReader
        Do While drr1.Read
            ref10 = drr1(0)
            cmd = New OleDbCommand("SELECT ip from  ospf_ip where ref = " & ref10 & " ", con)
            drr2 = cmd.ExecuteReader

            ' The first address becomes the starting candidate. The loop below compares only the
            ' remaining rows against it.
            If drr2.HasRows Then


                drr2.Read()
                dev1 = drr2(0)
            End If
            Do While drr2.Read()
                Dim a_dev1() As String = Split(dev1, ".")
                Dim a_ipt1() As String = Split(drr2(0), ".")
                If UBound(a_dev1) = 3 And UBound(a_ipt1) = 3 Then
                    Dim b_dev1 As Integer
                    Dim c_ipt1 As String
                    b_dev1 = a_dev1(0)
                    c_ipt1 = a_ipt1(0)
                    For ct1 As Integer = 1 To 3
                        b_dev1 = b_dev1 & a_dev1(ct1)
                        c_ipt1 = c_ipt1 & a_ipt1(ct1)

                    Next
                    If b_dev1 < c_ipt1 Then
                        dev1 = drr2(0)
                    End If

                Else
                    ' If the current value is not a four-part address (such as "UA"), any
                    ' four-part candidate takes its place.
                    If UBound(a_ipt1) = 3 Then
                        dev1 = drr2(0)
                    End If
                End If

            Loop
            drr2.Close()
            cmd = New OleDbCommand("UPDATE " & osdevtble & " SET  device_id  = ? where dev_no = " & ref10 & "", con)
            cmd.Parameters.AddWithValue("@device_id", dev1)
            cmd.ExecuteNonQuery()
            ' Reset after each update, so a later device with no ospf_ip rows is stored as "UA"
            ' instead of inheriting the previous device's address.
            dev1 = "UA"
        Loop
        drr1.Close()

    End Sub

    Private Sub cmdsaveconf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdsaveconf.Click
        ' Saving is refused while blnisfrunning is True.
        If blnisfrunning = False Then
            Dim myStream As Stream

            Dim fd2 As New SaveFileDialog
            fd2.Title = "Save Config As"
            fd2.Filter = "conf files (*.con)|*.con"

            fd2.FilterIndex = 1
            fd2.InitialDirectory = App_path() & "\user_conf\"
            If fd2.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' OpenFile creates or overwrites the chosen file. Every writer below appends to
                ' the same StreamWriter.
                myStream = fd2.OpenFile()
                If (myStream IsNot Nothing) Then
                    ' Code to write the stream goes here.

                    Using sw As New StreamWriter(myStream)

                        ' The order of these calls is the on-disk section order, so a loader must
                        ' read the sections in exactly this sequence.
                        save_deviceinfotofile(sw)
                        save_netdgmpath(sw)
                        Saveriprouting_tblinfo(sw)
                        saveospfrouting_tblinfo(sw)
                        save_eigrproutingtblinfo(sw)
                        save_networkdescription(sw)
                        save_vlaninfotofile(sw)
                        save_macaddtofile(sw)
                        save_portsecuritytblinfo(sw)
                        save_frame_maptblinfo(sw)
                        save_int_deviceinfotofile(sw)
                        save_intdetinfotofile(sw)
                        save_virtuallinktofile(sw)
                        save_NATdevtblinfotofile(sw)
                        save_NATmaptblinfotofile(sw)
                        save_accesslisttblinfo(sw)
                        save_extaccesslisttblinfo(sw)
                        save_arptbl_macaddtofile(sw)
                        save_ipv6tblinfotofile(sw)
                        save_dhcptblinfotofile(sw)
                        save_bgptblinfotofile(sw)
                        save_bgpnegtblinfotofile(sw)
                        save_routeredist_tblinfotofile(sw)
                        save_devcoordinfotofile(sw)
                        save_eigrpasnumtofile(sw)
                        save_devconntypetofile(sw)
                        save_imagecoordinatestofile(sw)
                        save_natpooltblinfotofile(sw)

                        save_pcipv4det_tofile(sw)
                        save_pcwirelessdet_tofile(sw)
                        save_accpointautoconfdhcp_tofile(sw)
                        save_accpointstaticip_tofile(sw)
                        save_accpointwirelessconf_tofile(sw)

                        save_dhcpserverparameters_tofile(sw)
                        save_dhcpuserlogin_tofile(sw)
                        save_accpointmacfilter_tofile(sw)

                        ' The explicit closes come before the end of the Using block. The Using
                        ' block still disposes the writer if one of the save calls throws.
                        sw.Close()
                        myStream.Close()

                    End Using

                    MsgBox("Configuration saved")
                    txtconsole.Focus()

                End If
            End If
        Else
            MsgBox("Please close all the opened forms")
        End If
    End Sub
    ''' <summary>
    ''' Writes one block per device column of rvblestble: "&lt;" plus column 1 of the matching
    ''' device row plus "&gt;", then "[column name]", then one "variable:value" line per row.
    ''' </summary>
    Private Sub save_deviceinfotofile(ByVal sw As StreamWriter)
        Dim arrow As String = ""
        Dim ct, fldcnt, cnt3 As Integer
        Dim dr, dr1 As OleDbDataReader
        Dim fname, str6 As String
        Dim cmd, cmd1 As OleDbCommand

        fldcnt = functo_retfieldcntfrom_routervariablestable()

        ct = 1


        ' In the routervariables layout, column 0 holds variable names and every later column is a
        ' device, so columns 1 to fldcnt-1 are written.
        If rvblestble = "routervariables" Then
            For cnt3 = 1 To fldcnt - 1
                ' The reader is reopened for each column only to read the column name. GetName
                ' works even when the table has no rows.
                cmd = New OleDbCommand("select * from " & rvblestble & "", con)
                dr = cmd.ExecuteReader
                dr.Read()
                fname = dr.GetName(ct)

                cmd1 = New OleDbCommand("select * from device where Device_Name = ? ", con)
                cmd1.Parameters.AddWithValue("@Device_Name", fname)
                dr1 = cmd1.ExecuteReader

                If dr1.HasRows Then
                    dr1.Read()
                    ' When no device row matches, arrow keeps the value from the previous device,
                    ' or "" for the first one.
                    arrow = dr1(1)
                End If
                dr1.Close()

                str6 = "<" & arrow & ">"
                sw.WriteLine(str6)

                str6 = "[" & dr.GetName(ct) & "]"
                sw.WriteLine(str6)
                dr.Close()
                cmd = New OleDbCommand("select * from " & rvblestble & "", con)
                dr = cmd.ExecuteReader

                Do While dr.Read
                    ' Column 0 holds the variable name and column ct holds this device's value.
                    ' Example: "hostname:R1".
                    str6 = dr(0) & ":" & dr(ct)
                    sw.WriteLine(str6)
                Loop
                dr.Close()
                ct = ct + 1
            Next
        Else
            ' In the other layout only even columns from 2 are written. For example, fldcnt = 7
            ' gives columns 2, 4 and 6.
            For cnt3 = 2 To fldcnt - 1 Step 2
                cmd = New OleDbCommand("select * from " & rvblestble & "", con)
                dr = cmd.ExecuteReader
                dr.Read()
                fname = dr.GetName(cnt3)

                cmd1 = New OleDbCommand("select * from device where Device_Name = ? ", con)
                cmd1.Parameters.AddWithValue("@Device_Name", fname)
                dr1 = cmd1.ExecuteReader

                If dr1.HasRows Then
                    dr1.Read()
                    arrow = dr1(1)
                End If
                dr1.Close()

                str6 = "<" & arrow & ">"
                sw.WriteLine(str6)

                str6 = "[" & dr.GetName(cnt3) & "]"
                sw.WriteLine(str6)
                dr.Close()
                cmd = New OleDbCommand("select * from " & rvblestble & "", con)
                dr = cmd.ExecuteReader

                Do While dr.Read
                    str6 = dr(0) & ":" & dr(cnt3)
                    sw.WriteLine(str6)
                Loop
                dr.Close()
            Next


        End If

    End Sub

    ''' <summary>
    ''' Returns the number of columns in rvblestble. FieldCount is available from the reader even
    ''' when the table has no rows.
    ''' </summary>
    Private Function functo_retfieldcntfrom_routervariablestable() As Integer
        Dim fldcnt As Integer
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader

        cmd = New OleDbCommand("select * from " & rvblestble & "", con)
        dr = cmd.ExecuteReader
        dr.Read()
        fldcnt = dr.FieldCount
        dr.Close()
        Return fldcnt

    End Function
    Private Sub save_netdgmpath(ByVal sw As StreamWriter)
        Dim str8 As String
        ' A single unmarked "netpath:" line follows the device blocks.
        str8 = "netpath:" & ndgmpath
        sw.WriteLine(str8)

    End Sub

    ''' <summary>
    ''' For each RIP device/interface pair, ordered by rip_index, writes dev_no and the device name
    ''' in angle brackets, then every remaining joined column on its own line.
    ''' </summary>
    Private Sub Saveriprouting_tblinfo(ByVal sw As StreamWriter)

        Dim dr As OleDbDataReader
        Dim str4 As String
        Dim fldcnt, cnt2 As Integer
        Dim cmd As OleDbCommand

        sw.WriteLine("<routing information>")

        cmd = New OleDbCommand("SELECT * FROM " & rdevtble & " INNER JOIN " & riptbl & " ON [" & rdevtble & "].[dev_no]=[" & riptbl & "].[ref] order by [" & riptbl & "].[rip_index] ", con)


        dr = cmd.ExecuteReader


        ' No end-of-row marker is written, so a reader must know the joined column count to split
        ' the records.
        Do While dr.Read
            fldcnt = dr.FieldCount
            cnt2 = 0
            str4 = dr(0)
            str4 = "<" & str4 & ">"
            sw.WriteLine(str4)
            str4 = dr(1)
            str4 = "<" & str4 & ">"
            sw.WriteLine(str4)
            For cnt2 = 2 To fldcnt - 1


                str4 = ""
                ' Empty values still produce a blank line, which keeps every record at the same
                ' number of lines.
                If CStr(dr(cnt2)) <> "" Then
                    str4 = dr(cnt2)


                End If
                sw.WriteLine(str4)

            Next
        Loop

        dr.Close()

    End Sub
    Private Sub saveospfrouting_tblinfo(ByVal sw As StreamWriter)

        Dim dr As OleDbDataReader
        Dim str4 As String
        Dim fldcnt, cnt2 As Integer
        Dim cmd As OleDbCommand

        sw.WriteLine("<ospf information>")

        ' The explicit list fixes 27 columns, so each row is two bracketed lines (dev_no,
        ' dev_name) followed by 25 value lines, in this order.
        cmd = New OleDbCommand("select [" & osdevtble & "].[dev_no],[" & osdevtble & "].[dev_name],[" & osiptbl & "].[nw_protocol],[" & osiptbl & "].[nwnum],[" & osiptbl & "].[int_name],[" & osiptbl & "].[ip],[" & osiptbl & "].[mask],[" & osiptbl & "].[next_hop_devname],[" & osiptbl & "].[next_hop_intname],[" & osiptbl & "].[next_hopip],[" & osiptbl & "].[next_hopmask],[" & osiptbl & "].[metric],[" & osiptbl & "].[int_status], [" & osiptbl & "].[ref],[" & osiptbl & "].[l2_isdn],[" & osiptbl & "].[l2_frame],[" & osiptbl & "].[osip_index],[" & osiptbl & "].[int_area_num],[" & osiptbl & "].[int_area_type],[" & osiptbl & "].[con_to_backbone],[" & osiptbl & "].[nxt_int_area_num],[" & osiptbl & "].[nxt_int_area_type],[" & osiptbl & "].[nxt_con_to_backbone],[" & osiptbl & "].[nat_outside_int],[" & osiptbl & "].[in_acl_num],[" & osiptbl & "].[out_acl_num],[" & osiptbl & "].[nat_inside_int] from " & osdevtble & " inner join " & osiptbl & " on [" & osdevtble & "].[dev_no] = [" & osiptbl & "].[ref] order by [" & osiptbl & "].[osip_index] ", con)


        dr = cmd.ExecuteReader

        Do While dr.Read
            fldcnt = dr.FieldCount
            cnt2 = 0
            str4 = dr(0)
            str4 = "<" & str4 & ">"
            sw.WriteLine(str4)
            str4 = dr(1)
            str4 = "<" & str4 & ">"
            sw.WriteLine(str4)
            For cnt2 = 2 To fldcnt - 1


                str4 = ""
                If CStr(dr(cnt2)) <> "" Then
                    str4 = dr(cnt2)

                End If
                sw.WriteLine(str4)

            Next
        Loop

        dr.Close()


    End Sub
    ''' <summary>
    ''' Same layout as the RIP section, using the EIGRP device and interface tables ordered by
    ''' eiip_index.
    ''' </summary>
    Private Sub save_eigrproutingtblinfo(ByVal sw As StreamWriter)

        Dim dr As OleDbDataReader
        Dim str4 As String
        Dim fldcnt, cnt2 As Integer
        Dim cmd As OleDbCommand

        sw.WriteLine("<eigrp information>")

        cmd = New OleDbCommand("SELECT * FROM " & eidevtble & " INNER JOIN " & eiiptbl & " ON [" & eidevtble & "].[dev_no]=[" & eiiptbl & "].[ref] order by [" & eiiptbl & "].[eiip_index] ", con)


        dr = cmd.ExecuteReader


        Do While dr.Read
            fldcnt = dr.FieldCount
            cnt2 = 0
            str4 = dr(0)
            str4 = "<" & str4 & ">"
            sw.WriteLine(str4)
            str4 = dr(1)
            str4 = "<" & str4 & ">"
            sw.WriteLine(str4)
            For cnt2 = 2 To fldcnt - 1


                str4 = ""
                If CStr(dr(cnt2)) <> "" Then
                    str4 = dr(cnt2)

                End If
                sw.WriteLine(str4)

            Next
        Loop

        dr.Close()
    End Sub
    Private Sub save_networkdescription(ByVal sw As StreamWriter)
        Dim str4 As String
        str4 = "<" & "description" & ">"
        sw.WriteLine(str4)
        ' The description text is written as is. Line breaks inside net_des therefore add lines
        ' before the next section.
        sw.WriteLine(net_des)

    End Sub
    ''' <summary>
    ''' Writes every column of each vlan_info row on its own line, with column 0 included, then
    ''' "EOR". Example: a row "10","Sales","" becomes four lines: 10, Sales, a blank line, EOR.
    ''' </summary>
    Private Sub save_vlaninfotofile(ByVal sw As StreamWriter)
        Dim dr As OleDbDataReader
        Dim fldcnt, cnt2 As Integer
        Dim str4 As String = ""
        Dim cmd As OleDbCommand

        sw.WriteLine("<vlan information>")
        cmd = New OleDbCommand("SELECT * FROM  vlan_info ", con)


        dr = cmd.ExecuteReader
        Do While dr.Read
            fldcnt = dr.FieldCount
            cnt2 = 0
            For cnt2 = 0 To fldcnt - 1


                str4 = ""
                If CStr(dr(cnt2)) <> "" Then
                    str4 = dr(cnt2)

                End If
                sw.WriteLine(str4)

            Next
            sw.WriteLine("EOR")

        Loop

        dr.Close()

    End Sub
    ''' <summary>
    ''' Same row-per-column plus "EOR" format as the VLAN section, for mac_addr.
    ''' </summary>
    Private Sub save_macaddtofile(ByVal sw As StreamWriter)
        Dim dr As OleDbDataReader
        Dim fldcnt, cnt2 As Integer
        Dim str4 As String
        Dim cmd As OleDbCommand

        sw.WriteLine("<mac information>")
        cmd = New OleDbCommand("SELECT * FROM  mac_addr ", con)


        dr = cmd.ExecuteReader
        Do While dr.Read
            fldcnt = dr.FieldCount
            cnt2 = 0
            For cnt2 = 0 To fldcnt - 1


                str4 = ""
                If CStr(dr(cnt2)) <> "" Then
                    str4 = dr(cnt2)

                End If
                sw.WriteLine(str4)

            Next
            sw.WriteLine("EOR")

        Loop

        dr.Close()

    End Sub
    ''' <summary>
    ''' Same format for port_security rows.
    ''' </summary>
    Private Sub save_portsecuritytblinfo(ByVal sw As StreamWriter)
        Dim dr As OleDbDataReader
        Dim fldcnt, cnt2 As Integer
        Dim str4 As String
        Dim cmd As OleDbCommand

        sw.WriteLine("<port security>")
        cmd = New OleDbCommand("SELECT * FROM  port_security ", con)


        dr = cmd.ExecuteReader
        Do While dr.Read
            fldcnt = dr.FieldCount
            cnt2 = 0
            For cnt2 = 0 To fldcnt - 1


                str4 = ""
                If CStr(dr(cnt2)) <> "" Then
                    str4 = dr(cnt2)

                End If
                sw.WriteLine(str4)

            Next
            sw.WriteLine("EOR")

        Loop

        dr.Close()

    End Sub
    ''' <summary>
    ''' The marker here is a bare "framemap" without angle brackets. Rows follow in the
    ''' "EOR"-terminated format.
    ''' </summary>
    Private Sub save_frame_maptblinfo(ByVal sw As StreamWriter)
        Dim dr As OleDbDataReader
        Dim fldcnt, cnt2 As Integer
        Dim str4 As String
        Dim cmd As OleDbCommand

        sw.WriteLine("framemap")
        cmd = New OleDbCommand("SELECT * FROM  " & frmaptble & " ", con)


        dr = cmd.ExecuteReader
        Do While dr.Read
            fldcnt = dr.FieldCount
            cnt2 = 0
            For cnt2 = 0 To fldcnt - 1


                str4 = ""
                If CStr(dr(cnt2)) <> "" Then
                    str4 = dr(cnt2)

                End If
                sw.WriteLine(str4)

            Next
            sw.WriteLine("EOR")

        Loop

        dr.Close()

    End Sub
    ''' <summary>
    ''' Bare "intdevice" marker, then int_device rows in the "EOR"-terminated format.
    ''' </summary>
    Private Sub save_int_deviceinfotofile(ByVal sw As StreamWriter)
        Dim dr As OleDbDataReader
        Dim fldcnt, cnt2 As Integer
        Dim str4 As String
        Dim cmd As OleDbCommand
        sw.WriteLine("intdevice")
        cmd = New OleDbCommand("SELECT * FROM  int_device ", con)


        dr = cmd.ExecuteReader
        Do While dr.Read
            fldcnt = dr.FieldCount
            cnt2 = 0
            For cnt2 = 0 To fldcnt - 1


                str4 = ""
                If CStr(dr(cnt2)) <> "" Then
                    str4 = dr(cnt2)

                End If
                sw.WriteLine(str4)

            Next
            sw.WriteLine("EOR")

        Loop

        dr.Close()

    End Sub
    ''' <summary>
    ''' Bare "intdet" marker, then int_det rows in the same format.
    ''' </summary>
    Private Sub save_intdetinfotofile(ByVal sw As StreamWriter)
        Dim dr As OleDbDataReader
        Dim fldcnt, cnt2 As Integer
        Dim str4 As String
        Dim cmd As OleDbCommand
        sw.WriteLine("intdet")
        cmd = New OleDbCommand("SELECT * FROM  int_det ", con)


        dr = cmd.ExecuteReader
        Do While dr.Read
            fldcnt = dr.FieldCount
            cnt2 = 0
            For cnt2 = 0 To fldcnt - 1


                str4 = ""
                If CStr(dr(cnt2)) <> "" Then
                    str4 = dr(cnt2)

                End If
                sw.WriteLine(str4)

            Next
            sw.WriteLine("EOR")

        Loop

        dr.Close()

    End Sub
    ''' <summary>
    ''' Under the "virtual link" marker, dumps every column of the OSPF device table, with each row
    ''' ending in "EOR".
    ''' </summary>
    Private Sub save_virtuallinktofile(ByVal sw As StreamWriter)
        Dim dr As OleDbDataReader
        Dim fldcnt, cnt2 As Integer
        Dim str4 As String
        Dim cmd As OleDbCommand
        sw.WriteLine("virtual link")
        cmd = New OleDbCommand("SELECT * FROM   " & osdevtble & " ", con)


        dr = cmd.ExecuteReader
        Do While dr.Read
            fldcnt = dr.FieldCount
            cnt2 = 0
            For cnt2 = 0 To fldcnt - 1


                str4 = ""
                If CStr(dr(cnt2)) <> "" Then
                    str4 = dr(cnt2)

                End If
                sw.WriteLine(str4)

            Next
            sw.WriteLine("EOR")

        Loop

        dr.Close()

    End Sub

End Class
