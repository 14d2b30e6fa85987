Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the simulator's database state from a saved user configuration file named by
    ''' strconfigfilename, relative to the user_conf folder under the application path. It clears
    ''' the working tables and recreates the router variables. It then calls one loader per section
    ''' of the file in a fixed order, each given the same path, and finally rebuilds the interface
    ''' lists and redraws the network diagram. Nothing runs while blnisfrunning is True; the user is
    ''' told to close open forms instead.
    ''' </summary>
    Public Sub lastattempted_configfile(ByVal strconfigfilename As String)
        strconfigfilename = App_path() & "\user_conf\" & strconfigfilename
        ' nprogress starts at 10 and every step below adds 10. The 29 increments in this method
        ' end at exactly 10 + 290 = 300, the bar's Maximum, so adding another step without raising
        ' Maximum makes the Value assignment throw ArgumentOutOfRangeException.
        Dim nprogress As Integer = 10

        If blnisfrunning = False Then

            If strconfigfilename <> "" Then

                ProgressBar1.Visible = True

                Me.ProgressBar1.Minimum = 0
                Me.ProgressBar1.Maximum = 300
                Me.ProgressBar1.Value = nprogress

                ' This call comes before the DELETE below, which reads frmaptble as it stands
                ' after this call and clearthetable_entries.
                assigntblnameto_variable()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                ' net_des is emptied here, well before net_des_fromfile reads the file further
                ' down.
                net_des = ""

                clearthetable_entries()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                Dim command1 As OleDb.OleDbCommand
                command1 = New OleDb.OleDbCommand(" DELETE * from " & frmaptble, con)
                command1.ExecuteNonQuery()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                insertinto_routervariablestable()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                delcolumn()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                ' openfile reads the configuration before device_id_populate and
                ' fetchthedevusedandind, and before every section loader below.
                openfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                device_id_populate()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                fetchthedevusedandind()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                net_des_fromfile(strconfigfilename)

                vlanadd_fromfile(strconfigfilename) '22_11
                macadd_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress


                port_security_fromfile(strconfigfilename)
                framemap_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                ' rempcswitchfrom_inttbl runs after the vlan, MAC, port security and frame map
                ' sections are loaded, and before the interface device and detail sections are
                ' read.
                rempcswitchfrom_inttbl()

                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                intdev_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                intdet_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                vlink_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                nat_device_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                natmap_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                acclist_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                ExtAclistfromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                mac_add_from_fileforrouter(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                IPv6info_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                DHCPinfo_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                ' These two increments in a row, with no load between them, still count toward the
                ' 300 total.
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                routeredistinfo_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                devcoordinates_fromconfigfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                eigrpasnum_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                deviceconntype_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                exppathfromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                natpool_fromfile(strconfigfilename)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                ' None of the PC, access point and DHCP server loaders below advance the bar,
                ' which already reads 300 after natpool_fromfile.
                pcipv4propfromfile(strconfigfilename)
                pcipv4wirelesspropfromfile(strconfigfilename)
                accpointautoconfdhcpfromfile(strconfigfilename)
                accpointstaticipfromfile(strconfigfilename)
                accpointwirelessfromfile(strconfigfilename)
                dhcpserverparametersfromfile(strconfigfilename)
                dhcpserveruserloginfromfile(strconfigfilename)
                accpointmacfilterfromfile(strconfigfilename)
                ' procto_loadethiplist_table runs before add_sw_riplist, once every section has
                ' been read, in the same order as the lab loading paths.
                procto_loadethiplist_table()
                add_sw_riplist()
            End If
            ' The diagram is reloaded and the bar hidden whenever no form is running, even when
            ' the inner block was skipped.
            proctoloadnetdgm()
            txtconsole.Focus()
            ProgressBar1.Visible = False
        Else
            MsgBox("Please close all the opened forms", vbOKOnly)
        End If

    End Sub
    ''' <summary>
    ''' Shows an open dialog for .con files, starting in the user_conf folder, and returns the full
    ''' chosen path. The result is an empty string when the dialog is cancelled or the typed name
    ''' does not exist, so callers test for "" rather than catching an exception.
    ''' </summary>
    Private Function fetch_configuration_filename() As String
        Dim OpenFileDialog As New OpenFileDialog
        Dim configfilestr_name As String = ""
        OpenFileDialog.Title = "Load Config File"
        OpenFileDialog.Filter = "conf files (*.con)|*.con"
        OpenFileDialog.DefaultExt = ".con"
        OpenFileDialog.InitialDirectory = App_path() & "\user_conf\"
        ' A name that is not there loads nothing. The dialog's own message for it is left out:
        ' under Mono that box throws at an "i" key and ends the program.
        OpenFileDialog.CheckFileExists = False

        ' AndAlso means File.Exists is checked only after the user pressed OK.
        If OpenFileDialog.ShowDialog = DialogResult.OK AndAlso File.Exists(OpenFileDialog.FileName) Then
            configfilestr_name = OpenFileDialog.FileName

        End If
        Return configfilestr_name
    End Function
    ''' <summary>
    ''' Opens the lab manual only when no other form is running and mnulabmanual is False.
    ''' checkforadobereader_toopenthemanual sets mnulabmanual True when it shows the manual, so a
    ''' second click does not open another copy. from_exlabs is set True whether or not the manual
    ''' opened.
    ''' </summary>
    Private Sub cmdlabmanual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'if adobe reader is installed then open labmanual
        If blnisfrunning = False Then

            If mnulabmanual = False Then
                'call the function to check reg entry
                checkforadobereader_toopenthemanual()
                from_exlabs = True
            End If
        Else
            MsgBox("Please close the opened form before running lab manual")
        End If

    End Sub
    ''' <summary>
    ''' Treats Acrobat Reader as installed when HKLM\Software\Adobe\Acrobat Reader has at least one
    ''' subkey; only the first subkey is opened, and the loop leaves after it. When installed, it
    ''' marks the manual open and shows frmlabs; otherwise it offers to open the Reader download
    ''' page through explorer.exe.
    ''' </summary>
    Private Sub checkforadobereader_toopenthemanual()
        Dim subkey, sk As RegistryKey
        Dim blnchk As Boolean = False
        Dim swkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software")
        subkey = swkey.OpenSubKey("Adobe")
        If subkey IsNot Nothing Then
            sk = subkey.OpenSubKey("Acrobat Reader")
            If sk IsNot Nothing Then
                For Each sName In sk.GetSubKeyNames
                    Dim regkey As RegistryKey = sk.OpenSubKey(sName & "\InstallPath", False)
                    Dim path As String = regkey.GetValue("")

                    blnchk = True
                    regkey.Close()
                    sk.Close()
                    subkey.Close()
                    Exit For
                Next
                sk.Close()
            Else
                blnchk = False
            End If
            subkey.Close()
        Else
            blnchk = False
        End If
        swkey.Close()

        If blnchk Then
            mnulabmanual = True
            Dim fnewfrmlabm As New frmlabs
            fnewfrmlabm.Show()
        Else

            MsgBox("Acrobat Reader is not installed")
            Dim pntval As MsgBoxResult = MsgBox("Do you want to install?", vbYesNo)
            If pntval = vbYes Then
                ' Shell starts explorer.exe with the download address as its argument and returns
                ' without waiting.
                Shell("explorer.exe http://get.adobe.com/reader/", AppWinStyle.NormalFocus)
            End If
        End If
    End Sub
    Private Sub checkforexpfilepathfolder(ByVal filepath As String)
        Dim searchstr As String = "user_conf"
        Dim srchint As Integer
        srchint = InStr(1, filepath, searchstr)
        If srchint = 0 Then
            gblnopenexp = False
        ElseIf srchint > 0 Then
            gblnopenexp = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads the currently selected lab from its file to restart it: the attempt and completion
    ''' counters are zeroed, the working tables are rebuilt from the default tables, and every
    ''' section of the lab file is read again. Unlike loadlab_click, it leaves the lab answers and
    ''' strconsoleres1 as they are, shows no success message, and ends by writing the start banner
    ''' to the console. Both paths show "Not able to find the Lab Path" when the path is empty or
    ''' the file is absent.
    ''' </summary>
    Public Sub proctoreset_defvalues()
        Dim nprogress As Integer = 10

        gintlabcomplete = 0
        gblnlabsuccess = False
        intlabattemptedcnt = 0


        ' Only six steps of 10 run in this method, so the bar stops at 70 of 300 before it is
        ' hidden.
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 300
        ProgressBar1.Value = nprogress
        gblnopenexp = False '23_07
        frm_load_labs = True '11_10
        Dim lbpath As String = ""
        expfilepath = "" '23_07 settin expfilepath to blank
        ' functoret_labpath is called before fetchlabindexfromfile, and expfilepath receives the
        ' path as returned, before App_path() is prepended.
        lbpath = functoret_labpath()
        fetchlabindexfromfile()
        expfilepath = lbpath '23_07
        If lbpath <> "" Then

            functoret_labpathext(lbpath)
            ' App_path() is joined with no separator added, so the returned lab path must begin
            ' with its own backslash.
            lbpath = App_path() & lbpath
            If File.Exists(lbpath) Then

                ProgressBar1.Visible = True
                current_configfile = lbpath

                ' Must run before delete_tableentries and insertdatato_routervartable, which use
                ' rvblestble, and before the loaders that build queries from the other table name
                ' fields.
                assigndeftableto_variables()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                ' delete_tableentries drops the router variables table, so
                ' insertdatato_routervartable has to follow and recreate it before delcolumn runs.
                delete_tableentries()
                ' ReDim without Preserve leaves each array with a single empty element, discarding
                ' data from the previous lab.
                ReDim ipaddarr(0)
                ReDim redist_prot(0)
                insertdatato_routervartable()
                delcolumn()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                openfile(lbpath)
                fetch_netdesfromfile(lbpath)

                subint_fromfile(lbpath)
                switchmacaddr_fromfile(lbpath)
                devcoordinates_fromfile(lbpath)
                devconntype_fromfile(lbpath)
                pcipv4prop_fomfile(lbpath)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                pcipv4wirelessprop_fromfile(lbpath)
                accpointautoconfdhcp_fromfile(lbpath)
                accpointstaticip_fromfile(lbpath)
                accpointwirelessconf_fromfile(lbpath)
                dhcpserverparameters_fromfile(lbpath)
                dhcpuserlogin_fromfile(lbpath)
                accpointmacfilter_fromfile(lbpath)
                ' bgptableinfo_fromfile also fills in the next-hop columns once its rows are
                ' inserted.
                bgptableinfo_fromfile(lbpath)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                fetch_netdgmpathfromlabpath(lbpath)

                ' fetchthedevusedandind and the interface state, ARP and list builders run only
                ' after every section has been read from the file.
                fetchthedevusedandind()

                updateintstatefor_pc()
                populate_arptable()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                rempcswitchfrom_inttbl()
                'add_sw_riplist Table
                procto_loadethiplist_table()
                add_sw_riplist()
                setdefvaluesforroutsim_afterreset()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                ProgressBar1.Visible = False
            Else
                MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure")
            End If
        Else
            MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure")
        End If
        ' The step counter follows the reset at once. The default instance, which the Labs tree
        ' resets when no simulator is open, is never shown and has no step boxes.
        If Visible Then proctocheckfor_labcompletion()
    End Sub
    ''' <summary>
    ''' Loads the selected lab into the simulator for a fresh start. It follows the same table
    ''' rebuild and file reading order as proctoreset_defvalues. It also clears strconsoleres1 and
    ''' resets the stored lab answers through update_labanswers_todef, leaves intlabattemptedcnt
    ''' untouched, and ends with setdefvaluesforroutsim, which confirms success and opens the lab
    ''' manual.
    ''' </summary>
    Public Sub loadlab_click()
        Dim nprogress As Integer = 10

        gintlabcomplete = 0
        gblnlabsuccess = False
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 300
        ProgressBar1.Value = nprogress
        gblnopenexp = False '23_07
        frm_load_labs = True '11_10
        Dim lbpath As String = ""
        expfilepath = "" '23_07 settin expfilepath to blank
        strconsoleres1 = ""
        lbpath = functoret_labpath()
        fetchlabindexfromfile()
        expfilepath = lbpath '23_07
        If lbpath <> "" Then

            functoret_labpathext(lbpath)
            lbpath = App_path() & lbpath
            If File.Exists(lbpath) Then

                ProgressBar1.Visible = True
                current_configfile = lbpath
                assigndeftableto_variables()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                delete_tableentries()
                ' update_labanswers_todef runs between emptying the tables and recreating the
                ' router variables table; proctoreset_defvalues skips this step.
                update_labanswers_todef()
                ReDim ipaddarr(0)
                ReDim redist_prot(0)
                insertdatato_routervartable()
                delcolumn()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress

                openfile(lbpath)
                fetch_netdesfromfile(lbpath)

                subint_fromfile(lbpath)
                switchmacaddr_fromfile(lbpath)
                devcoordinates_fromfile(lbpath)
                devconntype_fromfile(lbpath)
                pcipv4prop_fomfile(lbpath)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                pcipv4wirelessprop_fromfile(lbpath)
                accpointautoconfdhcp_fromfile(lbpath)
                accpointstaticip_fromfile(lbpath)
                accpointwirelessconf_fromfile(lbpath)
                dhcpserverparameters_fromfile(lbpath)
                dhcpuserlogin_fromfile(lbpath)
                accpointmacfilter_fromfile(lbpath)
                bgptableinfo_fromfile(lbpath)
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                fetch_netdgmpathfromlabpath(lbpath)

                fetchthedevusedandind()

                updateintstatefor_pc()
                populate_arptable()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                rempcswitchfrom_inttbl()
                'add_sw_riplist Table
                procto_loadethiplist_table()
                add_sw_riplist()
                setdefvaluesforroutsim()
                nprogress = nprogress + 10
                ProgressBar1.Value = nprogress
                ProgressBar1.Visible = False
            Else
                MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure")
            End If
        Else
            MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure")
        End If
    End Sub
    Private Sub procto_loadnetworkdesigner()
    End Sub
    ''' <summary>
    ''' Returns up to three characters after the last dot in lbpath, or "" when there is no dot.
    ''' Examples: "\labs\lab1.con" gives "con"; "lab.conf" also gives "con", since Mid takes only
    ''' three; "a.b\lab" gives "b\l", because the last dot need not belong to the file name.
    ''' </summary>
    Private Function functoret_labpathext(ByVal lbpath As String) As String

        Dim strspath As String = ""
        Dim intspath As Integer
        intspath = InStrRev(lbpath, ".")
        If intspath > 0 Then
            strspath = Mid(lbpath, intspath + 1, 3)
        End If

        Return strspath
    End Function
 
    ''' <summary>
    ''' Finishes a lab load. It clears the console paging state, records the loaded lab path in
    ''' prev_expfilepath, and shows the success message before the network diagram loads. It then
    ''' makes the console editable and focused, and turns off TopMost before view_labmanual is
    ''' called.
    ''' </summary>
    Private Sub setdefvaluesforroutsim()
        outputdisp = False
        buffer1 = ""
        ' response is reset to the literal "nill", not to an empty string.
        response = "nill"
        moredisp = False
        ' prev_expfilepath takes expfilepath as the caller set it, which is the lab path before
        ' App_path() was prepended.
        prev_expfilepath = expfilepath
        MsgBox("Lab has been Successfully loaded into the Simulator", vbOKOnly, "Load Lab Success")

        proctoloadnetdgm() 'the network diagram is loaded here

        startpmt = True
        txtconsole.Focus()
        txtconsole.ReadOnly = False
        strconsoleres1 = "" 'Set to blank is to avoid the firstrun theeme even after quiting the lab.

        If Me.TopMost Then
            Me.TopMost = False
        End If
        view_labmanual()
    End Sub
    ''' <summary>
    ''' Performs the same reset of console state, prev_expfilepath and diagram as
    ''' setdefvaluesforroutsim, but without the success message, startpmt or the lab manual, and it
    ''' always clears strconsoleres1 and TopMost.
    ''' </summary>
    Private Sub setdefvaluesforroutsim2()
        outputdisp = False
        strconsoleres1 = ""
        buffer1 = ""
        response = "nill"
        moredisp = False
        prev_expfilepath = expfilepath
        Me.TopMost = False
        proctoloadnetdgm()
        txtconsole.Focus()
        txtconsole.ReadOnly = False
        If Me.TopMost Then
            Me.TopMost = False
        End If
    End Sub
    ''' <summary>
    ''' Used after a reset. Instead of a success message, it replaces the console text with a short
    ''' notice ending in a prompt to press Enter, and it sets startpmt True.
    ''' </summary>
    Private Sub setdefvaluesforroutsim_afterreset()
        outputdisp = False
        buffer1 = ""
        response = "nill"
        moredisp = False
        prev_expfilepath = expfilepath
        proctoloadnetdgm()

        txtconsole.Text = ""
        ' Placing the caret at 0 and assigning SelectedText inserts the banner into the box that
        ' was just emptied.
        txtconsole.SelectionStart = 0
        txtconsole.SelectedText = "       The lab simulator is a " & vbCrLf & "software-based tool provided for" & vbCrLf & "learning purpose." & vbCrLf & vbCrLf & "      Press ""Enter"" to start"

        startpmt = True
        txtconsole.Focus()
        txtconsole.ReadOnly = False

    End Sub
    ''' <summary>
    ''' Loads the BGP section of a lab file into the tables named by bgpdevtbl and bgpiptbl. The
    ''' file is scanned to the "&lt;bgp information&gt;" line; if that line is missing, the first
    ''' loop consumes the whole file and nothing is inserted. Inside the section, a numeric tag line
    ''' sets the current device number, a device tag line such as "&lt;R1&gt;" records that device
    ''' by name, and plain lines are column values in table order. procto_addnexthopdet runs
    ''' afterwards even when the file is absent.
    ''' </summary>
    Private Sub bgptableinfo_fromfile(ByVal fname As String)
        Dim obj As OleDb.OleDbCommand
        Dim strsql As String
        Dim reader As OleDb.OleDbDataReader
        Dim tempstr As String
        Dim tempstr2 As String
        Dim fieldstr As String = ""
        Dim strconfig_infofromfile() As String
        Dim inttblnum As Integer
        Dim var As String
        Dim tbldatacnt As Integer '06_11
        Dim userdeststr As String
        Dim devdatastring As String = ""
        If File.Exists(fname) Then
            Dim fs As New FileStream(fname, FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fs)
            Try

                Do While sr.Peek <> -1
                    var = sr.ReadLine()
                    var = Trim(var)
                    If var = "<bgp information>" Then
                        Exit Do
                    End If
                Loop

                tempstr2 = ""
                tempstr = ""

                strsql = "select * from " & bgpiptbl
                obj = New OleDb.OleDbCommand(strsql, con)
                reader = obj.ExecuteReader

                ' The column names and types come from the reader's schema, so the column list and
                ' types are built even when the table holds no rows.
                reader.Read()
                Dim count As Integer = reader.FieldCount - 1
                ReDim strconfig_infofromfile(count)
                For inttblnum = 0 To count
                    tempstr = tempstr & reader.GetName(inttblnum) & ","
                    ' strconfig_infofromfile(i) holds the .NET type name of column i, which
                    ' configstr uses to format the i-th value line of each row.
                    strconfig_infofromfile(inttblnum) = reader.GetFieldType(inttblnum).ToString
                Next
                reader.Close()

                ' Drops the trailing comma, turning "a,b,c," into "a,b,c".
                tempstr = Microsoft.VisualBasic.Left(tempstr, Len(tempstr) - 1)
                tbldatacnt = 0 '06_11
                Do While sr.Peek <> -1
                    var = sr.ReadLine()
                    var = Trim(var) 'triming the var
                    ' When values are pending, reaching "<switchmacaddress>" writes the last
                    ' collected row and ends the section.
                    If var = "<switchmacaddress>" And Trim(fieldstr) <> "" Then
                        fieldstr = Microsoft.VisualBasic.Left(fieldstr, Len(fieldstr) - 1)
                        obj = New OleDb.OleDbCommand("insert into " & bgpiptbl & "(" & tempstr & ") values(" & fieldstr & ")", con)
                        obj.ExecuteNonQuery()

                        fieldstr = "" '06_11
                        tbldatacnt = 0 '05_1
                        Exit Do
                    ElseIf (InStr(var, "<R") Or InStr(var, "<PC") Or InStr(var, "<SW") Or InStr(var, "<WS") Or InStr(var, "<2950")) = 0 Then

                        ' A tag line such as "<3>" first writes any row collected so far. It then
                        ' takes the text between "<" and ">" as the current device number, so
                        ' devdatastring becomes "3," and tempstr2 becomes "3".
                        If InStr(var, "<") > 0 Then '02_11 '05_12
                            If Trim(fieldstr) <> "" Then
                                fieldstr = Microsoft.VisualBasic.Left(fieldstr, Len(fieldstr) - 1)
                                obj = New OleDb.OleDbCommand("insert into " & bgpiptbl & "(" & tempstr & ") values(" & fieldstr & ")", con)
                                obj.ExecuteNonQuery()

                                tbldatacnt = 0
                                devdatastring = Split(Mid(var, 2), ">")(0) & ","
                                tempstr2 = devdatastring
                                tempstr2 = Microsoft.VisualBasic.Left(tempstr2, Len(tempstr2) - 1)
                                fieldstr = ""
                            Else
                                devdatastring = Split(Mid(var, 2), ">")(0) & ","
                                tempstr2 = devdatastring
                                tempstr2 = Microsoft.VisualBasic.Left(tempstr2, Len(tempstr2) - 1)
                            End If
                        Else
                            ' tbldatacnt picks the column type for this value and restarts at 0
                            ' only when a row is written, so value lines must follow the table's
                            ' column order.
                            userdeststr = configstr(var, strconfig_infofromfile(tbldatacnt))
                            fieldstr = fieldstr & userdeststr & ","
                            tbldatacnt = tbldatacnt + 1

                        End If

                    Else
                        ' For a device tag, the current device number in tempstr2 is looked up.
                        ' "<R1>" is trimmed to "R1", and devdatastring "3," becomes "3,?" so that
                        ' the name is passed as a parameter. A device number already present is
                        ' not inserted again.
                        obj = New OleDb.OleDbCommand("select * from " & bgpdevtbl & " where dev_no = " & tempstr2 & " ", con)
                        reader = obj.ExecuteReader
                        var = Microsoft.VisualBasic.Left(var, Len(var) - 1)
                        var = Microsoft.VisualBasic.Right(var, Len(var) - 1)
                        devdatastring = devdatastring & "?"
                        If reader.HasRows = False Then
                            obj = New OleDb.OleDbCommand("INSERT INTO " & bgpdevtbl & " (dev_no,dev_name) VALUES (" & devdatastring & ")", con)
                            obj.Parameters.AddWithValue("?", var)
                            obj.ExecuteNonQuery()

                            devdatastring = ""
                        End If
                        reader.Close()
                    End If

                Loop
            Finally
                sr.Close()
            End Try
        End If
        procto_addnexthopdet()
    End Sub
    ''' <summary>
    ''' For each joined bgp device and interface row whose columns 7 and 8 are not "UA", those
    ''' columns are read as a neighbour device name and interface name, and that interface's ip_add
    ''' and mask_add are looked up. They are stored as next_hopip and next_hopmask on the row whose
    ''' int_name equals column 4 and whose ref equals column 0. Null or empty values are stored as
    ''' "UA"; when the neighbour interface is not found, the row is left unchanged.
    ''' </summary>
    Private Sub procto_addnexthopdet()
        Dim obj As OleDb.OleDbCommand
        Dim nxthopipadd As String
        Dim nxthopmaskadd As String
        Dim reader As OleDb.OleDbDataReader
        Dim devint_obj As OleDb.OleDbCommand
        Dim devint_reader As OleDb.OleDbDataReader

        obj = New OleDb.OleDbCommand("SELECT * FROM " & bgpdevtbl & " INNER JOIN " & bgpiptbl & " ON [" & bgpdevtbl & "].[dev_no]=[" & bgpiptbl & "].[ref] ", con)
        reader = obj.ExecuteReader

        While reader.Read()
            If reader(7) <> "UA" And reader(8) <> "UA" Then
                Dim rfnum As Integer = reader(0)
                Dim intstr2 As String = reader(4)
                Dim devstr As String = reader(7)
                Dim intstr As String = reader(8)

                devint_obj = New OleDb.OleDbCommand("SELECT [" & bgpiptbl & "].[ip_add],[" & bgpiptbl & "].[mask_add] FROM " & bgpdevtbl & " INNER JOIN " & bgpiptbl & " ON [" & bgpdevtbl & "].[dev_no]=[" & bgpiptbl & "].[ref] where [" & bgpdevtbl & "].[dev_name] = ? and [" & bgpiptbl & "].[int_name] = ? ", con)
                devint_obj.Parameters.AddWithValue("?", devstr)
                devint_obj.Parameters.AddWithValue("?", intstr)

                devint_reader = devint_obj.ExecuteReader
                If devint_reader.HasRows Then
                    devint_reader.Read()
                    ' Null columns become "" here and are then replaced by "UA" below.
                    nxthopipadd = IIf(IsDBNull(devint_reader(0)), "", devint_reader(0))
                    nxthopmaskadd = IIf(IsDBNull(devint_reader(1)), "", devint_reader(1))

                    If nxthopipadd = "" Then
                        nxthopipadd = "UA"
                    End If
                    If nxthopmaskadd = "" Then
                        nxthopmaskadd = "UA"
                    End If
                    ' rfnum comes from an Integer conversion, so it is written into the SQL as a
                    ' number; the names travel as parameters.
                    obj = New OleDb.OleDbCommand("UPDATE " & bgpiptbl & " SET next_hopip  = ?,next_hopmask  = ? WHERE int_name = ? and ref = " & rfnum, con)
                    obj.Parameters.AddWithValue("?", nxthopipadd)
                    obj.Parameters.AddWithValue("?", nxthopmaskadd)
                    obj.Parameters.AddWithValue("?", intstr2)
                    obj.ExecuteNonQuery()
                End If
                devint_reader.Close()

            End If
        End While
        reader.Close()
    End Sub
    ''' <summary>
    ''' Empties the fixed working tables and then drops the router variables table. The DROP expects
    ''' rvblestble to exist; if it does not, ExecuteNonQuery throws and the rest of the caller's
    ''' steps are skipped. insertdatato_routervartable recreates the table afterwards.
    ''' </summary>
    Private Sub delete_tableentries()
        Dim comnd As OleDb.OleDbCommand
        comnd = New OleDb.OleDbCommand("DELETE * from device", con)
        comnd.ExecuteNonQuery()
        comnd = New OleDb.OleDbCommand("DELETE * from vlan_info", con)
        comnd.ExecuteNonQuery()
        comnd = New OleDb.OleDbCommand("DELETE * from mac_addr", con)
        comnd.ExecuteNonQuery()
        comnd = New OleDb.OleDbCommand("DELETE * from port_security", con)
        comnd.ExecuteNonQuery()
        comnd = New OleDb.OleDbCommand("DELETE * from int_device", con)
        comnd.ExecuteNonQuery()
        comnd = New OleDb.OleDbCommand("DELETE * from int_det", con)
        comnd.ExecuteNonQuery()
        comnd = New OleDb.OleDbCommand("DELETE * from eth_iplist", con)
        comnd.ExecuteNonQuery()
        comnd = New OleDb.OleDbCommand("DELETE * from sw_riplist", con)
        comnd.ExecuteNonQuery()
        comnd = New OleDb.OleDbCommand("delete * from IPV_Info", con)
        comnd.ExecuteNonQuery()

        comnd = New OleDb.OleDbCommand("delete * from dhcp_info_tbl", con) '31_07
        comnd.ExecuteNonQuery()

        comnd = New OleDb.OleDbCommand("DROP TABLE " & rvblestble, con)
        comnd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Recreates the router variables table with a single TEXT column, Config_Variable, and copies
    ''' every Config_Variable value from config_template into it, one parameterised INSERT per row,
    ''' in the order the reader returns them.
    ''' </summary>
    Private Sub insertdatato_routervartable()
        Dim obj As OleDb.OleDbCommand

        Dim tempstr As String

        Dim reader As OleDb.OleDbDataReader

        'create new router variables table

        obj = New OleDb.OleDbCommand("CREATE TABLE " & rvblestble & " (Config_Variable TEXT)", con)
        obj.ExecuteNonQuery()

        'copy the data in template table to routervariables table

        obj = New OleDb.OleDbCommand("SELECT Config_Variable FROM config_template  ", con)
        reader = obj.ExecuteReader
        While reader.Read()
            tempstr = reader(0)
            obj = New OleDb.OleDbCommand("INSERT INTO " & rvblestble & " (Config_Variable) VALUES (?)", con)
            obj.Parameters.AddWithValue("?", tempstr)
            obj.ExecuteNonQuery()
        End While
        reader.Close()
    End Sub
    ''' <summary>
    ''' Points the table name fields at the default tables used when a lab is loaded or reset. The
    ''' queries in these paths that build table names from these fields depend on it, so it must run
    ''' before them.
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
        frmaptble = "frame_map" '05_11
        bgpdevtbl = "bgp_dev"
        bgpiptbl = "bgp_ip"
    End Sub
End Class
