' Moves the simulator between lab exercises and resets the current one, working on shared form
' state: gintlabind, lab_name, expfilepath, prev_expfilepath, current_configfile and the console
' flags. Lab rows come from Lab_Exercises in ascending labind order, with column 0 as index, 1 as
' name, 2 as bookmark and 3 as a path relative to the labs folder. Reset, next, previous and
' last-lab loading each clear in-memory tables, then run the same fixed chain of *_fromfile
' readers over one config file. They then restore default console variables and open the lab
' manual at a bookmark. A console login check also reads the typed user name and password back out
' of txtconsole and matches them against dhcp_userlogin.
Imports System.Data.OleDb
Imports System.IO
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads key=value lines from load_labs.txt in the application folder. A labname line equal to
    ''' lab_name arms a flag, and the first labpath line after it gives the trimmed result. The flag
    ''' is never cleared, so the path is taken from the first labpath line anywhere after the match.
    ''' Returns "" when the file is missing or nothing matches. Example: "labname = Lab 3" then
    ''' "labpath = \labs\l3.txt", with lab_name "Lab 3", returns "\labs\l3.txt".
    ''' </summary>
    Private Function functoret_labpath() As String
        Dim strfpath As String = App_path() & "\load_labs.txt"
        Dim strline As String
        Dim strres() As String
        Dim blnlabcheck As Boolean = False
        Dim strlabpath As String = ""
        If File.Exists(strfpath) Then
            Dim fs As New FileStream(strfpath, FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fs)
            Do While sr.Peek() <> -1
                strline = sr.ReadLine()
                strline = Trim(strline)
                ' A blank line ends the whole scan with a message, even after a matching labname
                ' has been seen.
                If strline = "" Then
                    MsgBox("This version doesn't support this lab", MsgBoxStyle.Information)
                    sr.Close()
                    Return strline
                End If
                ' Splitting on "=" makes element 0 the key and element 1 the value. Text after a
                ' second "=" is dropped: "a=b=c" gives the value "b".
                strres = Split(strline, "=")
                strres(0) = Trim(strres(0))
                If strres(0) = "labname" Then
                    If Trim(strres(1)) = lab_name Then
                        blnlabcheck = True
                    End If
                ElseIf strres(0) = "labpath" Then
                    If blnlabcheck Then
                        strlabpath = Trim(strres(1))
                        Exit Do
                    End If
                End If
            Loop
            sr.Close()
        End If
        Return strlabpath
    End Function
    ''' <summary>
    ''' Finds the current lab's bookmark in labs-sim.txt, using the same labname/labpath matching as
    ''' functoret_labpath. It then opens a new frmlabs window, selects the tree node named
    ''' strparentnode and jumps the embedded PDF viewer to that named destination. If no entry
    ''' matches, the bookmark stays "" and the window still opens.
    ''' </summary>
    Public Sub view_labmanual()
        Dim frmlab As frmlabs
        Dim trlabexercisenode As TreeNode
        Dim strlabmanualpath As String = ""
        Dim strlabmanualfile As String = "labs-sim.txt"
        Dim strres() As String
        Dim blnlabname As Boolean = False
        Dim strbookmarkname As String = ""
        strlabmanualpath = App_path() & "\" & strlabmanualfile
        If File.Exists(strlabmanualpath) Then
            Dim fs As New FileStream(strlabmanualpath, FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fs)
            Dim strline As String
            Do While sr.Peek() <> -1
                strline = sr.ReadLine()
                strline = Trim(strline)
                strres = Split(strline, "=")
                strres(0) = Trim(strres(0))
                If strres(0) = "labname" Then
                    If Trim(strres(1)) = lab_name Then
                        blnlabname = True
                    End If
                ElseIf strres(0) = "labpath" Then
                    If blnlabname Then
                        ' The labpath value is split on spaces, and the second word minus its
                        ' first character becomes the bookmark. Example: "manual.pdf #lab3" gives
                        ' "#lab3", and Mid(…, 2) turns that into "lab3".
                        strres = Split(Trim(strres(1)), " ")
                        strbookmarkname = Trim(strres(1))
                        strbookmarkname = Mid(strbookmarkname, 2)
                        Exit Do
                    End If
                End If
            Loop
            sr.Close()
        End If
        frmlab = New frmlabs()
        frmlab.Show()
        ' Recorded so that butnext_Click knows to hide any open frmlabs windows before it loads
        ' another lab.
        mnulabmanual = True
        ' When frm_load_labs is set and the manual opens maximized, it is restored to normal size
        ' and placed at x 672, y 0.
        If frm_load_labs Then
            If frmlab.WindowState = FormWindowState.Maximized Then
                frmlab.WindowState = FormWindowState.Normal
                frmlab.Left = 672
                frmlab.Top = 0
            End If
        End If
        trlabexercisenode = New TreeNode
        ' Only top-level nodes are compared. The first node whose text equals strparentnode is
        ' selected and expanded, and the TreeNode created just above is replaced by the loop
        ' variable.
        For Each trlabexercisenode In frmlab.trlabexercise.Nodes
            If trlabexercisenode.Text = strparentnode Then
                frmlab.trlabexercise.SelectedNode = trlabexercisenode
                frmlab.trlabexercise.SelectedNode.Expand()
                Exit For
            End If
        Next
        frmlab.adobereader.setNamedDest(strbookmarkname)
    End Sub
    ''' <summary>
    ''' Completes the console login. fetchserverpass reads spass from the console, and suname must
    ''' already have been set by fetchserverusername. The loop stops at the first dhcp_userlogin row
    ''' whose username and passwd both equal those values. On success the device name and ":" are
    ''' appended to the console. On failure, suspass is cleared and serverpass set, and an error
    ''' plus a new "User Name:" prompt are appended, so input restarts at the user name.
    ''' </summary>
    Private Sub checkserverusernameandpass()
        Dim dr As OleDb.OleDbDataReader
        Dim strusername As String
        Dim strpass As String
        Dim blncheckvaliduserpass As Boolean = False
        Call fetchserverpass()
        Dim cmdsel As New OleDb.OleDbCommand("select username,passwd from  dhcp_userlogin", con)
        dr = cmdsel.ExecuteReader
        Do While dr.Read()
            strusername = dr.Item(0)
            strpass = dr.Item(1)
            If strusername = suname And strpass = spass Then
                blncheckvaliduserpass = True
                Exit Do
            End If
        Loop
        dr.Close()
        Dim strerr As String
        If blncheckvaliduserpass Then
            prompt = ":"
            strerr = txtconsole.Text
            strerr = strerr & device & prompt
            ' The console is updated by selecting all of its text and replacing the selection with
            ' the old text plus the addition. The SendKeys calls queue Up and End keystrokes to
            ' move the caret.
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            outputdisp = True
            SendKeys.Send("{UP}")
            SendKeys.Send("{END}")
            txtconsole.SelectedText = strerr
        Else
            suspass = False
            serverpass = True
            outputdisp = True
            Dim stroutfsterr As String
            stroutfsterr = txtconsole.Text
            stroutfsterr = stroutfsterr & "wrong username or password please check" & vbNewLine & "User Name:"
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = stroutfsterr
            SendKeys.Send("{UP}")
            SendKeys.Send("{END}")
        End If
    End Sub
    ''' <summary>
    ''' Recovers the typed password from the console text, split into lines on vbNewLine. i keeps
    ''' its default 0, so the first console line is tested first. Next comes the line before the
    ''' last element, and the last resort takes the text after ":" on that line. Example: device
    ''' "Server", prompt "password:", line "Serverpassword:abc" (18 chars) gives x = 18 - 6 - 9 = 3,
    ''' so the result is "abc".
    ''' </summary>
    Private Sub fetchserverpass()
        Dim stline As Integer = 0
        Dim spline As Integer
        Dim sparray() As String = Split(txtconsole.Text, vbNewLine)
        Dim slen As Integer = Len(sparray(stline))
        spline = UBound(sparray)
        Dim i, x As Integer
        Dim dlen As Integer
        dlen = Len(device)
        If sparray(i) <> "" And Strings.Left(sparray(i), dlen) = device Then
            x = Len(sparray(i)) - Len(device) - Len(prompt)
            spass = Strings.Right(sparray(i), x)
        ElseIf Strings.Left(sparray(spline - 1), dlen) = device Then
            x = Len(sparray(spline - 1)) - Len(device) - Len(prompt)
            spass = Strings.Right(sparray(spline - 1), x)
        Else
            ' Fallback for a line such as "password: abc". The second ":"-separated piece is
            ' trimmed to "abc".
            Dim pwolds() As String
            pwolds = Split(sparray(spline - 1), ":")
            spass = Trim(pwolds(1))
        End If
    End Sub
    ''' <summary>
    ''' Same three-way parse as fetchserverpass, but it stores the result in suname. The length
    ''' subtracted is that of the prompt current at call time, because the prompt only changes
    ''' afterwards.
    ''' </summary>
    Private Sub fetchserverusername()
        Dim stline As Integer = 0
        Dim spline As Integer
        Dim sparray() As String = Split(txtconsole.Text, vbNewLine)
        Dim slen As Integer = Len(sparray(stline))
        spline = UBound(sparray)
        Dim i, x As Integer
        Dim dlen As Integer
        dlen = Len(device)
        If sparray(i) <> "" And Strings.Left(sparray(i), dlen) = device Then
            x = Len(sparray(i)) - Len(device) - Len(prompt)
            suname = Strings.Right(sparray(i), x)
        ElseIf Strings.Left(sparray(spline - 1), dlen) = device Then
            x = Len(sparray(spline - 1)) - Len(device) - Len(prompt)
            suname = Strings.Right(sparray(spline - 1), x)
        Else
            Dim userold() As String
            userold = Split(sparray(spline - 1), ":")
            ' If the line has no ":", suname is left unchanged instead of indexing a missing
            ' element.
            If UBound(userold) > 0 Then
                suname = Trim(userold(1))
            End If
        End If
        ' Switching the prompt to "password:" and setting suspass means the next parse, in
        ' fetchserverpass, subtracts 9 characters of prompt after the device name.
        prompt = "password:"
        suspass = True
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then deletes the user's saved config file for this lab. It clears the
    ''' lab's attempted, completed and config-name fields and marks it reset, clears the success
    ''' flags in the three answer tables, and reloads the lab's default config.
    ''' </summary>
    Private Sub butreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butreset.Click
        If MsgBox("Do you want to reset the current lab?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Return
        End If
        Dim retLab As OleDb.OleDbCommand
        ' Runs before the updates so it reads the lab row as it was before the reset overwrote it.
        fetchconfig_filename_delete(gintlabind)
        retLab = New OleDb.OleDbCommand("update Lab_Exercises set last_attempted=No,lab_completed=No,lab_reset=yes,lab_conf_filename='NA' where labind=" & gintlabind, con)
        retLab.ExecuteNonQuery()
        retLab = New OleDb.OleDbCommand("update Lab_Answers set labsuccess=no where labind=" & gintlabind, con)
        retLab.ExecuteNonQuery()
        retLab = New OleDb.OleDbCommand("update LabConsole_Answers set userans=no where labind=" & gintlabind, con)
        retLab.ExecuteNonQuery()
        retLab = New OleDb.OleDbCommand("update Lab_GUIAnswers set labsuccess=no where labind=" & gintlabind, con)
        retLab.ExecuteNonQuery()
        proctoreset_currentlab()
    End Sub
    ''' <summary>
    ''' Reads column index 7 of the lab's row as a file name and deletes that file from the
    ''' user_conf folder if it exists. With no row, strconf stays "" and nothing is read.
    ''' </summary>
    Private Sub fetchconfig_filename_delete(ByVal intlabind As Integer)
        Dim dr As OleDb.OleDbDataReader
        Dim strconf As String = ""
        Dim cmdsel As New OleDb.OleDbCommand("select * from Lab_Exercises where labind=" & intlabind, con)
        dr = cmdsel.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            strconf = dr.Item(7)
        End If
        dr.Close()
        Dim strpath As String = App_path() & "\user_conf\" & strconf
        If File.Exists(strpath) Then
            File.Delete(strpath)
        End If
    End Sub
    ''' <summary>
    ''' Reloads the current lab from its default config. functoret_labpath supplies the relative
    ''' path, which is kept in expfilepath, while the full path goes to current_configfile. The
    ''' method then clears the step boxes, refetches the steps, resets completion state and rebuilds
    ''' everything through the reader chain. Finally it writes the start banner to the console and
    ''' leaves it editable.
    ''' </summary>
    Private Sub proctoreset_currentlab()
        Dim intend As Integer
        Dim i As Integer
        Dim strlabpath As String = functoret_labpath()
        expfilepath = strlabpath
        strlabpath = App_path() & strlabpath
        current_configfile = strlabpath
        Me.Cursor = Cursors.WaitCursor
        ' The loop stops one short of the upper bound. With UBound 5, indices 0 to 4 are cleared
        ' and element 5 is left untouched.
        intend = UBound(txtincsteps) - 1
        For i = 0 To intend
            txtincsteps(i).BackColor = Color.White
            txtincsteps(i).Width = 10
            txtincsteps(i).Height = 16
            txtlabsteps(i).Size = New Size(10, 20)
            txtlabsteps(i).Text = ""
        Next
        fetch_labsteps()
        gblnlabsuccess = False
        gintlabcomplete = 0
        Call assigndeftableto_variables()
        Call delete_tableentries()
        ' ReDim without Preserve discards the previous lab's entries, leaving one-element arrays.
        ReDim ipaddarr(0)
        ReDim redist_prot(0)
        Call insertdatato_routervartable()
        Call delcolumn()
        ' Each reader takes the same config file, and they run in a fixed order that matches the
        ' other load paths in this class.
        Call openfile(current_configfile)
        Call fetch_netdesfromfile(current_configfile)
        Call subint_fromfile(current_configfile)
        Call switchmacaddr_fromfile(current_configfile)
        Call devcoordinates_fromfile(current_configfile)
        Call devconntype_fromfile(current_configfile)
        Call pcipv4prop_fomfile(current_configfile)
        Call pcipv4wirelessprop_fromfile(current_configfile)
        Call accpointautoconfdhcp_fromfile(current_configfile)
        Call accpointstaticip_fromfile(current_configfile)
        Call accpointwirelessconf_fromfile(current_configfile)
        Call dhcpserverparameters_fromfile(current_configfile)
        Call dhcpuserlogin_fromfile(current_configfile)
        Call accpointmacfilter_fromfile(current_configfile)
        Call bgptableinfo_fromfile(current_configfile)
        Call fetch_netdgmpathfromlabpath(current_configfile)
        Call fetchthedevusedandind()
        Call updateintstatefor_pc()
        Call populate_arptable()
        Call rempcswitchfrom_inttbl()
        Call procto_loadethiplist_table()
        Call add_sw_riplist()
        outputdisp = False
        buffer1 = ""
        response = "nill"
        moredisp = False
        ' Remembered so that a later load with an empty path can fall back to it.
        prev_expfilepath = expfilepath
        txtconsole.Text = ""
        startpmt = True
        txtconsole.SelectionStart = 0
        txtconsole.SelectedText = "       The lab simulator is a " & vbNewLine & "software-based tool provided for" & vbNewLine & "learning purpose." & vbNewLine & vbNewLine & "      Press ""Enter"" to start"
        txtconsole.Focus()
        txtconsole.ReadOnly = False
        MsgBox("Lab has been reset to default values", MsgBoxStyle.OkOnly, "Reset Lab")
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Saves completion for the current lab first, then refuses to continue while the network
    ''' designer is open. The query returns every lab with a higher labind in ascending order, so
    ''' the first row read is the next lab. Its index, name, bookmark and path then become current
    ''' before it is loaded.
    ''' </summary>
    Private Sub butnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnext.Click
        Dim lab_path As String
        Dim strbookmarkname As String
        Dim cmd As OleDb.OleDbCommand
        save_labcompleted()
        If check_networkdesigner_opened() Then
            MsgBox("Please close the network designer to load the next lab", MsgBoxStyle.OkOnly)
            ' The cursor is reset here even though this handler has not changed it yet.
            Me.Cursor = Cursors.Default
            Return
        End If
        cmd = New OleDb.OleDbCommand("SELECT * from Lab_Exercises where labind > " & gintlabind & " ORDER BY labind", con)
        Dim dr As OleDb.OleDbDataReader
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            If mnulabmanual Then
                Try
                    ' Hides open lab manual windows by name through late binding. Any exception
                    ' while walking the open forms is swallowed.
                    For Each obj In Application.OpenForms
                        If obj.name = "frmlabs" Then
                            obj.hide()
                        End If
                    Next
                Catch ex As Exception

                End Try
            End If
            dr.Read()
            gintlabind = dr.Item(0)
            lab_name = dr.Item(1)
            strbookmarkname = dr.Item(2)
            lab_path = dr.Item(3)
            If lab_path <> "" Then
                ' Stored lab paths are relative to the labs folder. An empty path is left empty,
                ' so proctoload_nextorprevlab reports the failure.
                lab_path = "\labs\" & lab_path
            End If
            strconsoleres1 = ""
            Call proctoload_nextorprevlab(lab_path, strbookmarkname)

        Else
            ' gintlabind ends up unchanged. Reaching the end only disables the Next button and
            ' shows a message.
            IntPrevQuestionId = gintlabind
            butnext.Enabled = False
            gintlabind = IntPrevQuestionId
            MsgBox("You are at the last lab exercises", MsgBoxStyle.Information)
        End If
        dr.Close()
    End Sub
    ''' <summary>
    ''' Reads statusof_netdes from the first row of tempnetdes. With no rows, the result is the
    ''' Boolean default, False.
    ''' </summary>
    Private Function check_networkdesigner_opened() As Boolean
        Dim dr As OleDb.OleDbDataReader
        Dim strchkcmd As String
        Dim cmd As OleDb.OleDbCommand
        Dim blnstatus As Boolean
        strchkcmd = "select statusof_netdes from tempnetdes"
        cmd = New OleDb.OleDbCommand(strchkcmd, con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            blnstatus = dr.Item(0)
        End If
        dr.Close()
        Return blnstatus
    End Function
    ''' <summary>
    ''' Returns column 2, the bookmark, of the current lab's row, or "" when no row matches
    ''' gintlabind.
    ''' </summary>
    Private Function fetch_bookmarkname() As String
        Dim bname As String = ""
        Dim dr As OleDb.OleDbDataReader
        Dim strcmd As String
        Dim cmd As OleDb.OleDbCommand
        strcmd = "SELECT * from Lab_Exercises where labind =" & gintlabind
        cmd = New OleDb.OleDbCommand(strcmd, con)
        dr = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            bname = dr.Item(2)
        End If
        dr.Close()
        Return bname
    End Function
    ''' <summary>
    ''' Descending order makes the first row the nearest lower labind. The Do loop always exits on
    ''' its first pass, so the body runs once. On the first lab, Next is re-enabled and a message is
    ''' shown.
    ''' </summary>
    Private Sub butprevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmd As OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim lab_path As String
        Do
            cmd = New OleDb.OleDbCommand("SELECT * from Lab_Exercises where labind < " & gintlabind & " ORDER BY labind desc", con)

            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                dr.Read()
                gintlabind = dr.Item(0)
                Dim strbookmarkname As String = dr.Item(2)
                lab_path = dr.Item(3)
                If lab_path <> "" Then
                    lab_path = "\labs\" & lab_path
                End If
                proctoload_nextorprevlab(lab_path, strbookmarkname)
                Exit Do
            Else
                IntPrevQuestionId = gintlabind
                butnext.Enabled = True
                MsgBox("You are at the first labexercise", MsgBoxStyle.Information)
                Exit Do
            End If

        Loop
        dr.Close()
    End Sub
    ''' <summary>
    ''' Loads the lab after gintlabind straight from its default config, without checking for a
    ''' saved attempt. Unlike proctoload_nextorprevlab, it shows no success message and does not
    ''' redraw the console banner.
    ''' </summary>
    Private Sub proctoload_lastlab()
        Dim cmd As OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim lab_path As String = ""
        Dim strbookmarkname As String = ""
        cmd = New OleDb.OleDbCommand("SELECT * from Lab_Exercises where labind > " & gintlabind & " ORDER BY labind", con)
        dr = cmd.ExecuteReader()
        If dr.HasRows Then
            dr.Read()
            gintlabind = dr.Item(0)
            strbookmarkname = dr.Item(2)
            lab_path = dr.Item(3)
            If lab_path <> "" Then
                lab_path = "\labs\" & lab_path
            End If
        End If
        dr.Close()
        expfilepath = ""
        If lab_path <> "" Then
            If gblnopenexp Then
                gblnopenexp = False
            End If
            expfilepath = lab_path
            If expfilepath = "" Then
                expfilepath = prev_expfilepath
            End If
            Call checkforexpfilepathfolder(expfilepath)
            Me.Cursor = Cursors.WaitCursor
            lab_path = App_path() & lab_path
            If File.Exists(lab_path) Then
                current_configfile = lab_path
                Call assigndeftableto_variables()
                Call delete_tableentries()
                gintlabcomplete = 0
                gblnlabsuccess = False
                ReDim ipaddarr(0)
                ReDim redist_prot(0)
                Call insertdatato_routervartable()
                Call delcolumn()
                Call openfile(lab_path)
                Call fetch_netdesfromfile(lab_path)
                Call subint_fromfile(lab_path)
                Call switchmacaddr_fromfile(lab_path)
                Call devcoordinates_fromfile(lab_path)
                Call devconntype_fromfile(lab_path)
                Call pcipv4prop_fomfile(lab_path)
                Call pcipv4wirelessprop_fromfile(lab_path)
                Call accpointautoconfdhcp_fromfile(lab_path)
                Call accpointstaticip_fromfile(lab_path)
                Call accpointwirelessconf_fromfile(lab_path)
                Call dhcpserverparameters_fromfile(lab_path)
                Call dhcpuserlogin_fromfile(lab_path)
                Call accpointmacfilter_fromfile(lab_path)
                Call bgptableinfo_fromfile(lab_path)
                Call fetch_netdgmpathfromlabpath(lab_path)
                Call fetchthedevusedandind()
                Call updateintstatefor_pc()
                Call populate_arptable()
                Call rempcswitchfrom_inttbl()
                Call procto_loadethiplist_table()
                Call add_sw_riplist()
                ' This update has no WHERE clause, so last_attempted is cleared on every lab row.
                cmd = New OleDb.OleDbCommand("update Lab_Exercises set last_attempted=No", con)
                cmd.ExecuteNonQuery()
                outputdisp = False
                buffer1 = ""
                response = "nill"
                moredisp = False
                prev_expfilepath = expfilepath
                Call proctoloadnetdgm()
                Call view_labmanual1(strbookmarkname)
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
                MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure")
            End If
        Else
            Me.Cursor = Cursors.Default
            MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure")
        End If
    End Sub
    ''' <summary>
    ''' Shared loader for next and previous. If functocheck_labattempted names a saved attempt, that
    ''' file is restored through lastattempted_configfile. Otherwise the default config under the
    ''' application folder is read through the full reader chain. Both branches end in
    ''' setdefvaluesforroutsim1, and an empty path or missing file shows a failure message instead.
    ''' </summary>
    Private Sub proctoload_nextorprevlab(ByVal lab_path As String, ByVal labbookmarkname As String)
        expfilepath = ""
        If lab_path <> "" Then
            If gblnopenexp Then
                gblnopenexp = False
            End If
            Dim strlabattemptfilename As String = functocheck_labattempted()
            If strlabattemptfilename <> "" Then
                Me.Cursor = Cursors.WaitCursor
                Call lastattempted_configfile(strlabattemptfilename)
                Call setdefvaluesforroutsim1(labbookmarkname)
                Me.Cursor = Cursors.Default
            Else
                expfilepath = lab_path
                If expfilepath = "" Then
                    expfilepath = prev_expfilepath
                End If
                ' Receives the relative path, because the application folder is only prefixed on
                ' the next lines.
                Call checkforexpfilepathfolder(expfilepath)
                Me.Cursor = Cursors.WaitCursor
                lab_path = App_path() & lab_path
                If File.Exists(lab_path) Then
                    current_configfile = lab_path
                    Call assigndeftableto_variables()
                    ' Table clearing and the reset of gintlabcomplete, gblnlabsuccess and the two
                    ' arrays happen before any reader runs.
                    Call delete_tableentries()
                    gintlabcomplete = 0
                    gblnlabsuccess = False
                    ReDim ipaddarr(0)
                    ReDim redist_prot(0)
                    Call insertdatato_routervartable()
                    Call delcolumn()
                    Call openfile(lab_path)
                    Call fetch_netdesfromfile(lab_path)
                    Call subint_fromfile(lab_path)
                    Call switchmacaddr_fromfile(lab_path)
                    Call devcoordinates_fromfile(lab_path)
                    Call devconntype_fromfile(lab_path)
                    Call pcipv4prop_fomfile(lab_path)
                    Call pcipv4wirelessprop_fromfile(lab_path)
                    Call accpointautoconfdhcp_fromfile(lab_path)
                    Call accpointstaticip_fromfile(lab_path)
                    Call accpointwirelessconf_fromfile(lab_path)
                    Call dhcpserverparameters_fromfile(lab_path)
                    Call dhcpuserlogin_fromfile(lab_path)
                    Call accpointmacfilter_fromfile(lab_path)
                    Call bgptableinfo_fromfile(lab_path)
                    Call fetch_netdgmpathfromlabpath(lab_path)
                    Call fetchthedevusedandind()
                    Call updateintstatefor_pc()
                    Call populate_arptable()
                    Call rempcswitchfrom_inttbl()
                    Call procto_loadethiplist_table()
                    Call add_sw_riplist()
                    Call setdefvaluesforroutsim1(labbookmarkname)
                    Me.Cursor = Cursors.Default
                Else
                    Me.Cursor = Cursors.Default
                    MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure")
                End If
            End If
        Else
            Me.Cursor = Cursors.Default
            MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure")
        End If
    End Sub
    ''' <summary>
    ''' Final step after a successful load. It resets the console parsing variables and records
    ''' prev_expfilepath, then reports success before loading the network diagram. After that it
    ''' writes the start banner with startpmt set, checks lab completion, clears TopMost and opens
    ''' the lab manual at the given bookmark.
    ''' </summary>
    Private Sub setdefvaluesforroutsim1(ByVal labbookmarkname As String)
        outputdisp = False
        buffer1 = ""
        response = "nill"
        moredisp = False
        prev_expfilepath = expfilepath
        MsgBox("Lab Exercise has been Successfully loaded into the Simulator", MsgBoxStyle.OkOnly, "Load Lab Success")
        Call proctoloadnetdgm()
        txtconsole.Text = ""
        txtconsole.SelectionStart = 0
        txtconsole.SelectedText = "       The lab simulator is a " & vbNewLine & "software-based tool provided for" & vbNewLine & "learning purpose." & vbNewLine & vbNewLine & "      Press ""Enter"" to start"
        startpmt = True
        txtconsole.Focus()
        txtconsole.ReadOnly = False
        strconsoleres1 = ""
        proctocheckfor_labcompletion()
        ' TopMost is cleared so the lab manual window opened next is not kept behind this form.
        If TopMost = True Then
            TopMost = False
        End If
        Call view_labmanual1(labbookmarkname)
    End Sub
End Class
