' Gives the user a dialog to view or load the lab named in the global lab_name. The dialog's
' buttons are enabled according to the active lab profile stored in the database, and lab details
' are read from labs-sim.txt and load_labs.txt in the application folder. Loading saves the
' previous lab's progress, closes the helper forms, resets shared globals and reads the new lab's
' path, index and type. It then passes control to the simulator routines for type CG, or opens a
' drag-and-drop or control-panel form for the other types. For simulator labs the configuration
' file is replayed into database tables: the table-name globals are set, the working tables are
' emptied, the routervariables table is rebuilt, and then each section loader runs in turn. Every
' command here runs on the shared global connection con.
Imports System.Data.OleDb
Imports System.IO
Public Class frmviewandloadlab
    ''' <summary>
    ''' Clearing gintlabind and lab_name leaves no lab selected after a cancel.
    ''' </summary>
    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        gintlabind = 0
        lab_name = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' TopMost is dropped only when the user closes the window, so closes started from code leave
    ''' it as it was.
    ''' </summary>
    Private Sub frmviewandloadlab_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Me.TopMost = False
        End If
    End Sub
    ''' <summary>
    ''' Button states come from two profile checks on the lab index looked up by name. Load needs
    ''' the lab to be enabled for the profile, and View also needs the profile's viewlab flag. The
    ''' first assignment of True to butviewlab is overridden by the inner check in both of its
    ''' cases.
    ''' </summary>
    Private Sub frmviewandloadlab_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lbllabname.Text = "Lab Exercise- " & lab_name
        ProgressBar1.Visible = False
        Dim intlabind As Integer
        ' If labs-sim.txt is missing, the lookup returns the Integer default 0, and that value is
        ' passed to the profile checks.
        intlabind = fetch_labindexfor_labname(lab_name)

        If check_labenabled(intlabind) = True Then
            butloadlab.Enabled = True
            butviewlab.Enabled = True
            If check_viewlabenabled(intlabind) = True Then
                butviewlab.Enabled = True
            Else
                butviewlab.Enabled = False
            End If
        Else
            butloadlab.Enabled = False
            butviewlab.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' An empty profile name or DefaultProfile enables every lab. Any other profile enables the lab
    ''' only if lab_conf has a row pairing this lab index with the profile's index. Both indexes are
    ''' joined into the SQL as numbers, so they need no quoting.
    ''' </summary>
    Private Function check_labenabled(ByVal intlabind As Integer) As Boolean
        If gstrlabprofile <> "" Then
            If gstrlabprofile <> "DefaultProfile" Then
                Dim intprofind As Integer
                Dim cmd As OleDbCommand
                Dim dr As OleDbDataReader
                Dim rowcnt As Integer
                ' When the profile has no lab_profconfig row, fetch_profindex yields 0, so the lab
                ' is enabled only if lab_conf holds a row with profind 0.
                intprofind = fetch_profindex()
                cmd = New OleDbCommand("select * from lab_conf where labind=" & intlabind & " and profind=" & intprofind, con)
                dr = cmd.ExecuteReader
                If dr.HasRows Then
                    check_labenabled = True
                Else
                    check_labenabled = False
                End If
                dr.Close()
            Else
                check_labenabled = True
            End If
        Else
            check_labenabled = True
        End If
    End Function
    Private Function fetch_profindex()
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim intprofind, rowcnt As Integer
        cmd = New OleDbCommand("select * from lab_profconfig where profname=?", con)
        cmd.Parameters.AddWithValue("@profname", gstrlabprofile)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            intprofind = dr.Item("profind")
        End If
        dr.Close()
        Return intprofind
    End Function
    ''' <summary>
    ''' View permission is the viewlab column of the first lab_profconfig row for the active
    ''' profile, converted to Boolean. An empty name, DefaultProfile, or a profile with no row all
    ''' allow viewing.
    ''' </summary>
    Private Function check_viewlabenabled(ByVal intlabind As Integer) As Boolean
        If gstrlabprofile <> "" Then
            If gstrlabprofile <> "DefaultProfile" Then
                Dim cmd As OleDbCommand
                Dim dr As OleDbDataReader
                Dim rowcnt As Integer
                cmd = New OleDbCommand("select * from lab_profconfig where profname=?", con)
                cmd.Parameters.AddWithValue("@profname", gstrlabprofile)
                dr = cmd.ExecuteReader
                If dr.HasRows Then
                    dr.Read()
                    check_viewlabenabled = dr.Item("viewlab")
                Else
                    check_viewlabenabled = True
                End If
                dr.Close()
            Else
                check_viewlabenabled = True
            End If
        Else
            check_viewlabenabled = True
        End If
    End Function
    ''' <summary>
    ''' Scans labs-sim.txt, remembering the latest labindex value and stopping at the labname line
    ''' whose trimmed value equals strlabname, so within each block the index must come before its
    ''' name. For example, 'labindex = 4' followed by 'labname = Subnetting' gives 4 for
    ''' 'Subnetting'. If no name matches, the last labindex read is returned; if the file is absent,
    ''' the result is 0.
    ''' </summary>
    Private Function fetch_labindexfor_labname(ByVal strlabname As String) As Integer
        Dim strpath As String = ""
        Dim filepath As String = "labs-sim.txt"
        Dim intposition, inti As Integer


        Dim fstream As FileStream
        Dim srstream As StreamReader
        Dim sep() As String
        strpath = App_path() & "\" & filepath
        If File.Exists(strpath) Then
            fstream = New FileStream(strpath, FileMode.Open, FileAccess.Read)
            srstream = New StreamReader(fstream)
            While srstream.Peek <> -1
                ' Each line is split on '=' and only the first two pieces are used. A labindex or
                ' labname line without '=' has no sep(1) and raises an exception, and a labindex
                ' value must convert to Integer.
                sep = Split(Trim(srstream.ReadLine), "=")
                sep(0) = Trim(sep(0))
                If sep(0) = "labindex" Then
                    inti = sep(1)
                ElseIf sep(0) = "labname" Then
                    If Trim(sep(1)) = strlabname Then
                        Exit While
                    End If
                End If
            End While
            srstream.Close()
            fetch_labindexfor_labname = inti
        End If

    End Function

    Private Sub butviewlab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butviewlab.Click
        view_labmanual()
    End Sub
    ''' <summary>
    ''' Reads labs-sim.txt, marks the block whose labname equals lab_name, and takes the first
    ''' labpath line that follows. That value is split on spaces, the second token is kept and its
    ''' first character is dropped. For example, 'viewer \manuals\lab4.pdf' gives
    ''' '\manuals\lab4.pdf' and then 'manuals\lab4.pdf'. A value with no space has no second token
    ''' and raises an exception.
    ''' </summary>
    Private Sub view_labmanual()
        Dim labpath As String = ""
        Dim filepath As String = "labs-sim.txt"
        Dim intposition, inti As Integer

        Dim sinext As String
        Dim fstream As FileStream
        Dim srstream As StreamReader
        Dim sep() As String
        Dim blnfoundlab As Boolean = False
        Dim finalpath As String = ""
        ' The wait cursor set here stays in place until the dialog closes at the end of this
        ' method. proctoloadconffile and viewloadlab_click both rely on this method to close the
        ' dialog.
        Me.Cursor = Cursors.WaitCursor
        labpath = App_path() & "\" & filepath
        If File.Exists(labpath) Then
            fstream = New FileStream(labpath, FileMode.Open, FileAccess.Read)
            srstream = New StreamReader(fstream)
            While srstream.Peek <> -1
                sep = Split(Trim(srstream.ReadLine), "=")
                sep(0) = Trim(sep(0))
                If sep(0) = "labname" Then
                    If Trim(sep(1)) = lab_name Then
                        blnfoundlab = True
                    End If
                ElseIf sep(0) = "labpath" Then
                    If blnfoundlab = True Then
                        finalpath = Trim(sep(1))
                        sinext = Split(finalpath, " ")(1)
                        finalpath = Mid(Trim(sinext), 2)
                        Exit While
                    End If
                End If
            End While
            srstream.Close()
        End If

        ' The dialog is closed whether or not the lab was found.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Closes and disposes the helper forms of an earlier lab, found by form name; blnisfrunning is
    ''' cleared for the four forms other than frmdraganddroptype. The loop walks an ArrayList copy
    ''' of Application.OpenForms because closing a form removes it from that collection, which would
    ''' break a live enumeration. Members are reached through late binding on Object, and any
    ''' exception is discarded.
    ''' </summary>
    Private Sub procto_closeopenedforms()
        Try
            For Each frm As Object In New System.Collections.ArrayList(Application.OpenForms)
                If frm.name = "frmipv4properties" Then
                    blnisfrunning = False
                    frm.close()
                    frm.dispose()
                End If
                If frm.name = "frmaccesspoint" Then
                    blnisfrunning = False
                    frm.close()
                    frm.dispose()
                End If

                If frm.name = "frmdhcpserver" Then
                    blnisfrunning = False
                    frm.close()
                    frm.dispose()
                End If
                If frm.name = "frmmacaddfilterlist" Then
                    blnisfrunning = False
                    frm.close()
                    frm.dispose()
                End If
                If frm.name = "frmdraganddroptype" Then
                    frm.close()
                    frm.dispose()
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Progress of the previous lab is saved, and its index is kept in gintprevlabind, before any
    ''' helper form is closed and before the per-lab globals are reset further down.
    ''' </summary>
    Private Sub butloadlab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butloadlab.Click
        Me.Cursor = Cursors.WaitCursor
        Dim labpath As String
        Dim intcount As Integer = 0
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 10000
        ProgressBar1.Value = 2

        Dim lab_status As String = ""
        save_labcompleted()
        save_labanswers()
        ' A zero gintlabind means no lab is selected, so gintprevlabind keeps its earlier value in
        ' that case.
        If gintlabind <> 0 Then
            gintprevlabind = gintlabind
        End If
        procto_closeopenedforms()

        ' This check comes after saving and closing the helper forms, so those steps have already
        ' happened when loading is refused.
        If check_networkdesigner_opened() = True Then
            MsgBox("Please close the network designer to load next lab")
            Exit Sub
        End If
        Try
            ' The main simulator window is hidden rather than closed, and exceptions from the
            ' late-bound calls are discarded.
            For Each frm As Object In Application.OpenForms
                If frm.name = "frmnetsimmain" Then
                    frm.hide()
                End If
            Next
        Catch ex As Exception
        End Try
        ' Fills the progress bar in a tight loop. intcount runs from 1 to 10001 and is capped at
        ' Maximum, so the last pass, at intfrmcnt = 10000, sets 10000 instead of an out-of-range
        ' 10001.
        For intfrmcnt = 0 To 10000
            intcount = intfrmcnt + 1
            If intcount > ProgressBar1.Maximum Then
                intcount = ProgressBar1.Maximum
            End If
            ProgressBar1.Value = intcount
        Next
        ' Per-lab globals are reset before the new lab's path is read from load_labs.txt. That
        ' path is also stored in expfilepath for the routines that follow.
        gintlabcomplete = 0
        gblnlabsuccess = False
        gblnopenexp = False
        frm_load_labs = True
        labpath = ""
        intlabattemptedcnt = 0
        strtmpuserconsolecommands = ""
        strconsoleres1 = ""
        expfilepath = ""
        labpath = functoret_labpath()
        expfilepath = labpath
        fetchlabindexfromfile()
        fetchlabtypefromtable()
        lab_status = functocheck_labattempted()

        ' A non-empty attempt status for a CG lab sends loading through lastattempted_configfile1
        ' with that status instead of loadlab_click1.
        If lab_status <> "" And gstrlabtype = "CG" Then
            ' frmroutsim is created only while mnulabmanual is set and from_exlabs is still False.
            ' Setting from_exlabs first stops later loads from opening a second instance until
            ' procto_closeroutsimform clears it.
            If mnulabmanual = True And from_exlabs = False Then
                from_exlabs = True
                Dim frmnew As New frmroutsim
                frmnew.Show()
            End If
            Me.TopMost = False
            lastattempted_configfile1(lab_status)
            Me.Cursor = Cursors.Default
            ProgressBar1.Visible = False
            Me.Close()
            Exit Sub
        Else

            If gstrlabtype = "CG" Then

                ' An empty path means load_labs.txt was missing, had no entry for the lab, or
                ' reached a blank line first. In that case only the method exits and the dialog
                ' stays open.
                If labpath <> "" Then
                    If mnulabmanual = True And from_exlabs = False Then
                        from_exlabs = True
                        Dim frmnew As New frmroutsim
                        frmnew.Show()
                    End If
                    Me.TopMost = False
                    loadlab_click1()
                    Me.Cursor = Cursors.Default
                    ProgressBar1.Visible = False
                    Me.Close()
                End If
                Exit Sub
            End If
            ' DT1, DT2, DT3 and HS share frmdraganddroptype, and CP opens
            ' frmwindowscontrolpanellabs. Both branches first close the simulator, drag-and-drop
            ' and control-panel forms. A type matching no case leaves the dialog open.
            Select Case gstrlabtype
                Case "DT1", "DT2", "DT3", "HS"
                    procto_closeroutsimform()
                    procto_closedragndropform()

                    procto_closew10labs()
                    fetchlabindexfromfile()
                    ' blnisfrunning is set back to True after the close helpers cleared it,
                    ' marking the newly opened lab form as running.
                    blnisfrunning = True
                    Dim frmnew As New frmdraganddroptype
                    frmnew.Show()
                    Me.Cursor = Cursors.Default
                    ProgressBar1.Visible = False
                    Me.Close()
                Case "CP"
                    procto_closeroutsimform()
                    procto_closedragndropform()

                    procto_closew10labs()
                    fetchlabindexfromfile()
                    blnisfrunning = True
                    Dim frmnewio As New frmwindowscontrolpanellabs
                    frmnewio.Show()
                    Me.Cursor = Cursors.Default
                    ProgressBar1.Visible = False
                    Me.Close()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Clearing frm_load_labs and from_exlabs lets a later CG load in butloadlab_Click create a
    ''' fresh frmroutsim. Exceptions raised while disposing and closing are discarded, so the caller
    ''' carries on regardless.
    ''' </summary>
    Private Sub procto_closeroutsimform()
        Try
            For Each frm As Form In Application.OpenForms
                If frm.Name = "frmroutsim" Then
                    frm_load_labs = False
                    from_exlabs = False
                    frm.Dispose()
                    frm.Close()
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Disposes any open frmdraganddroptype and clears blnisfrunning; exceptions are discarded.
    ''' </summary>
    Private Sub procto_closedragndropform()
        Try
            For Each frm As Object In Application.OpenForms
                If frm.name = "frmdraganddroptype" Then
                    blnisfrunning = False
                    frm.dispose()
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Disposes any open frmwindowscontrolpanellabs and clears blnisfrunning; exceptions are
    ''' discarded.
    ''' </summary>
    Private Sub procto_closew10labs()
        Try
            For Each frm As Object In Application.OpenForms
                If frm.name = "frmwindowscontrolpanellabs" Then
                    blnisfrunning = False
                    frm.dispose()
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns statusof_netdes from the first tempnetdes row, converted to Boolean. With no rows,
    ''' the function's default of False is returned, so loading goes ahead.
    ''' </summary>
    Private Function check_networkdesigner_opened() As Boolean
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        cmd = New OleDbCommand("select statusof_netdes from tempnetdes", con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            check_networkdesigner_opened = dr.Item(0)
        End If
        dr.Close()
    End Function
    Private Sub procto_loadnetworkdesigner()

    End Sub
    Private Sub checkforexpfilepathfolder(ByVal filepath As String)
        Dim spos As Integer = 0
        spos = InStr(1, filepath, "user_conf")
        If spos = 0 Then
            gblnopenexp = False
        ElseIf spos > 0 Then
            gblnopenexp = True
        End If
    End Sub
    ''' <summary>
    ''' Puts the console output globals back to the values that proctoloadconffile and
    ''' viewloadlab_click also assign after a load.
    ''' </summary>
    Private Sub setdefvaluesforroutsim()
        outputdisp = False
        buffer1 = ""
        response = "nill"
        moredisp = False
    End Sub
    ''' <summary>
    ''' Replays a configuration file into the simulator tables. assigndeftableto_variables must run
    ''' first, because the clearing and drop commands build table names from its globals. The
    ''' routervariables table is dropped in clearthetable_entries before insertdatato_routervartable
    ''' recreates it, since CREATE TABLE fails on an existing table. openfile and device ID
    ''' population come before the section loaders, each of which reads its own part of lab_path.
    ''' </summary>
    Private Sub proctoloadconffile(ByVal lab_path As String)
        assigndeftableto_variables()
        net_des = " "

        clearthetable_entries()
        ' The frame map table is emptied here because clearthetable_entries does not touch it.
        Dim cmd As OleDbCommand = New OleDbCommand("DELETE * from " & frmaptble, con)
        cmd.ExecuteNonQuery()
        insertdatato_routervartable()
        delcolumn()
        openfile(lab_path)
        frmroutsim.device_id_populate()
        fetchthedevusedandind()

        net_des_fromfile(lab_path)

        vlanadd_fromfile(lab_path)

        macadd_fromfile(lab_path)

        port_security_fromfile(lab_path)
        framemap_fromfile(lab_path)
        rempcswitchfrom_inttbl()
        intdev_fromfile(lab_path)

        intdet_fromfile(lab_path)
        vlink_fromfile(lab_path)
        nat_device_fromfile(lab_path)

        natmap_fromfile(lab_path)
        acclist_fromfile(lab_path)
        ExtAclistfromfile(lab_path)

        mac_add_from_fileforrouter(lab_path)
        IPv6info_fromfile(lab_path)
        DHCPinfo_fromfile(lab_path)
        bgpinfo_fromfile(lab_path)
        bgpneginfo_fromfile(lab_path)
        routeredistinfo_fromfile(lab_path)

        devcoordinates_fromconfigfile(lab_path)
        exppathfromfile(lab_path)
        natpool_fromfile(lab_path)
        frmroutsim.procto_loadethiplist_table()
        add_sw_riplist()
        fetch_netdgmpathfromlabpath(lab_path)
        outputdisp = False
        buffer1 = ""
        response = "nill"
        moredisp = False
        ' view_labmanual already closes this dialog; the console of the default frmroutsim
        ' instance then receives focus.
        view_labmanual()
        frmroutsim.txtconsole.Focus()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Empties the device, VLAN, MAC, port-security, interface and list tables and drops the
    ''' routervariables table. rvblestble must already be set and that table must exist, or DROP
    ''' TABLE raises an exception. Unlike delete_tableentries, this keeps IPV_Info and
    ''' dhcp_info_tbl.
    ''' </summary>
    Private Sub clearthetable_entries()
        Dim cmd As New OleDbCommand("DELETE * from device", con)
        Dim cmd1 As New OleDbCommand("DELETE * from vlan_info", con)
        Dim cmd2 As New OleDbCommand("DELETE * from mac_addr", con)
        Dim cmd4 As New OleDbCommand("DELETE * from port_security", con)
        Dim cmd5 As New OleDbCommand("DELETE * from int_device", con)
        Dim cmd6 As New OleDbCommand("DELETE * from int_det", con)
        Dim cmd7 As New OleDbCommand("DELETE * from eth_iplist", con)
        Dim cmd8 As New OleDbCommand("DELETE * from sw_riplist", con)
        Dim cmd9 As New OleDbCommand("DROP TABLE " & rvblestble, con)
        cmd.ExecuteNonQuery()
        cmd1.ExecuteNonQuery()
        cmd2.ExecuteNonQuery()
        cmd4.ExecuteNonQuery()
        cmd5.ExecuteNonQuery()
        cmd6.ExecuteNonQuery()
        cmd7.ExecuteNonQuery()
        cmd8.ExecuteNonQuery()
        cmd9.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Finds the path for lab_name in load_labs.txt. Once a labname line matches, the first labpath
    ''' line after it gives the trimmed path. For example, 'labname = Lab 7' followed by 'labpath =
    ''' \labs\lab7.exp' yields '\labs\lab7.exp'. A missing file or no match yields an empty string.
    ''' </summary>
    Private Function functoret_labpath() As String
        Dim labpath As String = ""
        Dim filepath As String = "load_labs.txt"
        Dim foundlabname As Boolean = False
        Dim lab_name_from_file As String
        Dim fstream As FileStream
        Dim srstream As StreamReader
        Dim sep() As String
        Dim strtmp As String
        Dim finalpath As String = ""
        labpath = App_path() & "\" & filepath
        If File.Exists(labpath) Then
            fstream = New FileStream(labpath, FileMode.Open, FileAccess.Read)
            srstream = New StreamReader(fstream)
            While srstream.Peek <> -1
                lab_name_from_file = srstream.ReadLine
                lab_name_from_file = Trim(lab_name_from_file)
                ' A blank line ends the search at once, shows a message and returns the empty
                ' line, so entries after a blank line are never reached.
                If Trim(lab_name_from_file) = "" Then
                    MsgBox("This version doesn't support this lab", MsgBoxStyle.Information)
                    srstream.Close()
                    Return lab_name_from_file
                End If
                sep = Split(lab_name_from_file, "=")
                sep(0) = Trim(sep(0))
                If sep(0) = "labname" Then
                    If Trim(sep(1)) = lab_name Then
                        foundlabname = True
                    End If
                ElseIf sep(0) = "labpath" Then
                    If foundlabname = True Then
                        sep(1) = Trim(sep(1))
                        finalpath = sep(1)
                        Exit While
                    End If
                End If
            End While
            srstream.Close()
        End If

        Return finalpath
    End Function
    ''' <summary>
    ''' Returns up to three characters after the last dot. For example, '\labs\wsconfig8.exp' gives
    ''' 'exp', 'lab.conf' gives 'con', and a path with no dot or ending in a dot gives an empty
    ''' string.
    ''' </summary>
    Private Function functoret_labpathext(ByVal lbpath As String) As String
        Dim ext As String = ""
        Dim commapos As Integer
        commapos = 0
        commapos = InStrRev(lbpath, ".")
        If commapos > 0 Then
            ext = Mid(lbpath, commapos + 1, 3)
        End If
        Return ext
    End Function
    ''' <summary>
    ''' Points every table-name global at the default tables. SQL elsewhere is built from these
    ''' names, so this must run before any clear, drop or load step.
    ''' </summary>
    Private Sub assigndeftableto_variables()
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
    ''' Does the same clearing as clearthetable_entries and also empties IPV_Info and dhcp_info_tbl;
    ''' the .exp load uses this one. The routervariables table is dropped last and must exist.
    ''' </summary>
    Private Sub delete_tableentries()
        Dim cmd As New OleDbCommand("DELETE * from device", con)
        Dim cmd1 As New OleDbCommand("DELETE * from vlan_info", con)
        Dim cmd2 As New OleDbCommand("DELETE * from mac_addr", con)
        Dim cmd4 As New OleDbCommand("DELETE * from port_security", con)
        Dim cmd5 As New OleDbCommand("DELETE * from int_device", con)
        Dim cmd6 As New OleDbCommand("DELETE * from int_det", con)
        Dim cmd7 As New OleDbCommand("DELETE * from eth_iplist", con)
        Dim cmd8 As New OleDbCommand("DELETE * from sw_riplist", con)
        Dim cmd9 As New OleDbCommand("delete * from IPV_Info", con)
        Dim cmd10 As New OleDbCommand("delete * from dhcp_info_tbl", con)
        cmd.ExecuteNonQuery()
        cmd1.ExecuteNonQuery()
        cmd2.ExecuteNonQuery()
        cmd4.ExecuteNonQuery()
        cmd5.ExecuteNonQuery()
        cmd6.ExecuteNonQuery()
        cmd7.ExecuteNonQuery()
        cmd8.ExecuteNonQuery()
        cmd9.ExecuteNonQuery()
        cmd10.ExecuteNonQuery()
        Dim cmd16 As New OleDbCommand("DROP TABLE " & rvblestble, con)
        cmd16.ExecuteNonQuery()
        cmd16.Dispose()
    End Sub
    ''' <summary>
    ''' Recreates the routervariables table with a single text column and copies every
    ''' Config_Variable from config_template into it, one parameterised INSERT per row. The table
    ''' must not already exist. The reader stays open while the inserts run on the same connection.
    ''' </summary>
    Private Sub insertdatato_routervartable()
        Dim cmd As New OleDbCommand("CREATE TABLE " & rvblestble & " (Config_Variable TEXT)", con)
        cmd.ExecuteNonQuery()
        Dim strdefconfigvar As String
        Dim cmd15 As New OleDbCommand("SELECT Config_Variable " & _
                 "FROM config_template  ", con)
        Dim dr19 As OleDbDataReader = cmd15.ExecuteReader()
        While dr19.Read
            strdefconfigvar = dr19(0)
            Dim cmd16 As New OleDbCommand("INSERT INTO " & rvblestble & " " & _
                                          "(Config_Variable) " & _
                                          "VALUES " & _
                                          "(?)", con)
            cmd16.Parameters.AddWithValue("@Config_Variable", strdefconfigvar)
            cmd16.ExecuteNonQuery()
        End While
        dr19.Close()
    End Sub

    ''' <summary>
    ''' Loads BGP interface rows from an .exp file. Lines are skipped up to '&lt;bgp
    ''' information&gt;'. In that section, a '&lt;n&gt;' line starts a device number, a device-tag
    ''' line registers the device, and plain lines are values collected column by column. The
    ''' collected values are inserted as one row when the next marker or '&lt;switchmacaddress&gt;'
    ''' arrives. If the marker line is never found, the section loop does not run.
    ''' </summary>
    Private Sub bgptableinfo_fromfile(ByVal fname As String)
        Dim sep() As String
        Dim strgmpath As String
        Dim fstream As FileStream
        Dim srstream As StreamReader
        Dim rg As String = ""
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim rcnt, i, totcnt As Integer
        Dim tmpcomm As String = ""
        Dim devname() As String
        Dim colstring As String = ""
        Dim devnamenum As String = ""
        Dim tmpstrinput As String = ""
        Dim strdevno As String = ""

        If File.Exists(fname) Then
            fstream = New FileStream(fname, FileMode.Open, FileAccess.Read)
            srstream = New StreamReader(fstream)

            While srstream.Peek <> -1
                rg = srstream.ReadLine
                rg = Trim(rg)
                If rg = "<bgp information>" Then
                    Exit While
                End If
            End While
            Dim devno As String
            devno = ""
            Dim intfnameopt As String

            intfnameopt = ""
            cmd = New OleDbCommand("select * from " & bgpiptbl, con)
            dr = cmd.ExecuteReader
            dr.Read()
            ' The column names and types come from the reader's schema. devname(i) holds the .NET
            ' type name of column i and is indexed by the same rcnt that counts values.
            totcnt = (dr.FieldCount - 1)
            ReDim devname(totcnt)
            For i = 0 To totcnt
                intfnameopt = intfnameopt & dr.GetName(i) & ","
                devname(i) = dr.GetFieldType(i).ToString
            Next
            dr.Close()

            ' Drops the trailing comma, so 'a,b,' becomes 'a,b' for the INSERT column list.
            intfnameopt = Strings.Left(intfnameopt, Len(intfnameopt) - 1)
            rcnt = 0

            While srstream.Peek <> -1
                rg = srstream.ReadLine
                rg = Trim(rg)

                ' Reaching '<switchmacaddress>' with values pending inserts the last row and ends
                ' the section.
                If rg = "<switchmacaddress>" And Trim(tmpstrinput) <> "" Then
                    tmpstrinput = Strings.Left(tmpstrinput, Len(tmpstrinput) - 1)
                    Dim cmd3 As New OleDbCommand("insert into " & bgpiptbl & "(" & intfnameopt & ") values(" & tmpstrinput & ")", con)
                    cmd3.ExecuteNonQuery()
                    tmpstrinput = ""
                    rcnt = 0
                    Exit While
                End If


                ' Or combines the InStr positions bitwise, so the result is zero only when none of
                ' the five device prefixes occurs in the line.
                If (InStr(rg, "<R") Or InStr(rg, "<PC") Or InStr(rg, "<SW") Or InStr(rg, "<WS") Or InStr(rg, "<2950")) = 0 Then

                    ' Any other tag is read as a device-number marker. A pending row for the
                    ' previous number is inserted first, and rcnt goes back to the first column.
                    If InStr(rg, "<") > 0 Then
                        If Trim(tmpstrinput) <> "" Then
                            tmpstrinput = Strings.Left(tmpstrinput, Len(tmpstrinput) - 1)

                            Dim cmd3 As New OleDbCommand("insert into " & bgpiptbl & "(" & intfnameopt & ") values(" & tmpstrinput & ")", con)
                            cmd3.ExecuteNonQuery()
                            rcnt = 0
                            ' The text between "<" and ">" is taken, so "<3>" gives "3" and
                            ' "<12>" gives "12".
                            devnamenum = Split(Mid(rg, 2), ">")(0) & ","
                            strdevno = devnamenum


                            strdevno = Strings.Left(strdevno, Len(strdevno) - 1)
                            tmpstrinput = ""
                        Else
                            devnamenum = Split(Mid(rg, 2), ">")(0) & ","
                            strdevno = devnamenum


                            strdevno = Strings.Left(strdevno, Len(strdevno) - 1)
                        End If

                    Else
                        ' Each value is formatted by configstr according to its column's type,
                        ' then appended with a comma to the VALUES list.
                        colstring = configstr(rg, devname(rcnt))
                        tmpstrinput = tmpstrinput & colstring & ","
                        rcnt = rcnt + 1
                    End If
                Else
                    ' A device tag has its brackets stripped and is appended to the pending
                    ' number. After '<3>', the tag '<R1>' makes devnamenum "3,'R1'", which is
                    ' inserted into the bgp device table only if no row already has dev_no 3.
                    cmd = New OleDbCommand("select * from " & bgpdevtbl & " where dev_no = " & strdevno & " ", con)
                    dr = cmd.ExecuteReader()

                    rg = Strings.Left(rg, Len(rg) - 1)
                    rg = Strings.Right(rg, Len(rg) - 1)
                    devnamenum = devnamenum & "'" & rg & "'"

                    If Not dr.HasRows Then
                        Dim cmd2 As New OleDbCommand("INSERT INTO " & bgpdevtbl & " (dev_no,dev_name) VALUES (" & devnamenum & ")", con)
                        cmd2.ExecuteNonQuery()
                        devnamenum = ""
                    End If
                    dr.Close()
                End If
            End While
            srstream.Close()
        End If
        ' Next-hop details are filled in after the whole section has been read, and also when the
        ' file does not exist.
        procto_addnexthopdet()


    End Sub
    ''' <summary>
    ''' Joins the bgp device and interface tables. For each row whose ordinals 7 and 8 are not 'UA',
    ''' it looks up the address and mask of the interface named by ordinal 8 on the device named by
    ''' ordinal 7. The result goes into next_hopip and next_hopmask of the row's own interface,
    ''' taken from ordinal 4 with ref from ordinal 0. Empty values are stored as 'UA', and a lookup
    ''' with no match leaves the row unchanged. These ordinals depend on the joined column order of
    ''' the two tables.
    ''' </summary>
    Private Sub procto_addnexthopdet()
        Dim cmd As OleDbCommand
        Dim cmd2 As OleDbCommand
        Dim cmd3 As OleDbCommand
        Dim dr As OleDbDataReader
        Dim dr2, dr3 As OleDbDataReader
        Dim strint, strtemp2, strtemp3 As String
        Dim intref As Integer
        Dim sip, sm As String


        cmd = New OleDbCommand("SELECT * " & _
                               "FROM " & bgpdevtbl & " INNER JOIN " & bgpiptbl & " ON [" & bgpdevtbl & "].[dev_no]=[" & bgpiptbl & "].[ref] ", con)
        dr = cmd.ExecuteReader()
        While dr.Read()
            If dr(7) <> "UA" And dr(8) <> "UA" Then
                intref = dr(0)
                strint = dr(4)
                strtemp2 = dr(7)
                strtemp3 = dr(8)
                cmd2 = New OleDbCommand("SELECT [" & bgpiptbl & "].[ip_add],[" & bgpiptbl & "].[mask_add] " & _
                               "FROM " & bgpdevtbl & " INNER JOIN " & bgpiptbl & " ON [" & bgpdevtbl & "].[dev_no]=[" & bgpiptbl & "].[ref] " & _
                               "where [" & bgpdevtbl & "].[dev_name] = ? and [" & bgpiptbl & "].[int_name] = ? ", con)
                cmd2.Parameters.AddWithValue("@dev_name", strtemp2)
                cmd2.Parameters.AddWithValue("@int_name", strtemp3)
                dr2 = cmd2.ExecuteReader()
                If dr2.HasRows Then
                    dr2.Read()

                    sip = dr2(0)
                    sm = dr2(1)
                    If sip = "" Then
                        sip = "UA"
                    End If
                    If sm = "" Then
                        sm = "UA"
                    End If
                    cmd3 = New OleDbCommand("UPDATE " & bgpiptbl & " SET next_hopip  = ?,next_hopmask  = ? " & _
                                             "WHERE int_name = ? and ref = " & intref, con)
                    cmd3.Parameters.AddWithValue("@next_hopip", sip)
                    cmd3.Parameters.AddWithValue("@next_hopmask", sm)
                    cmd3.Parameters.AddWithValue("@int_name", strint)
                    cmd3.ExecuteNonQuery()
                End If
                dr2.Close()
            End If
        End While
        dr.Close()
    End Sub
    ''' <summary>
    ''' Loads the lab's .exp or .con configuration into the simulator tables. Before App_path is
    ''' prepended to the relative path, four listed labs are caught and only have their manual
    ''' opened. An .exp file is replayed step by step, advancing the progress bar by 10 after each
    ''' step, from 10 up to 190 against a Maximum of 200. A .con file goes to proctoloadconffile. A
    ''' missing path or file shows a failure message and leaves the dialog open.
    ''' </summary>
    Private Sub viewloadlab_click()
        Dim exptitle As String
        Dim labpath As String = ""
        Dim intcount As Integer = 10
        gblnopenexp = False
        If mnulabmanual = True And from_exlabs = False Then
            from_exlabs = True
            Dim frmnew As New frmroutsim
            frmnew.Show()
        End If
        frm_load_labs = True
        exptitle = ""
        expfilepath = ""
        exptitle = functoret_labpath()
        expfilepath = exptitle
        If exptitle <> "" Then
            ProgressBar1.Visible = True
            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = 200

            If exptitle = "\labs\wsconfig8.exp" Or _
                exptitle = "\labs\wsconfig9.exp" Or _
                exptitle = "\labs\wsconfig10.exp" Or _
                exptitle = "\labs\accpoint_config4.exp" Then
                butloadlab.Enabled = False
                view_labmanual()
                Me.Close()
                Exit Sub
            End If
            Dim sext As String
            sext = functoret_labpathext(exptitle)
            ' The extension is taken from the relative path before App_path is prepended.
            exptitle = App_path() & exptitle
            If File.Exists(exptitle) Then
                If sext = "exp" Then
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    current_configfile = exptitle
                    Call assigndeftableto_variables()
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    Call delete_tableentries()
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    ' The shared arrays are cut back to one element, discarding any earlier lab's
                    ' data before the file is parsed.
                    ReDim ipaddarr(0)
                    ReDim redist_prot(0)
                    Call insertdatato_routervartable()
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    Call delcolumn()
                    Call openfile(exptitle)

                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    fetch_netdesfromfile(exptitle)
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    subint_fromfile(exptitle)
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    switchmacaddr_fromfile(exptitle)
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    devcoordinates_fromfile(exptitle)
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    devconntype_fromfile(exptitle)
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    bgptableinfo_fromfile(exptitle)
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    fetch_netdgmpathfromlabpath(exptitle)
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    fetchthedevusedandind()
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    updateintstatefor_pc()
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    populate_arptable()
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    rempcswitchfrom_inttbl()
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    frmroutsim.procto_loadethiplist_table()
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                    add_sw_riplist()
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10


                    outputdisp = False
                    buffer1 = ""
                    response = "nill"
                    moredisp = False
                    ' view_labmanual closes this dialog, and the success message below is still
                    ' shown afterwards.
                    view_labmanual()
                    setdefvaluesforroutsim()
                    ProgressBar1.Value = intcount
                    intcount = intcount + 10

                ElseIf sext = "con" Then
                    proctoloadconffile(exptitle)
                End If
            Else
                MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure")
                Exit Sub
            End If
        Else
            MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure")
            Exit Sub
        End If
        MsgBox("Lab has been Successfully loaded into the Simulator", MsgBoxStyle.OkOnly, "Load Lab Success")
        ProgressBar1.Visible = False
        Me.Close()
    End Sub
 
End Class
