' Formats what the simulated console shows after a command is entered and runs the follow-up steps
' of a few multi-step commands. functocheckfor_cmdfindtrue is the hub: it may fill response for a
' few built-in commands, then rebuilds the console text from txtconsole.Text, response, buffer1,
' device and prompt. Form-level flags (cmdstatus, incompcmd, ambcmd, _helpDisplayed, ctrlz,
' userpass, showcmd and others) pick which helper shapes the output, and each helper clears the
' flags it handles. The remaining routines read the typed text from the last console line into
' query_rec and drive the reload and TFTP copy dialogs through the OleDb tables and files in the
' application folder.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the full console text to show next. Normal output is built only when cmdstatus is
    ''' True and neither incompcmd nor ambcmd is set; otherwise the incomplete, ambiguous or
    ''' disabled message helper builds the text instead.
    ''' </summary>
    Private Function functocheckfor_cmdfindtrue() As String
        Dim Chkifthisfunccalled As Boolean = False
        Dim inttmp As String
        Dim disp_buffer As String = ""
        ' Because And does not short-circuit, both sides are always evaluated, so scmds must hold
        ' at least two elements for every test in this chain, netstat included.
        If scmds(0) = "interface" And scmds(1) = "loopback" Then
            ' The name checked is "loopback" followed by loopback_int_num, for example "loopback0"
            ' when the number is 0.
            inttmp = "loopback" & loopback_int_num
            Dim sqllpint As String = "SELECT * FROM int_device INNER JOIN int_det ON int_device.int_index = int_det.ref where int_device.dev_name = ? and int_det.int_name = ? "
            Dim cmdlpint As New OleDbCommand(sqllpint, con)
            ' If(deviceused, "") passes an empty string instead of Nothing when no device is
            ' selected.
            cmdlpint.Parameters.AddWithValue("?", If(deviceused, ""))
            cmdlpint.Parameters.AddWithValue("?", inttmp)
            Dim rdrlpint As OleDbDataReader = cmdlpint.ExecuteReader
            ' With no matching device/interface row, the command is refused and the prompt falls
            ' back to global configuration mode.
            If Not rdrlpint.HasRows Then
                response = "Only one Loopback Interface is supported"
                prompt = "(config)#"
            End If
            rdrlpint.Close()
        ElseIf scmds(0) = "ipconfig" And scmds(1) = "/all" Then
            response = proctodisp_ipconfigall()
        ElseIf scmds(0) = "ipconfig" And scmds(1) = "/release" Then
            response = proctodisp_ipconfigrelease()
        ElseIf scmds(0) = "ipconfig" And scmds(1) = "/renew" Then
            response = proctodisp_ipconfigrenew()
        ElseIf scmds(0) = "arp" And scmds(1) = "-a" Then
            response = proctodisp_pcarpdet()
        ElseIf scmds(0) = "netstat" Then
            response = proctodisp_netstatdet()
        End If
        ' This is reset on every call, whatever branch ran above.
        _startPromptFront = False
        If (cmdstatus Or Chkifthisfunccalled) And Not incompcmd And Not ambcmd Then

            disp_buffer = txtconsole.Text
            ' "nill" marks that no response is pending; it is restored after appending so the same
            ' response is never printed twice.
            If response <> "nill" Then
                ' After help output or Ctrl+Z an extra line break goes before the response, and
                ' both flags are consumed here.
                If _helpDisplayed = True Or ctrlz = True Then
                    _helpDisplayed = False
                    ctrlz = False
                    disp_buffer = disp_buffer & vbCrLf & response & vbCrLf
                    response = "nill"
                Else
                    disp_buffer = disp_buffer & response & vbCrLf
                    response = "nill"
                End If
            End If

            ' Compared case-insensitively, so "RELOAD" also triggers the save dialog.
            If StrComp(rcommand, "reload", CompareMethod.Text) = 0 Then
                disp_buffer = proctocheckfor_reloadcommand(disp_buffer)
            End If

            ' The first true flag wins, so login and password prompts take precedence over show
            ' output and the plain prompt; each handler clears its own flag. In the final branch,
            ' device "Router" with prompt "#" ends the text with "Router#".
            If userpass = True Then
                disp_buffer = setcondforuserpass(disp_buffer)
            ElseIf telnetpass = True Then
                disp_buffer = setcondfortelnetpass(disp_buffer)
            ElseIf serveruname = True Then
                disp_buffer = setcondfor_serverusernameandpassword(disp_buffer)
            ElseIf showcmd = True Then
                disp_buffer = setcondforshowcmd(disp_buffer)
            ElseIf _helpDisplayed = True Or ctrlz = True Then
                _helpDisplayed = False
                ctrlz = False
                disp_buffer = disp_buffer & vbCrLf & buffer1 & device & prompt
                buffer1 = ""
            ElseIf dev_select = True And suspass = False Then
                disp_buffer = disp_buffer & buffer1 & vbCrLf & device & prompt
                dev_select = False
                buffer1 = ""
            ElseIf UCase(prompt) = UCase("Enter host address:") Then
                disp_buffer = disp_buffer & buffer1 & prompt
                buffer1 = ""
            ElseIf UCase(prompt) = UCase("Enter Destination filename:") Then
                disp_buffer = disp_buffer & buffer1 & prompt
                buffer1 = ""
            ElseIf UCase(prompt) = UCase("Enter address of remote host[]:") Then
                disp_buffer = disp_buffer & buffer1 & prompt
                buffer1 = ""
            ElseIf UCase(prompt) = UCase("Enter Destination filename[]:") Then
                disp_buffer = disp_buffer & buffer1 & prompt
                buffer1 = ""
            ElseIf prompt = "password:" Then
                disp_buffer = disp_buffer & prompt
                buffer1 = ""
            Else
                disp_buffer = disp_buffer & buffer1 & device & prompt
                buffer1 = ""
            End If


        ElseIf incompcmd = True Then
            disp_buffer = condforincompcmd()
        ElseIf ambcmd = True Then
            disp_buffer = condforambcmd()
        ElseIf cmdstatus = False Then
            disp_buffer = condforcmdstatus()
        End If
        functocheckfor_cmdfindtrue = disp_buffer
    End Function
    ''' <summary>
    ''' Appends the telnet password prompt once. Clearing telnetpass makes sure the next call does
    ''' not prompt again.
    ''' </summary>
    Private Function setcondfortelnetpass(ByVal buffer As String) As String
        outputdisp = True
        If _helpDisplayed = True Then
            _helpDisplayed = False
            buffer = buffer & vbCrLf & "password:"
        Else
            buffer = buffer & "password:"
        End If
        telnetpass = False
        setcondfortelnetpass = buffer
    End Function
    ''' <summary>
    ''' Both branches add a line break before "User Name:". Setting serverpass passes the login
    ''' dialog on to its password step.
    ''' </summary>
    Private Function setcondfor_serverusernameandpassword(ByVal buffer As String) As String
        outputdisp = True
        If _helpDisplayed = True Then
            _helpDisplayed = False
            buffer = buffer & vbCrLf & "User Name:"
        Else
            buffer = buffer & vbCrLf & "User Name:"
        End If
        serveruname = False
        serverpass = True
        setcondfor_serverusernameandpassword = buffer
    End Function
    ''' <summary>
    ''' Adds buffered show output. With paging on, only the first 20 lines (indices 0 to 19) are
    ''' kept and "--MORE--" is added, so buffer1 must hold at least 20 lines or showdisp(i) goes out
    ''' of range.
    ''' </summary>
    Private Function setcondforshowcmd(ByVal buffer As String) As String
        Dim i As Integer
        If moredisp = True Then
            showdisp = Split(buffer1, vbCrLf)
            buffer1 = ""
            For i = 0 To 19
                buffer1 = buffer1 & showdisp(i) & vbCrLf
            Next
            buffer1 = buffer1 & "--MORE--"
            ' One screen has been used, so the count of remaining screens drops by one.
            screens = screens - 1
        End If
        If _helpDisplayed = True Or ctrlz = True Then
            _helpDisplayed = False
            ctrlz = False
            ' While "--MORE--" is showing, no device prompt is added because the pager is still
            ' waiting.
            If moredisp = True Then
                buffer = buffer & vbCrLf & buffer1
            Else
                buffer = buffer & vbCrLf & buffer1 & device & prompt
            End If
        Else
            If moredisp = True Then
                buffer = buffer & buffer1
            Else
                buffer = buffer & buffer1 & device & prompt
            End If
        End If


        buffer1 = ""
        showcmd = False
        setcondforshowcmd = buffer
    End Function
    ''' <summary>
    ''' Starts a password entry. Help output or a pending space display adds a line break first.
    ''' </summary>
    Private Function setcondforuserpass(ByVal buffer As String) As String
        outputdisp = True
        If _helpDisplayed = True Then
            _helpDisplayed = False
            buffer = buffer & vbCrLf & "password:"
        ElseIf spacedisp = True Then
            spacedisp = False
            buffer = buffer & vbCrLf & "password:"
        Else
            buffer = buffer & "password:"
        End If
        ' ReDim makes passchr a fresh, cleared array with indices 0 to passwdlen1. A stored
        ' password "cisco" gives passwdlen1 = 5 and indices 0 to 5. passwdlen keeps the same
        ' length.
        userpasscheck = True
        ReDim passchr(passwdlen1)
        passwdlen = passwdlen1
        userpass = False
        setcondforuserpass = buffer
    End Function
    ''' <summary>
    ''' Appends "command is disabled" and a new prompt to the current console text. A leading line
    ''' break is added only after help or Ctrl+Z, and those flags are consumed.
    ''' </summary>
    Private Function condforcmdstatus() As String
        Dim output_after_checkingcmdstatus As String
        output_after_checkingcmdstatus = txtconsole.Text
        If _helpDisplayed = True Or ctrlz = True Then
            _helpDisplayed = False
            ctrlz = False
            output_after_checkingcmdstatus = output_after_checkingcmdstatus & vbCrLf & "command is disabled" & vbCrLf & device & prompt
        Else
            output_after_checkingcmdstatus = output_after_checkingcmdstatus & "command is disabled" & vbCrLf & device & prompt
        End If
        condforcmdstatus = output_after_checkingcmdstatus
    End Function
    ''' <summary>
    ''' Same layout as the disabled message. When a device was just selected, a line break is added
    ''' and dev_select is cleared.
    ''' </summary>
    Private Function condforambcmd() As String
        Dim output_after_checkingforambcmd As String
        output_after_checkingforambcmd = txtconsole.Text
        If _helpDisplayed = True Or ctrlz = True Then
            _helpDisplayed = False
            ctrlz = False
            output_after_checkingforambcmd = output_after_checkingforambcmd & vbCrLf & "ambigious command" & vbCrLf & device & prompt
        ElseIf dev_select = True Then
            output_after_checkingforambcmd = output_after_checkingforambcmd & vbCrLf & "ambigious command" & vbCrLf & device & prompt
            dev_select = False
        Else
            output_after_checkingforambcmd = output_after_checkingforambcmd & "ambigious command" & vbCrLf & device & prompt
        End If
        condforambcmd = output_after_checkingforambcmd
    End Function

    ''' <summary>
    ''' incompcmd is cleared in the help/Ctrl+Z branch and the default branch; the dev_select branch
    ''' clears only dev_select.
    ''' </summary>
    Private Function condforincompcmd() As String
        Dim output_after_checkingforincompcmd As String
        output_after_checkingforincompcmd = txtconsole.Text
        If _helpDisplayed = True Or ctrlz = True Then
            _helpDisplayed = False
            ctrlz = False
            incompcmd = False
            output_after_checkingforincompcmd = output_after_checkingforincompcmd & vbCrLf & "incomplete command" & vbCrLf & device & prompt
        ElseIf dev_select = True Then
            output_after_checkingforincompcmd = output_after_checkingforincompcmd & vbCrLf & "incomplete command" & vbCrLf & device & prompt
            dev_select = False
        Else
            output_after_checkingforincompcmd = output_after_checkingforincompcmd & "incomplete command" & vbCrLf & device & prompt
            incompcmd = False
        End If
        condforincompcmd = output_after_checkingforincompcmd
    End Function
    ''' <summary>
    ''' Clears rcommand first so the dialog is not shown again on the next pass. MessageBox.Show
    ''' returns a DialogResult whose Yes, No and Cancel values equal the MsgBoxResult values, so the
    ''' comparisons match.
    ''' </summary>
    Private Function proctocheckfor_reloadcommand(ByVal buffer As String) As String
        rcommand = ""
        outputdisp = True
        Dim msgboxres As Integer
        msgboxres = MessageBox.Show("Do you like to save the changes to the configuration", "reload", MessageBoxButtons.YesNoCancel)
        If msgboxres = MsgBoxResult.Yes Then
            ' Yes: drop to user mode, show the bootstrap banner, then load any stored password.
            ' The secret lookup runs second, so when both exist its value ends up in uerrpassword.
            prompt = ">"
            buffer1 = "Building configuration" & vbCrLf & vbCrLf & vbCrLf & "Simulated Bootstrap, Version 5.0, RELEASE SOF " & vbCrLf
            buffer = buffer & vbCrLf & buffer1
            checkfor_enable_password()
            checkfor_secretpassword()
        ElseIf msgboxres = MsgBoxResult.No Then
            ' No: restore the device chosen before, rewrite the whole console with the old prompt
            ' still in place, then switch the prompt to ">" and reload the configuration from the
            ' table in use.
            device = prevdev
            deviceused = prevdevused
            buffer = txtconsole.Text
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = buffer & device & prompt
            prompt = ">"
            buffer1 = vbCrLf & vbCrLf & "Simulated Bootstrap, Version 5.0, RELEASE SOF" & vbCrLf
            buffer = buffer & vbCrLf & buffer1
            ' With the normal table the configuration is reloaded from current_configfile. With
            ' the default table the defaults are reapplied. Any other table name reloads nothing.
            If rvblestble = "routervariables" Then
                delcolumn()
                openfile(current_configfile)
            ElseIf rvblestble = "routervariables_def" Then
                set_defaultcondtotable()
            End If

        ElseIf msgboxres = MsgBoxResult.Cancel Then
            ' Cancel adds only a line break and changes no state.
            buffer = buffer & vbCrLf
        End If
        proctocheckfor_reloadcommand = buffer
    End Function
    ''' <summary>
    ''' Reads the enable_password row from the table named by rvblestble and finds the column named
    ''' after deviceused, matched case-insensitively. A value other than "nill" becomes the password
    ''' to ask for, and userpass starts the prompt.
    ''' </summary>
    Private Sub checkfor_enable_password()
        Dim ft_pwdstbl As New DataTable
        Dim da_setenablepwd As New OleDbDataAdapter("select * from " & rvblestble & " where Config_Variable = 'enable_password'", con)
        da_setenablepwd.Fill(ft_pwdstbl)
        For Each r As DataRow In ft_pwdstbl.Rows
            For Each c As DataColumn In ft_pwdstbl.Columns
                If StrComp(c.ColumnName, deviceused, CompareMethod.Text) = 0 Then
                    If r(c) <> "nill" Then
                        uerrpassword = r(c)
                        userpass = True
                        passwdlen1 = Len(uerrpassword)
                    End If
                    ' Exit For leaves only the column loop; any further rows are still scanned.
                    Exit For
                End If
            Next
        Next
        da_setenablepwd.Dispose()
    End Sub
    ''' <summary>
    ''' Same lookup for secret_password. Because it runs after the enable lookup, a secret value
    ''' overrides the enable one.
    ''' </summary>
    Private Sub checkfor_secretpassword()
        Dim ft_scpwdstbl As New DataTable
        Dim da_setscpwd As New OleDbDataAdapter("select * from " & rvblestble & " where Config_Variable = 'secret_password'", con)
        da_setscpwd.Fill(ft_scpwdstbl)
        For Each r As DataRow In ft_scpwdstbl.Rows
            For Each c As DataColumn In ft_scpwdstbl.Columns
                If StrComp(c.ColumnName, deviceused, CompareMethod.Text) = 0 Then
                    If r(c) <> "nill" Then
                        uerrpassword = r(c)
                        passwdlen1 = Len(uerrpassword)
                        userpass = True
                    End If
                    Exit For
                End If
            Next
        Next
        da_setscpwd.Dispose()
    End Sub

    ''' <summary>
    ''' Puts the text typed after the prompt into query_rec. If the last console line starts with
    ''' the device name, the command is the last len(line) - len(device) - len(prompt) characters:
    ''' "Router#show run" gives 15 - 6 - 1 = 8, so "show run".
    ''' </summary>
    Private Sub setdefprompt()
        Dim dprompt As String
        Dim line() As String
        Dim positioninline As Integer
        positioninline = 0
        Dim positionofdevmstr As Integer
        Dim lenlastlinestr As Integer
        Dim lenofdevmstr As Integer
        Dim lensofcmds As Integer
        dprompt = device & prompt
        line = Split(txtconsole.Text, vbCrLf)
        lenlastlinestr = Len(line(positioninline))
        positionofdevmstr = UBound(line)
        lenofdevmstr = Len(device)
        ' An empty last line means the console ends with a line break, so the line before it is
        ' used, which needs at least two lines.
        If line(positionofdevmstr) <> "" And Microsoft.VisualBasic.Left(line(positionofdevmstr), lenofdevmstr) = device Then
            lensofcmds = Len(line(positionofdevmstr)) - Len(device) - Len(prompt)
            ' If device & prompt does not appear in the line, query_rec becomes empty. If neither
            ' branch matches, query_rec keeps its earlier value before trimming.
            If InStr(line(UBound(line)), dprompt) <> 0 Then
                query_rec = Microsoft.VisualBasic.Right(line(UBound(line)), lensofcmds)
            Else
                query_rec = ""
            End If
        ElseIf Microsoft.VisualBasic.Left(line(positionofdevmstr - 1), lenofdevmstr) = device Then
            lensofcmds = Len(line(positionofdevmstr - 1)) - Len(device) - Len(prompt)
            If InStr(line(UBound(line) - 1), dprompt) <> 0 Then
                query_rec = Microsoft.VisualBasic.Right(line(UBound(line) - 1), lensofcmds)
            Else
                query_rec = ""
            End If
        End If
        query_rec = Trim_spaces(query_rec)

        query_rec = Trim(query_rec)
    End Sub
    ''' <summary>
    ''' Answers the destination filename question of a TFTP-to-device copy. The name is taken from
    ''' the last prompt line. When the line does not start with the device, the text after the first
    ''' colon is used, so "Enter Destination filename[]: cfg1" gives "cfg1". That line must contain
    ''' a colon.
    ''' </summary>
    Private Sub proctosetpromptfordestfile_copytftptorunorstart()
        Dim CmdRead As Integer
        Dim linesplit() As String
        Dim lastline As Integer
        Dim lastline_strlen As Integer
        Dim device_strlen As Integer
        Dim filename As String
        Dim ipaddressofws1 As String = ""
        Dim pcmd As String = ""
        Dim ft_cptftpstbl As New DataTable

        Dim pathtosavetfile As String
        pathtosavetfile = My.Application.Info.DirectoryPath
        CmdRead = 0

        linesplit = Split(txtconsole.Text, vbCrLf)
        lastline_strlen = Len(linesplit(CmdRead))
        lastline = UBound(linesplit)

        device_strlen = Len(device)
        If linesplit(lastline) <> "" And Microsoft.VisualBasic.Left(linesplit(lastline), device_strlen) = device Then
            lastline_strlen = Len(linesplit(lastline)) - Len(device) - Len(prompt)
            query_rec = Microsoft.VisualBasic.Right(linesplit(lastline), lastline_strlen)
        ElseIf Microsoft.VisualBasic.Left(linesplit(lastline - 1), device_strlen) = device Then
            lastline_strlen = Len(linesplit(lastline - 1)) - Len(device) - Len(prompt)
            query_rec = Microsoft.VisualBasic.Right(linesplit(lastline - 1), lastline_strlen)
        Else
            query_rec = Trim(Split(linesplit(lastline - 1), ":")(1))
        End If
        filename = query_rec
        ' Gets WS1's IP through the device/IP table join. It is used only in the copy message and
        ' stays empty when there is no row.
        Dim cmdwrt As New OleDbCommand("SELECT [" & rdevtble & "].[dev_name], [" & riptbl & "].[ip] FROM " & rdevtble & " INNER JOIN " & riptbl & " ON [" & rdevtble & "].[dev_no]=[" & riptbl & "].[ref] where [" & rdevtble & "].[dev_name] = 'WS1' ", con)
        Dim pdrwt As OleDbDataReader = cmdwrt.ExecuteReader

        If pdrwt.HasRows Then
            pdrwt.Read()
            ipaddressofws1 = pdrwt.Item(1)
        End If
        pdrwt.Close()

        ' The backup file is copied to <filename>.txt in the application folder only when that
        ' name is free. An existing file stops the routine before startup-config is changed.
        If Not File.Exists(pathtosavetfile & "\" & filename & ".txt") Then
            File.Copy(pathtosavetfile & "\" & "backup_cfg_for_router.txt", pathtosavetfile & "\" & filename & ".txt")
            response = "Accessing tftp://backup_cfg_for_router..." & vbCrLf & "Loading backup_cfg_for_router from " & ipaddressofws1 & "(via FastEthernet0/0):" & vbCrLf & "1030 bytes copied in 9.612 secs(107 bytes/sec)"
            prompt = "#"
        Else
            MsgBox("File already exists give a diffrent name")
            Exit Sub
        End If
        Dim str1 As FileStream
        Dim reader As StreamReader

        If File.Exists(My.Application.Info.DirectoryPath & "\" & "backup_cfg_for_router.txt") Then
            str1 = New FileStream(My.Application.Info.DirectoryPath & "\" & "backup_cfg_for_router.txt", FileMode.Open, FileAccess.Read)
            reader = New StreamReader(str1)
            ' Each line is prefixed with a line break, so pcmd starts with vbCrLf.
            Do While reader.Peek() <> -1
                pcmd = pcmd & vbCrLf & reader.ReadLine
            Loop
            reader.Close()
        End If
        Dim da_cptftpst As New OleDbDataAdapter("SELECT * from " & rvblestble & " where Config_Variable = 'startup-config' ", con)
        da_cptftpst.Fill(ft_cptftpstbl)
        ' The UPDATE runs only when the configuration table has a column named after the current
        ' device, so a device with no column makes no write.
        For Each c As DataColumn In ft_cptftpstbl.Columns
            If StrComp(c.ColumnName, deviceused, CompareMethod.Text) = 0 Then
                Dim cmdretr As New OleDbCommand("UPDATE " & rvblestble & " SET " & deviceused & " = ? where Config_Variable = 'startup-config' ", con)
                cmdretr.Parameters.AddWithValue("?", pcmd)
                cmdretr.ExecuteNonQuery()
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Checks the remote host answer of a TFTP copy. The typed text must equal the IP of the first
    ''' PC or work station returned by the device query, and checkforconnectivity must pass for that
    ''' address.
    ''' </summary>
    Private Sub proctosetpromptforremotehost_copttftptorunorstart()
        Dim hostname As String = ""
        Dim cmdwrt As New OleDbCommand
        Dim CmdRead As Integer
        Dim linesplit() As String
        Dim lastline As Integer
        Dim lastline_strlen As Integer
        Dim device_strlen As Integer
        Dim filename As String
        Dim pcname As String = ""
        CmdRead = 0

        linesplit = Split(txtconsole.Text, vbCrLf)
        lastline_strlen = Len(linesplit(CmdRead))
        lastline = UBound(linesplit)

        device_strlen = Len(device)
        If linesplit(lastline) <> "" And Microsoft.VisualBasic.Left(linesplit(lastline), device_strlen) = device Then
            lastline_strlen = Len(linesplit(lastline)) - Len(device) - Len(prompt)
            query_rec = Microsoft.VisualBasic.Right(linesplit(lastline), lastline_strlen)
        ElseIf Microsoft.VisualBasic.Left(linesplit(lastline - 1), device_strlen) = device Then
            lastline_strlen = Len(linesplit(lastline - 1)) - Len(device) - Len(prompt)
            query_rec = Microsoft.VisualBasic.Right(linesplit(lastline - 1), lastline_strlen)
        Else
            query_rec = Trim(Split(linesplit(lastline - 1), ":")(1))
            filename = query_rec
        End If

        ' Only the first returned row is read. The query has no ORDER BY, so with several PCs
        ' which one is chosen depends on the database.
        Dim cmdretr As New OleDbCommand("select Device_Name from device where Dev_cat = 'PC' or Dev_cat='Work Station' ", con)
        Dim pdrrtl As OleDbDataReader = cmdretr.ExecuteReader
        If pdrrtl.HasRows Then
            pdrrtl.Read()
            pcname = pdrrtl.Item(0)
        End If
        pdrrtl.Close()
        Dim cmd As New OleDbCommand("SELECT [" & rdevtble & "].[dev_name], [" & riptbl & "].[ip] FROM " & rdevtble & " INNER JOIN " & riptbl & " ON [" & rdevtble & "].[dev_no]=[" & riptbl & "].[ref] where [" & rdevtble & "].[dev_name] = ? ", con)
        cmd.Parameters.AddWithValue("?", pcname)
        Dim pdr As OleDbDataReader = cmd.ExecuteReader
        If pdr.HasRows Then
            pdr.Read()
            ' Despite the name, hostname holds the IP column of the joined row, which is what the
            ' typed text is compared with.
            hostname = pdr.Item(1)
        End If
        pdr.Close()

        ' On success the prompt asks for the destination filename. functocheckfor_cmdfindtrue
        ' prints it without the device name, and the next answer is read by the destination-file
        ' routine above.
        If query_rec = hostname And checkforconnectivity(hostname) Then
            cmdfnd = True
            cmdstatus = True
            response = "source filename[]? backup_cfg_for_router"
            prompt = "Enter Destination filename[]:"
        Else
            response = "Destination is unknown or destination unreachable"
            prompt = "#"
        End If
    End Sub
    ''' <summary>
    ''' Answers the destination address question of a device-to-TFTP copy. It uses the same
    ''' last-line parsing, leaves the extracted text in query_rec, and then calls
    ''' proctoextractdatafromfile.
    ''' </summary>
    Private Sub proctosetpromptfordestadd_copyruntotftp()
        Dim CmdRead As Integer
        Dim linesplit() As String
        Dim lastline As Integer
        Dim lastline_strlen As Integer
        Dim device_strlen As Integer

        CmdRead = 0
        linesplit = Split(txtconsole.Text, vbCrLf)
        lastline_strlen = Len(linesplit(CmdRead))
        lastline = UBound(linesplit)

        device_strlen = Len(device)
        If linesplit(lastline) <> "" And Microsoft.VisualBasic.Left(linesplit(lastline), device_strlen) = device Then
            lastline_strlen = Len(linesplit(lastline)) - Len(device) - Len(prompt)
            query_rec = Microsoft.VisualBasic.Right(linesplit(lastline), lastline_strlen)

        ElseIf Microsoft.VisualBasic.Left(linesplit(lastline - 1), device_strlen) = device Then
            lastline_strlen = Len(linesplit(lastline - 1)) - Len(device) - Len(prompt)
            query_rec = Microsoft.VisualBasic.Right(linesplit(lastline - 1), lastline_strlen)
        Else
            query_rec = Trim(Split(linesplit(lastline - 1), ":")(1))
        End If
        proctoextractdatafromfile()
    End Sub
    End Class
