' Persists a learner's progress on a lab by grading it, recording attempted and completed flags in
' the OleDb database through the shared connection con, and writing snapshot files under the
' user_conf folder beside the application. save_labcompleted handles network-simulation labs. It
' compares successful Lab_Answers rows with all of them, updates Lab_Exercises or lab_conf
' depending on gstrlabprofile, then calls save_labattempted_configurationfile, which streams the
' simulator tables into a .con file and the typed console commands into a matching .txt file.
' save_labanswers handles the drag-and-drop, hotspot and control-panel labs picked by gstrlabtype:
' it stores the on-screen choices first, then grades them, and both grading outcomes end by
' writing a .prf file. functocheck_labattempted and load_usertypedcommands read the saved file
' name and commands back, and every method keys its queries on the module-wide gintlabind.
Option Explicit On
Imports System.Data.OleDb
Imports System.IO
Module Modsaveconf
    ''' <summary>
    ''' Holds the learner's console commands as one CRLF-joined string.
    ''' save_userconsolecommandsdetails rebuilds it from the database, and load_usertypedcommands
    ''' replaces it with the contents of a saved .txt file.
    ''' </summary>
    Public strtmpuserconsolecommands As String
    Public intlabattemptedcnt As Integer
    Public DownloadedFileLink As String = ""
    Public DwLink As String = ""
    Public gintprevlabind As Integer = 0
    Public blnfncopy As Boolean
    Public lblques As Label
    Public lbldragtype2qus() As Label
    ''' <summary>
    ''' Read by save_ansselectedfor_matchtype2, which expects at least ten elements, and by
    ''' save_ansselectedfor_matchtype1, which uses each label's Tag as a selected serial number and
    ''' its Text as the chosen answer.
    ''' </summary>
    Public lbldragtype2ans() As Label
    Public lbldragtype2qusrev() As Label
    Public lbldragtype2ansrev() As Label
    Public lblcoransrev As Label
    ''' <summary>
    ''' Read by save_ansselectedfor_imagedragtype, which pairs these labels by position with the
    ''' visible dragndrop_imagetext rows; when the array is Nothing no selection is saved.
    ''' </summary>
    Public lbldragans() As Label
    Public lbldragansopt() As Label
    Public lblimagecorans() As Label
    Public gblnverify As Boolean
    Public blnconfiglabopen As Boolean
    Public IsProfileLoading As Boolean
    ''' <summary>
    ''' Chooses where progress is stored: empty or "DefaultProfile" means the Lab_Exercises row for
    ''' the lab, while any other name means the lab_conf row whose profind comes from
    ''' fetch_profindex for this name.
    ''' </summary>
    Public gstrlabprofile As String
    Public strconsoleres1 As String = ""
    ''' <summary>
    ''' Grades a network-simulation lab and records the outcome. If the Lab_Exercises row already
    ''' says completed, the lab is not regraded and no file is written; only lab_reset is cleared.
    ''' </summary>
    Sub save_labcompleted()
        Dim labansrs As OleDbDataReader
        Dim strans1 As String
        Dim strans2 As String
        Dim intcns As Integer
        Dim intt As Integer
        Dim blnattempted As Boolean
        Dim blnlabcompleted As Boolean

        ' gintlabind keys every query below and expfilepath supplies the base name of the saved
        ' files, so nothing is done when either is unset.
        If gintlabind <> 0 And expfilepath <> "" Then
            Dim cmd As OleDbCommand = New OleDbCommand("select * from Lab_Exercises where labind=" & gintlabind, con)

            labansrs = cmd.ExecuteReader()
            If labansrs.HasRows Then
                labansrs.Read()
                ' Column 6 is read by position as the completed flag; when the lab row is missing,
                ' blnlabcompleted stays False and the lab is graded.
                blnlabcompleted = labansrs(6)
            End If
            labansrs.Close()
            If blnlabcompleted = False Then
                ' Total number of answer checks for the lab; it is compared with the successful
                ' count below.
                Dim cmd3 As OleDbCommand = New OleDbCommand("select count(*) from Lab_Answers where labind=" & gintlabind, con)
                labansrs = cmd3.ExecuteReader()
                If labansrs.HasRows Then
                    labansrs.Read()
                    intcns = labansrs(0)
                End If
                labansrs.Close()
                ' Number of answer checks for the lab whose labsuccess flag is set.
                Dim cmd4 As OleDbCommand = New OleDbCommand("select count(*) from Lab_Answers where labind=" & gintlabind & " and labsuccess=yes", con)
                labansrs = cmd4.ExecuteReader()
                If labansrs.HasRows Then
                    labansrs.Read()
                    intt = labansrs(0)
                End If
                labansrs.Close()
                ' The lab counts as completed only when some checks exist and all of them
                ' succeeded: 4 of 4 gives completed, 3 of 4 gives attempted only, and 0 of 0 also
                ' gives attempted only because intt is zero.
                If intt <> 0 Then
                    If intt = intcns Then
                        blnattempted = True
                    End If
                End If
                If blnattempted = True Then
                    ' The empty and "DefaultProfile" branches run the same update on
                    ' Lab_Exercises; only a named profile writes to its own lab_conf row.
                    If gstrlabprofile = "" Then
                        Dim cmd20 As OleDbCommand = New OleDbCommand("update Lab_Exercises set last_attempted=yes , lab_completed = yes where labind=" & gintlabind, con)
                        cmd20.ExecuteNonQuery()
                    ElseIf gstrlabprofile = "DefaultProfile" Then
                        Dim cmd20 As OleDbCommand = New OleDbCommand("update Lab_Exercises set last_attempted=yes , lab_completed = yes where labind=" & gintlabind, con)
                        cmd20.ExecuteNonQuery()
                    ElseIf gstrlabprofile <> "" And gstrlabprofile <> "DefaultProfile" Then
                        Dim ind As Integer
                        ind = fetch_profindex()
                        Dim cmd20 As OleDbCommand = New OleDbCommand("update lab_conf set last_attempted=yes ,lab_completed = yes where labind=" & gintlabind & " and profind=" & ind, con)
                        cmd20.ExecuteNonQuery()
                    End If
                    ' On the success path only, every open frmlabs form is asked to run
                    ' proctochange_forecolorof_particularnode after the flags are stored.
                    For Each frm As frmlabs In Application.OpenForms.OfType(Of frmlabs)()
                        frm.proctochange_forecolorof_particularnode()
                    Next
                Else
                    If gstrlabprofile = "" Then
                        Dim cmd20 As OleDbCommand = New OleDbCommand("update Lab_Exercises set last_attempted=yes , lab_completed = no where labind=" & gintlabind, con)
                        cmd20.ExecuteNonQuery()
                    ElseIf gstrlabprofile = "DefaultProfile" Then
                        Dim cmd20 As OleDbCommand = New OleDbCommand("update Lab_Exercises set last_attempted=yes , lab_completed = no where labind=" & gintlabind, con)
                        cmd20.ExecuteNonQuery()
                    ElseIf gstrlabprofile <> "" And gstrlabprofile <> "DefaultProfile" Then
                        Dim ind As Integer
                        ind = fetch_profindex()
                        Dim cmd20 As OleDbCommand = New OleDbCommand("update lab_conf set last_attempted=yes ,lab_completed = no where labind=" & gintlabind & " and profind=" & ind, con)
                        cmd20.ExecuteNonQuery()
                    End If
                End If
                ' The snapshot is written after both outcomes, so a partly solved lab is saved as
                ' well as a finished one.
                save_labattempted_configurationfile()
            Else
                ' This update has no where clause, so it clears lab_reset on every Lab_Exercises
                ' row, not just the current lab's.
                Dim cmd20 As OleDbCommand = New OleDbCommand("update Lab_Exercises set lab_reset=no", con)
                cmd20.ExecuteNonQuery()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the .con and .txt names from expfilepath, records the .con name for the profile, and
    ''' rewrites both files. For example, expfilepath C:\x\lab.v2.net with gintlabind 7 and the
    ''' default profile gives lab_7-def.con and lab_7-def.txt, because only the text before the
    ''' first dot of the last path part is kept.
    ''' </summary>
    Private Sub save_labattempted_configurationfile()
        Dim scriptfilename As String
        Dim configfilename As String
        Dim strfname As String
        Dim temparr() As String
        Dim ind As Integer
        Dim txtfilename As String

        If expfilepath <> "" Then
            Dim pos As Integer
            ' InStrRev returns 0 when there is no backslash, so Mid then starts at position 1 and
            ' keeps the whole string.
            pos = InStrRev(expfilepath, "\")
            strfname = Mid(expfilepath, pos + 1)
            temparr = Split(strfname, ".")
            scriptfilename = temparr(0)
            txtfilename = temparr(0)

            ' A named profile gets the profile index in the names, for example lab_7-3.con for
            ' profind 3. The stored name is what functocheck_labattempted later returns.
            If gstrlabprofile <> "" And gstrlabprofile <> "DefaultProfile" Then
                ind = fetch_profindex()
                configfilename = scriptfilename & "_" & gintlabind & "-" & ind & ".con"

                txtfilename = txtfilename & "_" & gintlabind & "-" & ind & ".txt"
                Dim cmd5 As OleDbCommand = New OleDbCommand("update lab_conf set lab_conf_filename=? where labind=" & gintlabind & " and profind=" & ind, con)
                cmd5.Parameters.AddWithValue("@lab_conf_filename", configfilename)
                cmd5.ExecuteNonQuery()
            ElseIf gstrlabprofile = "" Or gstrlabprofile = "DefaultProfile" Then
                configfilename = scriptfilename & "_" & gintlabind & "-def.con"
                txtfilename = txtfilename & "_" & gintlabind & "-def.txt"
                Dim cmd5 As OleDbCommand = New OleDbCommand("update Lab_Exercises set lab_conf_filename=? where labind=" & gintlabind, con)
                cmd5.Parameters.AddWithValue("@lab_conf_filename", configfilename)
                cmd5.ExecuteNonQuery()
            End If
            Dim strpath As String
            ' Any existing snapshot is deleted before File.CreateText, so the file always holds
            ' only this save.
            strpath = App_path() & "\user_conf\" & configfilename
            If File.Exists(strpath) Then
                File.Delete(strpath)
            End If
            ' The call order fixes the order of sections in the file. Each writer starts its
            ' section with a header line and then writes its rows one value per line.
            Using sw As StreamWriter = File.CreateText(strpath)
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
                save_labuserans_tofile(sw)
                sw.Close()
            End Using
            ' The commands go to a separate .txt file that carries the same base name and suffix
            ' as the .con file.
            save_userconsolecommandsdetails(txtfilename)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds strtmpuserconsolecommands from the LabConsole_Answers rows of the current lab whose
    ''' userans flag is set, then writes it to user_conf\strfilename and replaces any earlier file.
    ''' </summary>
    Private Sub save_userconsolecommandsdetails(ByVal strfilename As String)
        Dim rs As OleDbDataReader
        Dim rs1 As OleDbDataReader
        Dim strans As String
        Dim strans1 As String
        Dim strtmp As String
        Dim strpath As String
        Dim intFNum As Integer

        strtmpuserconsolecommands = ""
        strpath = App_path() & "\user_conf\" & strfilename
        Dim cmd As OleDbCommand = New OleDbCommand("select * from LabConsole_Answers where labind=" & gintlabind & " and userans=yes", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            strans = rs(1)
            strtmp = rs(3)
            strans1 = rs(2)
            ' Each line is column 3, then column 2, then column 1 with no separator: columns 1, 2
            ' and 3 holding "c", "b" and "a" give the line "abc".
            strans = strtmp & strans1 & strans
            strtmpuserconsolecommands = strtmpuserconsolecommands & strans & vbCrLf
        Loop
        rs.Close()
        intFNum = FreeFile()
        ' OpenMode.Output creates or truncates the file. PrintLine appends its own line break
        ' after text that already ends in vbCrLf, so the file ends with one extra empty line.
        FileOpen(intFNum, strpath, OpenMode.Output)
        PrintLine(intFNum, strtmpuserconsolecommands)
        FileClose(intFNum)

    End Sub
    ''' <summary>
    ''' Writes the labuserans section. Lab_Answers rows become colon-separated lines starting with
    ''' "labans:". LabConsole_Answers and Lab_GUIAnswers rows become underscore-separated lines
    ''' whose last field is the success flag taken from column 5.
    ''' </summary>
    Private Sub save_labuserans_tofile(ByVal sw As StreamWriter)
        Dim rs1 As OleDbDataReader
        Dim cmd1 As OleDbCommand
        Dim labsuccess As Boolean
        sw.WriteLine("labuserans")
        cmd1 = New OleDbCommand("select * from Lab_Answers where labind=" & gintlabind, con)
        rs1 = cmd1.ExecuteReader()
        Do While rs1.Read()
            labsuccess = rs1("labsuccess")
            ' labsuccess is read by name and written as a Boolean, between positional columns 2
            ' and 4.
            sw.WriteLine("labans:" & rs1(0) & ":" & rs1(1) & ":" & rs1(2) & ":" & labsuccess & ":" & rs1(4))
        Loop
        rs1.Close()
        cmd1 = New OleDbCommand("select * from LabConsole_Answers where labind=" & gintlabind, con)
        rs1 = cmd1.ExecuteReader()
        Do While rs1.Read()
            labsuccess = rs1(5)
            sw.WriteLine("labconsoleans_" & rs1(0) & "_" & rs1(1) & "_" & rs1(2) & "_" & labsuccess)
        Loop
        rs1.Close()
        cmd1 = New OleDbCommand("select * from Lab_GUIAnswers where labind=" & gintlabind, con)
        rs1 = cmd1.ExecuteReader()
        Do While rs1.Read()
            labsuccess = rs1(5)
            sw.WriteLine("labguians_" & rs1(0) & "_" & rs1(1) & "_" & rs1(2) & "_" & rs1(3) & "_" & rs1(4) & "_" & labsuccess)
        Loop
        rs1.Close()
    End Sub
    ''' <summary>
    ''' Loads the commands saved for a configuration file. It strips the folder and everything from
    ''' the first dot, then reads user_conf\&lt;name&gt;.txt. For example, C:\a\lab_7-def.con reads
    ''' lab_7-def.txt, the name save_labattempted_configurationfile gave it. When the file is
    ''' missing, strtmpuserconsolecommands becomes empty.
    ''' </summary>
    Public Sub load_usertypedcommands(ByVal strFileName As String)
        Dim pos As Integer
        Dim temparr() As String
        Dim ln As String
        Dim intFNum As Integer
        Dim EOFMet As Boolean
        Dim sr As StreamReader
        Dim strcommands As String
        pos = InStrRev(strFileName, "\")
        strFileName = Mid(strFileName, pos + 1)
        temparr = Split(strFileName, ".")
        strFileName = temparr(0)
        strFileName = App_path() & "\user_conf\" & strFileName & ".txt"
        intFNum = FreeFile()
        strcommands = ""
        If File.Exists(strFileName) Then
            sr = New StreamReader(strFileName)
            Do While sr.Peek <> -1
                ' ReadLine drops line endings, so each line gets vbCrLf back; the trailing empty
                ' line written by PrintLine comes back as an empty line.
                strcommands = strcommands & sr.ReadLine & vbCrLf
            Loop
            sr.Close()
        End If
        strtmpuserconsolecommands = strcommands
    End Sub
    ''' <summary>
    ''' Writes one block per device column of the table named by rvblestble. Each block is a
    ''' &lt;device type&gt; line looked up in the device table, a [column name] line, and then one
    ''' "first column:value" line per row. Column 0 only supplies the row keys.
    ''' </summary>
    Private Sub save_deviceinfotofile(ByVal sw As StreamWriter)
        Dim i As Integer
        Dim tempfull1 As String
        Dim fldcnt As Integer
        Dim rs2 As OleDbDataReader
        Dim rs1 As OleDbDataReader
        Dim stemp As String
        Dim devname As String
        Dim cmd1 As OleDbCommand
        Dim devtype As String = ""
        Dim tempfull As String

        fldcnt = functo_retfieldcntfrom_routervariablestable()
        i = 1
        ' For routervariables, every column from 1 to the last is a device. Any other table uses
        ' only every second column from 2: with 7 fields, columns 2, 4 and 6.
        If rvblestble = "routervariables" Then
            Do While i <= fldcnt - 1
                cmd1 = New OleDbCommand("select * from " & rvblestble & "", con)
                rs2 = cmd1.ExecuteReader()
                ' This reader is opened only to get the column name, and is closed and reopened
                ' below so the row walk starts at the first row.
                rs2.Read()
                'fields count will exclude pk
                devname = rs2.GetName(i)
                'reading fields from a to maxcount
                Dim cmd As OleDbCommand = New OleDbCommand("select * from device where Device_Name = ? ", con)
                cmd.Parameters.AddWithValue("@Device_Name", devname)
                rs1 = cmd.ExecuteReader()
                If rs1.HasRows Then
                    rs1.Read()
                    ' The device type is column 1 of the matching device row. If no row matches,
                    ' devtype keeps the previous column's value, which is empty for the first
                    ' column.
                    devtype = rs1.Item(1)
                End If
                rs1.Close()
                stemp = "<" & devtype & ">"
                sw.WriteLine(stemp)
                stemp = "[" & rs2.GetName(i) & "]"
                sw.WriteLine(stemp)
                rs2.Close()
                cmd1 = New OleDbCommand("select * from " & rvblestble & "", con)
                rs2 = cmd1.ExecuteReader()
                Do While rs2.Read()
                    ' Each row gives one line, key and value joined by a colon: a row with "a" in
                    ' column 0 and "b" in the current column writes "a:b".
                    stemp = rs2(0) & ":" & rs2(i)
                    sw.WriteLine(stemp)
                Loop
                rs2.Close()
                i = i + 1
            Loop
        Else
            ' Starting at 2 and stepping by 2 skips the odd columns of tables other than
            ' routervariables.
            i = 2
            Do While i <= fldcnt - 1
                cmd1 = New OleDbCommand("select * from " & rvblestble & "", con)
                rs2 = cmd1.ExecuteReader()
                rs2.Read()
                'fields count will exclude pk
                devname = rs2.GetName(i)
                'reading fields from a to maxcount
                Dim cmd As OleDbCommand = New OleDbCommand("select * from device where Device_Name = ? ", con)
                cmd.Parameters.AddWithValue("@Device_Name", devname)
                rs1 = cmd.ExecuteReader()
                If rs1.HasRows Then
                    rs1.Read()
                    devtype = rs1.Item(1)
                End If
                rs1.Close()
                stemp = "<" & devtype & ">"
                sw.WriteLine(stemp)
                stemp = "[" & rs2.GetName(i) & "]"
                sw.WriteLine(stemp)
                rs2.Close()
                cmd1 = New OleDbCommand("select * from " & rvblestble & "", con)
                rs2 = cmd1.ExecuteReader()
                Do While rs2.Read()
                    stemp = rs2(0) & ":" & rs2(i)
                    sw.WriteLine(stemp)
                Loop
                rs2.Close()
                i = i + 2
            Loop
        End If


    End Sub
    ''' <summary>
    ''' Returns the column count of the rvblestble table, including column 0; save_deviceinfotofile
    ''' uses it as the upper bound of its column loops.
    ''' </summary>
    Private Function functo_retfieldcntfrom_routervariablestable() As Integer
        Dim rs As OleDbDataReader
        Dim fldcnt As Integer
        Dim strrsql As String

        strrsql = "select * from " & rvblestble & ""
        Dim cmd As OleDbCommand = New OleDbCommand(strrsql, con)
        rs = cmd.ExecuteReader()
        rs.Read()
        fldcnt = rs.FieldCount
        rs.Close()
        Return fldcnt
    End Function
    ''' <summary>
    ''' Writes the netpath line. When gblnopenexp is set, the extension of ndgmpath is replaced with
    ''' jpeg: "d\net.bmp" becomes "d\net.jpeg", because pos points at the dot and Mid keeps it.
    ''' Otherwise the path is written unchanged.
    ''' </summary>
    Private Sub save_netdgmpath(ByVal sw As StreamWriter)
        Dim stname As String
        Dim stemp As String
        Dim pos As Integer
        stname = ""
        pos = InStrRev(ndgmpath, ".")
        If gblnopenexp = True Then
            stname = Mid(ndgmpath, 1, pos)
            stname = stname & "jpeg"
            stemp = "netpath:" & stname
            sw.WriteLine(stemp)
        Else
            stemp = "netpath:" & ndgmpath
            sw.WriteLine(stemp)
        End If
    End Sub
    ''' <summary>
    ''' Writes the RIP section by joining the device table to its routing rows on dev_no = ref, in
    ''' rip_index order. Each row writes its first two columns in angle brackets and then every
    ''' other column on its own line. There is no end-of-record marker, so a record's length is
    ''' fixed only by the column count of the join.
    ''' </summary>
    Private Sub Saveriprouting_tblinfo(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim st As String

        sw.WriteLine("<routing information>")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM " & rdevtble & " INNER JOIN " & riptbl & " ON [" & rdevtble & "].[dev_no]=[" & riptbl & "].[ref] order by [" & riptbl & "].[rip_index] ", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            st = rs(0)
            st = "<" & st & ">"
            sw.WriteLine(st)
            st = rs(1)
            st = "<" & st & ">"
            sw.WriteLine(st)
            For i = 2 To no_flds - 1
                st = ""
                ' An empty value is still written as an empty line, so each column takes exactly
                ' one line.
                If CStr(rs(i)) <> "" Then
                    st = rs(i)
                End If
                sw.WriteLine(st)
            Next
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes the OSPF section in the same layout as the RIP one. The explicit column list fixes
    ''' both order and count: each record is exactly 27 lines, two bracketed device lines and then
    ''' 25 interface values in the order listed, with rows sorted by osip_index.
    ''' </summary>
    Private Sub saveospfrouting_tblinfo(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim st As String
        sw.WriteLine("<ospf information>")
        Dim cmd As OleDbCommand = New OleDbCommand("select [" & osdevtble & "].[dev_no],[" & osdevtble & "].[dev_name],[" & osiptbl & "].[nw_protocol],[" & osiptbl & "].[nwnum],[" & osiptbl & "].[int_name],[" & osiptbl & "].[ip],[" & osiptbl & "].[mask],[" & osiptbl & "].[next_hop_devname],[" & osiptbl & "].[next_hop_intname],[" & osiptbl & "].[next_hopip],[" & osiptbl & "].[next_hopmask],[" & osiptbl & "].[metric],[" & osiptbl & "].[int_status], [" & osiptbl & "].[ref],[" & osiptbl & "].[l2_isdn],[" & osiptbl & "].[l2_frame],[" & osiptbl & "].[osip_index],[" & osiptbl & "].[int_area_num],[" & osiptbl & "].[int_area_type],[" & osiptbl & "].[con_to_backbone],[" & osiptbl & "].[nxt_int_area_num],[" & osiptbl & "].[nxt_int_area_type],[" & osiptbl & "].[nxt_con_to_backbone],[" & osiptbl & "].[nat_outside_int],[" & osiptbl & "].[in_acl_num],[" & osiptbl & "].[out_acl_num],[" & osiptbl & "].[nat_inside_int] from " & osdevtble & " inner join " & osiptbl & " on [" & osdevtble & "].[dev_no] = [" & osiptbl & "].[ref] order by [" & osiptbl & "].[osip_index] ", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            st = rs(0)
            st = "<" & st & ">"
            sw.WriteLine(st)
            st = rs(1)
            st = "<" & st & ">"
            sw.WriteLine(st)
            For i = 2 To no_flds - 1
                st = ""
                If CStr(rs(i)) <> "" Then
                    st = rs(i)
                End If
                sw.WriteLine(st)
            Next
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes the EIGRP section in the same layout as the RIP section, joining on dev_no = ref and
    ''' ordering by eiip_index.
    ''' </summary>
    Private Sub save_eigrproutingtblinfo(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim st As String
        sw.WriteLine("<eigrp information>")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM " & eidevtble & " INNER JOIN " & eiiptbl & " ON [" & eidevtble & "].[dev_no]=[" & eiiptbl & "].[ref] order by [" & eiiptbl & "].[eiip_index] ", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            st = rs(0)
            st = "<" & st & ">"
            sw.WriteLine(st)
            st = rs(1)
            st = "<" & st & ">"
            sw.WriteLine(st)
            For i = 2 To no_flds - 1
                st = ""
                If CStr(rs(i)) <> "" Then
                    st = rs(i)
                End If
                sw.WriteLine(st)
            Next
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes net_des as is after its header; text containing line breaks spans several lines of
    ''' the file.
    ''' </summary>
    Private Sub save_networkdescription(ByVal sw As StreamWriter)
        sw.WriteLine("<description>")
        sw.WriteLine(net_des)
    End Sub
    ''' <summary>
    ''' Writes the whole vlan_info table in the generic table layout used by most sections below: a
    ''' header line, then for each row every column value on its own line, followed by an "EOR"
    ''' line. Empty values still take a line, so every record has FieldCount lines plus EOR.
    ''' </summary>
    Private Sub save_vlaninfotofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String

        tempfull = ""
        sw.WriteLine("<vlan information>")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM  vlan_info ", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every mac_addr row in the generic layout, one value per line, with EOR after each
    ''' row.
    ''' </summary>
    Private Sub save_macaddtofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("<mac information>")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM  mac_addr ", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If

                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every port_security row in the generic layout under the "&lt;port security&gt;"
    ''' header.
    ''' </summary>
    Private Sub save_portsecuritytblinfo(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("<port security>")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM  port_security ", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes the table named by frmaptble in the generic layout; its header is the bare word
    ''' framemap, not bracketed.
    ''' </summary>
    Private Sub save_frame_maptblinfo(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("framemap")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM  " & frmaptble & " ", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every int_device row in the generic layout under the intdevice header.
    ''' </summary>
    Private Sub save_int_deviceinfotofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("intdevice")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM  int_device ", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every int_det row in the generic layout under the intdet header.
    ''' </summary>
    Private Sub save_intdetinfotofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("intdet")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM  int_det ", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every row of the osdevtble table, the same device table the OSPF section joins, in
    ''' the generic layout with EOR markers.
    ''' </summary>
    Private Sub save_virtuallinktofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("virtual link")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM   " & osdevtble & " ", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every row of the table named by tbl_nat_dev in the generic layout.
    ''' </summary>
    Private Sub save_NATdevtblinfotofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("nat device")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM " & tbl_nat_dev & " ", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every row of the table named by tbl_nat_inout in the generic layout under the nat
    ''' mapping header.
    ''' </summary>
    Private Sub save_NATmaptblinfotofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("nat mapping")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM " & tbl_nat_inout & " ", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every access_list row in the generic layout.
    ''' </summary>
    Private Sub save_accesslisttblinfo(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("Access list")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM access_list", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every Ext_Aclist row in the generic layout.
    ''' </summary>
    Private Sub save_extaccesslisttblinfo(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("Extended Access list")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM Ext_Aclist", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every ARP row in the generic layout under the MAC-Address Information header.
    ''' </summary>
    Private Sub save_arptbl_macaddtofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("MAC-Address Information")
        Dim cmd As OleDbCommand = New OleDbCommand("select * from ARP", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every IPV_Info row in the generic layout.
    ''' </summary>
    Private Sub save_ipv6tblinfotofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("IPV6-Information")
        Dim cmd As OleDbCommand = New OleDbCommand("select * from IPV_Info", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every dhcp_info_tbl row in the generic layout.
    ''' </summary>
    Private Sub save_dhcptblinfotofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("DHCP-Information")
        Dim cmd As OleDbCommand = New OleDbCommand("select * from dhcp_info_tbl", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes the BGP section in the RIP-style layout without EOR markers. Rows are sorted by ref
    ''' rather than by an index column, so rows that share a ref come in whatever order the provider
    ''' returns.
    ''' </summary>
    Private Sub save_bgptblinfotofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim st As String
        sw.WriteLine("<bgp information>")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM " & bgpdevtbl & " INNER JOIN " & bgpiptbl & " ON [" & bgpdevtbl & "].[dev_no]=[" & bgpiptbl & "].[ref] order by [" & bgpiptbl & "].[ref] ", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            st = rs(0)
            st = "<" & st & ">"
            sw.WriteLine(st)
            st = rs(1)
            st = "<" & st & ">"
            sw.WriteLine(st)
            For i = 2 To no_flds - 1
                st = ""
                If CStr(rs(i)) <> "" Then
                    st = rs(i)
                End If

                sw.WriteLine(st)
            Next
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every bgp_negtbl row in the generic layout.
    ''' </summary>
    Private Sub save_bgpnegtblinfotofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("BGPneg-Information")
        Dim cmd As OleDbCommand = New OleDbCommand("select * from bgp_negtbl", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If

                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every redist_tbl row in the generic layout.
    ''' </summary>
    Private Sub save_routeredist_tblinfotofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("route_redist_information")
        Dim cmd As OleDbCommand = New OleDbCommand("select * from redist_tbl", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' The device_coordinates header is always written, but rows from devicenames follow only when
    ''' gblnopenexp is set; otherwise the section is empty.
    ''' </summary>
    Private Sub save_devcoordinfotofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("device_coordinates")
        If gblnopenexp = True Then
            Dim cmd As OleDbCommand = New OleDbCommand("select * from devicenames", con)
            rs = cmd.ExecuteReader()
            Do While rs.Read()
                no_flds = rs.FieldCount
                i = 0
                For i = 0 To no_flds - 1
                    tempfull = ""
                    If CStr(rs(i)) <> "" Then
                        tempfull = rs(i)
                    End If
                    sw.WriteLine(tempfull)
                Next
                sw.WriteLine("EOR")
            Loop
            rs.Close()
        End If
    End Sub
    ''' <summary>
    ''' Writes every eigrp_asnum row in the generic layout.
    ''' </summary>
    Private Sub save_eigrpasnumtofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("eigrp_asnum")
        Dim cmd As OleDbCommand = New OleDbCommand("select * from eigrp_asnum", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every dev_conntype row in the generic layout.
    ''' </summary>
    Private Sub save_devconntypetofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("dev_conntype")
        Dim cmd As OleDbCommand = New OleDbCommand("select * from dev_conntype", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' The image_coordinates section holds one line: the current expfilepath.
    ''' </summary>
    Private Sub save_imagecoordinatestofile(ByVal sw As StreamWriter)
        sw.WriteLine("image_coordinates")
        sw.WriteLine(expfilepath)
    End Sub
    ''' <summary>
    ''' Writes every nat_pool row in the generic layout.
    ''' </summary>
    Private Sub save_natpooltblinfotofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("nat pool")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM nat_pool", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every pcipv4prop row in the generic layout.
    ''' </summary>
    Private Sub save_pcipv4det_tofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("pcipv4prop")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM pcipv4prop", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every pcwirelessconf row in the generic layout under the pcipv4wirelessprop header.
    ''' </summary>
    Private Sub save_pcwirelessdet_tofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("pcipv4wirelessprop")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM pcwirelessconf", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every accpoint_setup_autoconfdhcp row in the generic layout.
    ''' </summary>
    Private Sub save_accpointautoconfdhcp_tofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("accpointautoconfdhcp")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM accpoint_setup_autoconfdhcp", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every accpoint_setup_staticip row in the generic layout.
    ''' </summary>
    Private Sub save_accpointstaticip_tofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("accpointstaticip")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM accpoint_setup_staticip", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every accpoint_wireless row in the generic layout.
    ''' </summary>
    Private Sub save_accpointwirelessconf_tofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("accpointwireless")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM accpoint_wireless", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every dhcpserver_tbl row in the generic layout.
    ''' </summary>
    Private Sub save_dhcpserverparameters_tofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("dhcpserverparameters")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM dhcpserver_tbl", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every dhcp_userlogin row in the generic layout.
    ''' </summary>
    Private Sub save_dhcpuserlogin_tofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("dhcpuserlogin")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM dhcp_userlogin", con)
        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Writes every accpoint_macfilter row in the generic layout; it is the last table section
    ''' before the learner's answers.
    ''' </summary>
    Private Sub save_accpointmacfilter_tofile(ByVal sw As StreamWriter)
        Dim rs As OleDbDataReader
        Dim fld As String
        Dim no_flds As Integer
        Dim i As Integer
        Dim tempfull1 As String
        Dim stemp1 As String
        Dim tempfull As String
        sw.WriteLine("accpointmacfilter")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT * FROM accpoint_macfilter", con)

        rs = cmd.ExecuteReader()
        Do While rs.Read()
            no_flds = rs.FieldCount
            i = 0
            For i = 0 To no_flds - 1
                tempfull = ""
                If CStr(rs(i)) <> "" Then
                    tempfull = rs(i)
                End If
                sw.WriteLine(tempfull)
            Next
            sw.WriteLine("EOR")
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Returns the saved configuration file name for the current lab and profile, or "" when
    ''' nothing can be reloaded. It needs the last_attempted flag set, a name that is neither empty
    ''' nor "NA", and the file present in user_conf.
    ''' </summary>
    Function functocheck_labattempted() As String
        Dim rs6 As OleDbDataReader
        Dim blnattempted As Boolean
        Dim strfname As String

        blnattempted = False
        strfname = ""
        ' The flag and file name come from Lab_Exercises for the empty and default profiles and
        ' from the lab_conf row for a named profile; when no row exists, both keep their initial
        ' False and "".
        If gstrlabprofile = "" Then
            Dim cmd As OleDbCommand = New OleDbCommand("select * from Lab_Exercises where labind=" & gintlabind, con)
            rs6 = cmd.ExecuteReader()
            If rs6.HasRows Then
                rs6.Read()
                blnattempted = rs6("last_attempted")
                strfname = rs6("lab_conf_filename")
            End If
            rs6.Close()
        ElseIf gstrlabprofile = "DefaultProfile" Then
            Dim cmd As OleDbCommand = New OleDbCommand("select * from Lab_Exercises where labind=" & gintlabind, con)
            rs6 = cmd.ExecuteReader()
            If rs6.HasRows Then
                rs6.Read()
                blnattempted = rs6("last_attempted")
                strfname = rs6("lab_conf_filename")
            End If
            rs6.Close()
        ElseIf gstrlabprofile <> "" And gstrlabprofile <> "DefaultProfile" Then
            Dim ind As Integer
            ind = fetch_profindex()
            Dim cmd As OleDbCommand = New OleDbCommand("select * from lab_conf where labind=" & gintlabind & " and profind=" & ind, con)
            rs6 = cmd.ExecuteReader()
            If rs6.HasRows Then
                rs6.Read()
                blnattempted = rs6("last_attempted")
                strfname = rs6("lab_conf_filename")
            End If
            rs6.Close()
        End If
        If blnattempted = True Then
            If strfname <> "" And strfname <> "NA" Then
                ' The name is assigned first and then cleared when the file is gone, so a recorded
                ' name whose file was deleted returns "".
                functocheck_labattempted = strfname
                If check_configurationfile_exists(strfname) = False Then
                    functocheck_labattempted = ""
                    Exit Function
                End If
            Else
                functocheck_labattempted = ""
                Exit Function
            End If
        Else
            functocheck_labattempted = ""
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' True when the named file exists in the user_conf folder under App_path().
    ''' </summary>
    Private Function check_configurationfile_exists(ByVal strconfigfname As String) As Boolean
        Dim strpath As String
        strpath = App_path() & "\user_conf\" & strconfigfname
        If File.Exists(strpath) = True Then
            check_configurationfile_exists = True
        Else
            check_configurationfile_exists = False
        End If
    End Function
    ''' <summary>
    ''' Saves and grades a non-simulation lab according to gstrlabtype. The drag-and-drop types
    ''' store the learner's choices before checking, because each check reads the AnsSel values
    ''' those saves write. HS and CP grade straight from their tables, and any other type does
    ''' nothing.
    ''' </summary>
    Sub save_labanswers()
        If gintlabind <> 0 Then
            Select Case gstrlabtype
                Case "DT3"
                    save_ansselectedfor_imagedragtype()
                    checkansfor_dragdroptype1ques()
                Case "DT1"
                    save_ansselectedfor_matchtype1()
                    checkansfor_matchtype1ques()
                Case "DT2"
                    save_ansselectedfor_matchtype2()
                    checkansfor_matchtype2ques()
                Case "HS"
                    check_hotspotques()
                Case "CP"
                    check_ansfor_controlpanellabs()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Grades a control-panel lab by comparing columns 1 and 2 of its labcpex_answers row as exact
    ''' strings. With no row both stay "" and compare equal, so the lab is recorded as completed.
    ''' </summary>
    Private Sub check_ansfor_controlpanellabs()
        Dim labansrs As OleDbDataReader
        Dim strans1 As String
        Dim strans2 As String

        strans1 = ""
        strans2 = ""
        Dim cmd12 As OleDbCommand = New OleDbCommand("select * from labcpex_answers where labind=" & gintlabind, con)
        labansrs = cmd12.ExecuteReader()
        If labansrs.HasRows Then
            labansrs.Read()
            strans1 = labansrs(1)
            strans2 = labansrs(2)
        End If
        labansrs.Close()
        If strans1 = strans2 Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
    End Sub
    ''' <summary>
    ''' Grades a hotspot lab from the AnsCor flag of its HsIconcoord row; with no row blncor stays
    ''' False and the lab is recorded as not completed.
    ''' </summary>
    Private Sub check_hotspotques()
        Dim blncor As Boolean
        Dim labansrs As OleDbDataReader
        Dim cmd13 As OleDbCommand = New OleDbCommand("select AnsCor from HsIconcoord where Qid=" & gintlabind, con)
        labansrs = cmd13.ExecuteReader()
        If labansrs.HasRows Then
            labansrs.Read()
            blncor = labansrs(0)
        End If
        labansrs.Close()
        If blncor = True Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
    End Sub
    ''' <summary>
    ''' Grades an image drag-and-drop lab: every row with a nonzero dispcoranssrno must have an
    ''' equal AnsSel. The first mismatch stops the scan, and a lab with no such rows counts as
    ''' completed.
    ''' </summary>
    Private Sub checkansfor_dragdroptype1ques()
        Dim blnq As Boolean
        Dim labansrs As OleDbDataReader
        blnq = True
        Dim cmd16 As OleDbCommand = New OleDbCommand("SELECT dispcoranssrno,AnsSel FROM dragndrop_imagetext where QId = " & gintlabind & " and dispcoranssrno<>0", con)
        labansrs = cmd16.ExecuteReader()
        Do While labansrs.Read()
            If labansrs.Item("Dispcoranssrno") <> labansrs.Item("AnsSel") Then
                blnq = False
                Exit Do
            End If
        Loop
        If blnq = True Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
        labansrs.Close()
    End Sub
    ''' <summary>
    ''' Stores the image drag-and-drop choices by pairing the visible answer rows, in provider
    ''' order, with lbldragans by position. Only labels 0 to UBound-1 are paired, and the label
    ''' index moves on only after a nonblank label, so a blank label is paired again with the next
    ''' row.
    ''' </summary>
    Private Sub save_ansselectedfor_imagedragtype()
        Dim labansrs As OleDbDataReader
        Dim intansind As Short
        intansind = 0
        If lbldragans IsNot Nothing Then
            Dim intsel As Short
            Dim strans As String
            Dim strans1 As String
            Dim intctrlcnt As Integer
            intctrlcnt = UBound(lbldragans)
            Dim cmd As OleDbCommand = New OleDbCommand("Select AnsSrNo,Answer from dragndrop_imagetext where QID=" & gintlabind & " and AnsCtlVisible=yes", con)
            labansrs = cmd.ExecuteReader()
            If labansrs.HasRows Then
                Do While labansrs.Read()
                    If intansind < intctrlcnt Then
                        intsel = CShort(Val(lbldragans(intansind).Tag))
                        strans = Trim(lbldragans(intansind).Text)
                        strans1 = labansrs("Answer")
                        If strans <> "" Then
                            ' A label still showing "Placeholder" stores AnsSel 0 for its slot.
                            If lbldragans(intansind).Text = "Placeholder" Then
                                Dim cmd17a As OleDbCommand = New OleDbCommand("update dragndrop_imagetext set AnsSel = 0 where QID=" & gintlabind & " and AnsSrNo=" & intansind + 1, con)
                                cmd17a.ExecuteNonQuery()
                            Else
                                ' A label whose text equals the row's Answer stores that row's
                                ' AnsSrNo; any other text stores the number parsed from the
                                ' label's Tag. For example, label 0 reading the row's Answer in a
                                ' row with AnsSrNo 3 sets AnsSel 3 on AnsSrNo 1.
                                If strans = strans1 Then
                                    Dim cmd17 As OleDbCommand = New OleDbCommand("update dragndrop_imagetext set AnsSel=" & labansrs("AnsSrNo") & " where QID=" & gintlabind & " and AnsSrNo=" & intansind + 1, con)
                                    cmd17.ExecuteNonQuery()
                                Else
                                    If strans <> labansrs("Answer") Then
                                        Dim cmd17 As OleDbCommand = New OleDbCommand("update dragndrop_imagetext set AnsSel=" & intsel & " where QID=" & gintlabind & " and AnsSrNo=" & intansind + 1, con)
                                        cmd17.ExecuteNonQuery()
                                    End If
                                End If
                            End If
                            intansind = intansind + 1
                        End If
                    End If
                Loop
            End If
            labansrs.Close()
        End If
    End Sub
    ''' <summary>
    ''' Stores the match-type-2 choices: for indices 0 to 9, each visible label with text writes
    ''' that text to AnsSel of row AnsInd ind+1. lbldragtype2ans must have at least ten elements,
    ''' and an empty label leaves the earlier AnsSel in place.
    ''' </summary>
    Private Sub save_ansselectedfor_matchtype2()
        Dim ind As Integer
        Dim strans As String
        For ind = 0 To 9
            If lbldragtype2ans(ind).Visible = True Then
                strans = lbldragtype2ans(ind).Text
                ' Doubling single quotes lets the text sit inside the quoted SQL literal: O'Neil
                ' is sent as O''Neil.
                strans = Replace(strans, "'", "''")
                If strans <> "" Then
                    Dim cmd17 As OleDbCommand = New OleDbCommand("update dragndrop_matchtype2 set Anssel='" & strans & "' where Qid=" & gintlabind & " and AnsInd=" & ind + 1, con)
                    cmd17.ExecuteNonQuery()
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Grades a match-type-2 lab: every row whose Answer is not 'NA' needs an AnsSel equal to it,
    ''' ignoring case. A null AnsSel counts as "", so "vlan" matches "VLAN", while an unanswered row
    ''' fails.
    ''' </summary>
    Private Sub checkansfor_matchtype2ques()
        Dim blnq As Boolean
        Dim labansrs As OleDbDataReader
        blnq = True

        Dim cmd15 As OleDbCommand = New OleDbCommand("select Answer,AnsSel from dragndrop_matchtype2 where Qid=" & gintlabind & " and Answer<> 'NA'", con)
        labansrs = cmd15.ExecuteReader()
        Dim strans As String
        Do While labansrs.Read()
            strans = labansrs("Answer")
            If UCase(CStr(IIf(IsDBNull(labansrs("AnsSel")), "", labansrs("AnsSel")))) <> UCase(strans) Then
                blnq = False
                Exit Do
            End If
        Loop
        labansrs.Close()
        If blnq = True Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
    End Sub
    ''' <summary>
    ''' Stores the match-type-1 choices by pairing visible question rows, in provider order, with
    ''' lbldragtype2ans by position. Equal trimmed text stores the row's AnsSrno, and other text
    ''' stores the number in the label's Tag. As in the image type, only nonblank labels move the
    ''' index on, and there is no bound check against the array length.
    ''' </summary>
    Private Sub save_ansselectedfor_matchtype1()
        Dim labansrs As OleDbDataReader
        Dim intind As Short
        Dim intsel As Short
        Dim intctrlcnt As Integer
        Dim strans1 As String
        Dim strans2 As String

        intind = 0
        Dim cmd As OleDbCommand = New OleDbCommand("Select AnsSrno,Question from dragndrop_matchtype1 where QID=" & gintlabind & " and Quesctlvisible=yes", con)
        labansrs = cmd.ExecuteReader()
        If labansrs.HasRows Then
            Do While labansrs.Read()
                intsel = CShort(Val(lbldragtype2ans(intind).Tag))
                strans1 = Trim(lbldragtype2ans(intind).Text)
                strans2 = labansrs("Question")
                strans2 = Trim(strans2)
                If strans1 <> "" Then
                    If strans1 = strans2 Then
                        Dim cmd17 As OleDbCommand = New OleDbCommand("update dragndrop_matchtype1 set AnsSel=" & labansrs("AnsSrno") & " where QID=" & gintlabind & " and AnsSrno=" & intind + 1, con)
                        cmd17.ExecuteNonQuery()
                    Else
                        If strans1 <> labansrs("Question") Then
                            Dim cmd17 As OleDbCommand = New OleDbCommand("update dragndrop_matchtype1 set AnsSel=" & intsel & " where QID=" & gintlabind & " and AnsSrno=" & intind + 1, con)
                            cmd17.ExecuteNonQuery()
                        End If
                    End If
                    intind = intind + 1
                End If
            Loop
        End If
        labansrs.Close()
    End Sub
    ''' <summary>
    ''' Grades a match-type-1 lab: every row marked AnsCor needs AnsSel equal to its AnsSrno, and
    ''' the first mismatch makes the lab not completed.
    ''' </summary>
    Private Sub checkansfor_matchtype1ques()
        Dim blnq As Boolean
        Dim labansrs As OleDbDataReader
        blnq = True
        Dim cmd15 As OleDbCommand = New OleDbCommand("select AnsSrno,AnsSel from dragndrop_matchtype1 where Qid=" & gintlabind & " and AnsCor=yes", con)
        labansrs = cmd15.ExecuteReader()
        Do While labansrs.Read()
            If labansrs.Item("AnsSrno") <> labansrs.Item("AnsSel") Then
                blnq = False
                Exit Do
            End If
        Loop
        If blnq = True Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
        labansrs.Close()
    End Sub
    ''' <summary>
    ''' Clears the stored selections and randomisation values on every row of all three
    ''' drag-and-drop tables and deletes every HsIconCoord row, whatever the current lab.
    ''' </summary>
    Sub delete_table_entry()
        Dim cmd As OleDbCommand = New OleDbCommand("UPDATE dragndrop_matchtype1 SET AnsRand  = 0,AnsSel = 0", con)
        cmd.ExecuteNonQuery()
        Dim cmd12 As OleDbCommand = New OleDbCommand("update dragndrop_matchtype2 set AnsSel=Null", con)
        cmd12.ExecuteNonQuery()
        Dim cmd13 As OleDbCommand = New OleDbCommand("update dragndrop_imagetext set AnsRnd=0,AnsSel=0", con)
        cmd13.ExecuteNonQuery()
        Dim cmd14 As OleDbCommand = New OleDbCommand("delete from HsIconCoord ", con)
        cmd14.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Sets labuseranswers to 'NA' on every labcpex_answers row.
    ''' </summary>
    Sub del_cptable_entry()
        Dim cmd14 As OleDbCommand = New OleDbCommand("update labcpex_answers set labuseranswers='NA'", con)
        cmd14.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Does the same resets as delete_table_entry and del_cptable_entry, but only for the table of
    ''' the current gstrlabtype. Each reset still covers every row of that table, not just those of
    ''' labind.
    ''' </summary>
    Sub delete_labtype_entries(ByVal labind As Integer)
        Select Case gstrlabtype
            Case "DT1"
                Dim cmd As OleDbCommand = New OleDbCommand("UPDATE dragndrop_matchtype1 SET AnsRand  = 0,AnsSel = 0", con)
                cmd.ExecuteNonQuery()
            Case "DT2"
                Dim cmd12 As OleDbCommand = New OleDbCommand("update dragndrop_matchtype2 set AnsSel=Null", con)
                cmd12.ExecuteNonQuery()
            Case "DT3"
                Dim cmd13 As OleDbCommand = New OleDbCommand("update dragndrop_imagetext set AnsRnd=0,AnsSel=0", con)
                cmd13.ExecuteNonQuery()
            Case "HS"
                Dim cmd14 As OleDbCommand = New OleDbCommand("delete from HsIconCoord ", con)
                cmd14.ExecuteNonQuery()
            Case "CP"
                Dim cmd14 As OleDbCommand = New OleDbCommand("update labcpex_answers set labuseranswers='NA'", con)
                cmd14.ExecuteNonQuery()
        End Select


    End Sub
    ''' <summary>
    ''' Writes the .prf snapshot of a non-simulation lab's answers and records its name. A named
    ''' profile gives netplus&lt;lab&gt;-&lt;profind&gt;.prf, for example netplus12-3.prf, and the
    ''' others give netplus12-def.prf. The file is recreated each time, and a lab type not listed
    ''' below gets an empty file.
    ''' </summary>
    Private Sub save_lab_attempted_conffile()
        Dim scriptfilename As String
        Dim configfilename As String
        Dim strpath As String
        Dim ind As Integer
        scriptfilename = ""
        configfilename = ""
        If gstrlabprofile <> "" And gstrlabprofile <> "DefaultProfile" Then
            ind = fetch_profindex()
            configfilename = "netplus" & gintlabind & "-" & ind & ".prf"

            Dim cmd5 As OleDbCommand = New OleDbCommand("update lab_conf set lab_conf_filename=? where labind=" & gintlabind & " and profind=" & ind, con)
            cmd5.Parameters.AddWithValue("@lab_conf_filename", configfilename)
            cmd5.ExecuteNonQuery()
        ElseIf gstrlabprofile = "" Or gstrlabprofile = "DefaultProfile" Then
            configfilename = "netplus" & gintlabind & "-def.prf"
            Dim cmd5 As OleDbCommand = New OleDbCommand("update Lab_Exercises set lab_conf_filename=? where labind=" & gintlabind, con)
            cmd5.Parameters.AddWithValue("@lab_conf_filename", configfilename)
            cmd5.ExecuteNonQuery()
        End If
        strpath = App_path() & "\user_conf\" & configfilename
        If File.Exists(strpath) Then
            File.Delete(strpath)
        End If
        Using sw As StreamWriter = File.CreateText(strpath)

            Select Case gstrlabtype
                Case "DT1"
                    save_draganddroptype1tofile(sw)
                Case "DT2"
                    save_draganddroptype2tofile(sw)
                Case "DT3"
                    save_draganddroptype3tofile(sw)
                Case "HS"
                    save_hotspottypequestofile(sw)
                Case "CP"
                    savecpanstofile(sw)
            End Select
        End Using
    End Sub
    ''' <summary>
    ''' Writes column 2 of the lab's labcpex_answers row, the value the control-panel check
    ''' compares, as one line; with no row it writes an empty line.
    ''' </summary>
    Private Sub savecpanstofile(ByVal sw As StreamWriter)
        Dim strans2 As String
        Dim labansrs As OleDbDataReader
        strans2 = ""
        Dim cmd12 As OleDbCommand = New OleDbCommand("select * from labcpex_answers where labind=" & gintlabind, con)
        labansrs = cmd12.ExecuteReader()
        If labansrs.HasRows Then
            labansrs.Read()
            strans2 = labansrs(2)
        End If
        labansrs.Close()
        sw.WriteLine(strans2)
    End Sub
    ''' <summary>
    ''' Writes one "dtm1: AnsSrno:AnsSel:AnsRand" line per visible answer row in AnsSrNo order; the
    ''' prefix carries a space after its colon.
    ''' </summary>
    Private Sub save_draganddroptype1tofile(ByVal sw As StreamWriter)
        Dim labansrs As OleDbDataReader
        Dim ind1 As Integer
        Dim ind2 As Integer
        Dim ind3 As Integer
        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from dragndrop_matchtype1 where Qid=" & gintlabind & " and AnsCtlVisible=Yes order by AnsSrNo", con)
        labansrs = cmd1.ExecuteReader()
        Do While labansrs.Read()
            ind1 = labansrs("AnsSrno")
            ind2 = labansrs("AnsSel")
            ind3 = labansrs("AnsRand")
            sw.WriteLine("dtm1: " & ind1 & ":" & ind2 & ":" & ind3)
        Loop
        labansrs.Close()
    End Sub
    ''' <summary>
    ''' Writes one "dtm2: AnsInd:AnsSel" line per graded row in AnsInd order, with a null AnsSel
    ''' written as an empty field.
    ''' </summary>
    Private Sub save_draganddroptype2tofile(ByVal sw As StreamWriter)
        Dim labansrs As OleDbDataReader
        Dim ind As Integer
        Dim strans As String
        Dim cmd As OleDbCommand = New OleDbCommand("select AnsInd,Answer,AnsSel from dragndrop_matchtype2 where Qid=" & gintlabind & " and Answer<>'NA' order by AnsInd", con)

        labansrs = cmd.ExecuteReader()
        Do While labansrs.Read()
            ind = labansrs(0)
            strans = IIf(IsDBNull(labansrs("AnsSel")), "", labansrs("AnsSel"))
            sw.WriteLine("dtm2: " & ind & ":" & strans)
        Loop
        labansrs.Close()

    End Sub
    ''' <summary>
    ''' Writes one "dti: AnsSrNo:AnsSel:AnsRnd" line per visible answer row in AnsSrNo order, each
    ''' followed by an empty line.
    ''' </summary>
    Private Sub save_draganddroptype3tofile(ByVal sw As StreamWriter)
        Dim labansrs As OleDbDataReader
        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from dragndrop_imagetext where Qid=" & gintlabind & " and AnsCtlVisible=Yes order by AnsSrNo", con)
        Dim anssrno As Integer
        Dim ansel As Integer
        Dim ansrnd As Integer
        labansrs = cmd1.ExecuteReader()
        Do While labansrs.Read()
            anssrno = labansrs("AnsSrNo")
            ansel = labansrs("AnsSel")
            ansrnd = labansrs("AnsRnd")
            sw.WriteLine("dti: " & anssrno & ":" & ansel & ":" & ansrnd)
            sw.WriteLine()
        Loop
        labansrs.Close()
    End Sub
    ''' <summary>
    ''' Writes only the first HsIconCoord row of the lab as one "HS :" line. It holds columns 0 to 5
    ''' by position, with columns 2 and 3 converted to Single, then gintlabind, CtlPath and AnsCor.
    ''' </summary>
    Private Sub save_hotspottypequestofile(ByVal sw As StreamWriter)
        Dim labansrs As OleDbDataReader
        Dim ind1 As String
        Dim ind2 As String
        Dim ind3 As Single
        Dim ind4 As Single
        Dim tposx As Single
        Dim tposy As Single
        Dim pname As String
        pname = ""
        Dim cmd As OleDbCommand = New OleDbCommand("select * from HsIconCoord where Qid=" & gintlabind, con)
        labansrs = cmd.ExecuteReader()
        If labansrs.HasRows Then
            labansrs.Read()
            ind1 = labansrs(0)
            ind2 = labansrs(1)
            tposx = labansrs(2)
            tposy = labansrs(3)
            ind3 = labansrs(4)
            ind4 = labansrs(5)
            pname = labansrs("CtlPath")
            Dim blncor As Boolean = labansrs("AnsCor")
            sw.WriteLine("HS :" & ind1 & ":" & ind2 & ":" & tposx & ":" & tposy & ":" & ind3 & ":" & ind4 & ":" & gintlabind & ":" & pname & ":" & blncor)
        End If
        labansrs.Close()
    End Sub
    ''' <summary>
    ''' Marks the lab as attempted and completed in the store chosen by gstrlabprofile and then
    ''' writes the .prf snapshot; every passing check in this module ends here.
    ''' </summary>
    Private Sub update_labanswerstable()
        If gstrlabprofile = "" Then
            Dim cmd20 As OleDbCommand = New OleDbCommand("update Lab_Exercises set last_attempted=yes , lab_completed = yes where labind=" & gintlabind, con)
            cmd20.ExecuteNonQuery()
        ElseIf gstrlabprofile = "DefaultProfile" Then
            Dim cmd20 As OleDbCommand = New OleDbCommand("update Lab_Exercises set last_attempted=yes , lab_completed = yes where labind=" & gintlabind, con)
            cmd20.ExecuteNonQuery()
        ElseIf gstrlabprofile <> "" And gstrlabprofile <> "DefaultProfile" Then
            Dim ind As Integer
            ind = fetch_profindex()
            Dim cmd20 As OleDbCommand = New OleDbCommand("update lab_conf set last_attempted=yes ,lab_completed = yes where labind=" & gintlabind & " and profind=" & ind, con)
            cmd20.ExecuteNonQuery()
        End If
        save_lab_attempted_conffile()
    End Sub
    ''' <summary>
    ''' Marks the lab as attempted but not completed and writes the .prf snapshot, so a failed
    ''' attempt is also saved.
    ''' </summary>
    Private Sub update_labanswerstable_notcompleted()
        If gstrlabprofile = "" Then
            Dim cmd20 As OleDbCommand = New OleDbCommand("update Lab_Exercises set last_attempted=yes , lab_completed = no where labind=" & gintlabind, con)
            cmd20.ExecuteNonQuery()
        ElseIf gstrlabprofile = "DefaultProfile" Then
            Dim cmd20 As OleDbCommand = New OleDbCommand("update Lab_Exercises set last_attempted=yes , lab_completed = no where labind=" & gintlabind, con)
            cmd20.ExecuteNonQuery()
        ElseIf gstrlabprofile <> "" And gstrlabprofile <> "DefaultProfile" Then
            Dim ind As Integer
            ind = fetch_profindex()
            Dim cmd20 As OleDbCommand = New OleDbCommand("update lab_conf set last_attempted=yes ,lab_completed = no where labind=" & gintlabind & " and profind=" & ind, con)
            cmd20.ExecuteNonQuery()
        End If
        save_lab_attempted_conffile()
    End Sub
    ''' <summary>
    ''' Looks up the profind of the lab_profconfig row whose profname equals gstrlabprofile and
    ''' returns 0 when no row matches. A Nothing profile name is sent as "".
    ''' </summary>
    Private Function fetch_profindex()
        Dim rs0 As OleDbDataReader
        Dim profind As Integer
        Dim cmd2 As OleDbCommand = New OleDbCommand("select * from lab_profconfig where profname=?", con)
        cmd2.Parameters.AddWithValue("@profname", If(gstrlabprofile, ""))
        rs0 = cmd2.ExecuteReader()
        If rs0.HasRows Then
            rs0.Read()
            profind = rs0("profind")
        End If
        rs0.Close()
        Return profind
    End Function
    ''' <summary>
    ''' Closes and disposes the property, access-point, DHCP, MAC-filter, drag-and-drop and
    ''' control-panel forms. The first four also clear blnisfrunning.
    ''' </summary>
    Sub closeopenedforms()
        Dim frmtemp As Object

        Try
            ' The loop runs over a copy of Application.OpenForms because closing a form removes it
            ' from that collection, which would break enumeration of the live one. Any exception
            ' ends the loop quietly and leaves the remaining forms open.
            For Each frmtemp In New System.Collections.ArrayList(Application.OpenForms)
                If frmtemp.name = "frmipv4properties" Then
                    blnisfrunning = False
                    frmtemp.close()
                    frmtemp.dispose()
                End If
                If frmtemp.name = "frmaccesspoint" Then
                    blnisfrunning = False
                    frmtemp.close()
                    frmtemp.dispose()
                End If
                If frmtemp.name = "frmdhcpserver" Then
                    blnisfrunning = False
                    frmtemp.close()
                    frmtemp.dispose()
                End If
                If frmtemp.name = "frmmacaddfilterlist" Then
                    blnisfrunning = False
                    frmtemp.close()
                    frmtemp.dispose()
                End If
                If frmtemp.name = "frmdraganddroptype" Then
                    frmtemp.close()
                    frmtemp.dispose()
                End If
                If frmtemp.name = "frmwindowscontrolpanellabs" Then
                    frmtemp.close()
                    frmtemp.dispose()
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
End Module
