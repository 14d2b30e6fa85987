' Part of a simulated router console. It imitates copying the running configuration to a TFTP
' host, prompts for and checks the line-console, enable and secret passwords, and handles
' backspace, space, tab and key code 120 in the console text box. The routines share form-level
' state such as device, prompt, response and query_rec, the paging fields lineno, showdisp and
' buffer1, and the typed-password buffer passchr with its counter pas. Console output is produced
' by replacing the whole text box contents and then sending caret keys.
' proctosetpromptfor_lineconsolepass must run before password keystrokes are captured, because it
' sizes passchr and sets passwdlen.
Imports System.Data.OleDb
Imports System.IO
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a simulated running configuration and writes it, with simulated copy output, to a
    ''' text file named after query_rec in the application folder. For a Router, each interface row
    ''' found for deviceused adds hostname, interface, address, mask and description lines. The
    ''' remote host shown in the output is the IP of the first PC or Work Station in the device
    ''' table. If the file already exists, nothing is written and response and prompt are left
    ''' unchanged.
    ''' </summary>
    Private Sub proctoextractdatafromfile()
        Dim cmdexec As String
        Dim tfile_object As System.IO.StreamWriter
        Dim readconfig As OleDbDataReader
        Dim configstring As String
        Dim ipaddress As String = ""
        Dim cmd As OleDbCommand
        Dim intf24_type As String
        Dim intf24_cfgstring As String
        Dim intf24_ipaddr As String
        Dim intf24_subnetmask As String
        Dim intf24_desc As String
        Dim devtoconnect As String = ""

        ' query_rec serves as the destination file name and .txt is appended below, so entering
        ' r1cfg creates r1cfg.txt.
        cmdexec = query_rec

        ' Every saved configuration starts with this fixed header, whatever the device category.
        configstring = "Current Configuration: 500 bytes" & vbCrLf & "version 12.0" & vbCrLf & "service timestamps debug uptime" &
            vbCrLf & "service timestamps log uptime" & vbCrLf & "no service password-encryption" & vbCrLf & "!"

        If device_cat = "Router" Then
            ' The code reads columns by position from the joined SELECT *, so the item indexes
            ' below depend on the column order of int_device followed by int_det.
            cmd = New OleDbCommand("SELECT * FROM int_device INNER JOIN int_det ON int_device.int_index = int_det.ref " &
                    "where int_device.dev_name = ? ", con)
            cmd.Parameters.AddWithValue("@dev_name", If(deviceused, ""))

            readconfig = cmd.ExecuteReader
            While readconfig.Read
                ' interface_type is a form field, so it still holds the last row's interface after
                ' the loop. The hostname line is repeated once for each interface row.
                interface_type = readconfig.Item(3)
                intf24_ipaddr = readconfig.Item(4)
                intf24_subnetmask = readconfig.Item(5)
                intf24_desc = readconfig.Item(9)


                intf24_cfgstring = "hostname " & device & vbCrLf &
                        "interface " & interface_type & vbCrLf &
                        "ip address " & intf24_ipaddr & vbCrLf &
                        "mask address " & intf24_subnetmask & vbCrLf &
                        "description " & intf24_desc

                configstring = configstring & vbCrLf & intf24_cfgstring

            End While
            readconfig.Close()
        End If

        ' Only the first matching PC or Work Station is used. With none, devtoconnect stays empty,
        ' the IP lookup below finds no row, and ipaddress stays empty.
        cmd = New OleDbCommand("select Device_Name from device where Dev_cat = 'PC' or Dev_cat='Work Station' ", con)
        readconfig = cmd.ExecuteReader
        If readconfig.HasRows = True Then
            readconfig.Read()
            devtoconnect = readconfig.Item(0)
        End If
        readconfig.Close()

        ' rdevtble and riptbl supply the table names, which are joined into the SQL text. Only the
        ' device name is passed as a parameter.
        cmd = New OleDbCommand("SELECT [" & rdevtble & "].[dev_name], [" & riptbl & "].[ip] FROM " & rdevtble & " INNER JOIN " & riptbl & " ON [" & rdevtble & "].[dev_no]=[" &
         riptbl & "].[ref] where [" & rdevtble & "].[dev_name] = ? ", con)
        cmd.Parameters.AddWithValue("@dev_name", If(devtoconnect, ""))
        readconfig = cmd.ExecuteReader()

        If readconfig.HasRows = True Then
            readconfig.Read()
            ipaddress = readconfig.Item(1)
        End If
        readconfig.Close()

        ' A file is created only when none exists yet. The True argument opens it for append,
        ' which here simply creates it.
        If Not System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & cmdexec & ".txt") Then
            tfile_object = New IO.StreamWriter(My.Application.Info.DirectoryPath & "\" & cmdexec & ".txt", True)

            tfile_object.WriteLine("!!" & vbCrLf)
            tfile_object.WriteLine("1030 bytes copied in 2.489 secs(395 bytes/sec)" & vbCrLf &
                "Address or name of remote host[]:" & ipaddress & "" & vbCrLf &
                "Destination filename:" & cmdexec & ".txt" & vbCrLf &
                configstring)
            tfile_object.Close()
            ' Only the copy message becomes the console response. The full configuration goes only
            ' to the file.
            response = "!!" & vbCrLf & "1030 bytes copied in 2.489 secs(395 bytes/sec)"
            prompt = "#"
        Else
            ' Exit Sub also skips the backup refresh below.
            MsgBox("File already exists give a diffrent name")
            Exit Sub
        End If
        ' The backup file is rewritten only if it already exists. This StreamWriter overwrites it,
        ' so it ends up holding the latest copy's content.
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\" & "backup_cfg_for_router.txt") Then
            tfile_object = New IO.StreamWriter(My.Application.Info.DirectoryPath & "\" & "backup_cfg_for_router" &
                ".txt")
            tfile_object.WriteLine("!!" & vbCrLf)
            tfile_object.WriteLine("1030 bytes copied in 2.489 secs(395 bytes/sec)" & vbCrLf &
                "Address or name of remote host[]:" & ipaddress & "" & vbCrLf &
                "Destination filename:" & cmdexec & ".txt" & vbCrLf &
                configstring)
            tfile_object.Close()
        End If
    End Sub


    ''' <summary>
    ''' Handles the host-address answer in the copy-to-TFTP dialogue. It pulls the typed text from
    ''' the console and compares it with the IP of the first PC or Work Station. On a match it moves
    ''' on to the file name prompt; otherwise it reports failure.
    ''' </summary>
    Private Sub proctosetpromptforhostadd_copyruntotftp()
        Dim i As Integer
        Dim buff As String
        Dim consoletextlines() As String
        Dim j As Integer
        Dim cmdstring As String
        Dim ipadd As String = ""
        Dim cmd As OleDbCommand
        Dim readconfig As OleDbDataReader
        Dim lencmd As Integer
        Dim devcons As String = ""

        i = 0
        'initialize
        consoletextlines = Split(txtconsole.Text, vbCrLf)
        buff = consoletextlines(i)
        Len(buff)
        ' j indexes the last console line. After Enter that element is usually empty, so the
        ' previous line holds the input.
        j = UBound(consoletextlines)
        i = Len(device)   'length of device name
        If consoletextlines(j) <> "" And Strings.Left(consoletextlines(j), i) = device Then
            lencmd = Len(consoletextlines(j)) - Len(device) - Len(prompt)
            query_rec = Strings.Right(consoletextlines(j), lencmd)
        ElseIf Strings.Left(consoletextlines(j - 1), i) = device Then
            lencmd = Len(consoletextlines(j - 1)) - Len(device) - Len(prompt)
            query_rec = Strings.Right(consoletextlines(j - 1), lencmd)

        Else
            ' Otherwise the line is treated as a question prompt, and the answer is the trimmed
            ' text after its first colon, as in Host: 10.1.1.2.
            query_rec = Trim(Split(consoletextlines(j - 1), ":")(1))
        End If

        cmd = New OleDbCommand("select Device_Name from device where Dev_cat = 'PC' or Dev_cat='Work Station' ", con)
        readconfig = cmd.ExecuteReader

        If readconfig.HasRows = True Then
            readconfig.Read()
            devcons = readconfig.Item(0)
        End If
        readconfig.Close()

        cmd = New OleDbCommand("SELECT [" & rdevtble & "].[dev_name], [" & riptbl & "].[ip] FROM " & rdevtble & " INNER JOIN " & riptbl & " ON [" & rdevtble & "].[dev_no]=[" &
            riptbl & "].[ref] where [" & rdevtble & "].[dev_name] = ? ", con)
        cmd.Parameters.AddWithValue("@dev_name", If(devcons, ""))
        readconfig = cmd.ExecuteReader()

        If readconfig.HasRows = True Then
            readconfig.Read()
            ipadd = readconfig.Item(1)
        End If
        readconfig.Close()

        ' The step needs both an exact address match and a set ping flag. cmdfnd and cmdstatus
        ' mark the command as handled, and the next prompt asks for the file name.
        If query_rec = ipadd And checkforconnectivity(ipadd) Then
            cmdfnd = True
            cmdstatus = True
            prompt = "Enter Destination filename:"
        Else
            response = "Destination is unknown or destination unreachable"
            prompt = "#"
        End If
    End Sub

    ''' <summary>
    ''' The result is a copy of the form's ping_success flag; q_str does not influence it.
    ''' </summary>
    Function checkforconnectivity(ByVal q_str As String) As Boolean
        If ping_success = True Then
            checkforconnectivity = True
        Else
            checkforconnectivity = False
        End If
    End Function

    ''' <summary>
    ''' Advances paged output by one line. It strips the trailing --MORE-- marker and appends the
    ''' next showdisp entry. It then adds a fresh --MORE--, or at the end it restores the device
    ''' prompt and resets paging.
    ''' </summary>
    Private Sub procto_setformoredisp(ByVal buffer As String)
        ' Leaving out the last 10 characters removes the marker left by the previous page. The
        ' incoming buffer value is replaced here; only the console text matters.
        txtconsole.SelectionStart = 0
        txtconsole.SelectionLength = Len(txtconsole.Text) - 10
        buffer = txtconsole.SelectedText
        lineno = lineno + 1
        ' When lineno runs past the array, the array is grown so the read below yields an empty
        ' entry. lineno then equals UBound, so the end-of-output branch runs.
        If lineno > UBound(showdisp) Then
            ReDim Preserve showdisp(lineno)
        End If
        buffer1 = buffer1 & showdisp(lineno) & vbCrLf

        If lineno < UBound(showdisp) Then
            buffer1 = buffer1 & "--MORE--"
        Else
            outputdisp = True
            SendKeys.Send("{UP}")
            buffer1 = buffer1 & device & prompt
            moredisp = False
            _helpDisplayed = True
            ' lineno goes back to 19, the starting value the paging code expects for the next
            ' listing.
            lineno = 19
        End If


        screens = screens - 1
        ' The space/tab pager sets moredisp1, so a line break is inserted when this step follows a
        ' full page.
        If moredisp1 = True Then
            buffer = buffer & vbCrLf & buffer1
            moredisp1 = False
        Else
            buffer = buffer & buffer1
        End If
        buffer1 = ""
        ctrlz = True
        outputdisp = True

        txtconsole.SelectionStart = 0
        txtconsole.SelectionLength = Len(txtconsole.Text)
        txtconsole.SelectedText = buffer
        SendKeys.Send("{UP}")
        SendKeys.Send("{END}")

    End Sub

    ''' <summary>
    ''' Joins the captured characters passchr(0) through passchr(pas-1) and compares the result with
    ''' passwd. For example, pas 3 with a, b, c gives abc. Slot 0 is always included, even when pas
    ''' is 0.
    ''' </summary>
    Private Sub subpasswdcheck(ByVal passwd As String)
        Dim i As Integer
        Dim passw As String
        Dim txt As String = ""
        Dim txt1 As String = ""

        txt1 = passchr(0)
        For i = 1 To pas - 1
            txt1 = txt1 & passchr(i)
        Next


        If txt1 = passwd Then
            passdisplay = False
            response = ""
            pas = 0
            ' A successful line-console password leads to the user prompt >. Any other successful
            ' check leads to the privileged prompt #.
            If linepasscheck Then
                prompt = ">"
                linepasscheck = False
            Else
                prompt = "#"
            End If

            passw = txtconsole.Text
            passw = passw & device & prompt
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            outputdisp = True
            SendKeys.Send("{UP}")
            SendKeys.Send("{END}")
            txtconsole.SelectedText = passw

        Else
            ' On failure the matching capture flag is raised again, so the following keystrokes
            ' are collected afresh from pas 0.
            outputdisp = True
            If linepasscheck Then
                linepass = True
                linepasscheck = False
            Else
                userpasscheck = True
            End If
            pas = 0
            txt = txtconsole.Text
            txt = txt & "wrong Password" & vbCrLf & "password:"

            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = txt
            SendKeys.Send("{UP}")
            SendKeys.Send("{END}")

        End If
    End Sub

    ''' <summary>
    ''' Loads the three passwords for the current device, then prints prompt1 on a new line.
    ''' </summary>
    Private Sub procto_setstartingprompt()
        Dim configneed As String = ""
        Dim buff1 As String = ""

        ' Order matters: secret runs after enable and both write uerrpassword, so the secret value
        ' wins when both are set. If no line-console password exists, prompt1 keeps its earlier
        ' value.
        proctosetpromptfor_lineconsolepass()
        proctoset_enablepass()
        proctoset_secretpass()
        txtconsole.SelectionStart = 0
        txtconsole.SelectionLength = txtconsole.TextLength

        ' appbegin is cleared on the first call; otherwise both branches append prompt1 in the
        ' same way.
        If appbegin = True Then
            configneed = txtconsole.Text
            txtconsole.SelectedText = configneed & vbCrLf & prompt1
            appbegin = False
        Else
            buff1 = txtconsole.Text

            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = buff1 & vbCrLf & prompt1
        End If
        outputdisp = True
        SendKeys.Send("{UP}")
        SendKeys.Send("{END}")
        startpmt = False
    End Sub

    ''' <summary>
    ''' rvblestble holds one column per device, so the enable password for deviceused sits in the
    ''' column whose name matches it, ignoring case. Only the first returned row is examined,
    ''' because the outer loop returns after it. A value of nill leaves userpass and uerrpassword
    ''' unchanged.
    ''' </summary>
    Private Sub proctoset_enablepass()
        Dim databl As New DataTable
        Dim Rowz As DataRow
        Dim columz As DataColumn
        Dim setpassrouter As OleDbDataAdapter

        setpassrouter = New OleDbDataAdapter("select * from " & rvblestble & " where Config_Variable = 'enable_password'",
                      con)
        setpassrouter.Fill(databl)

        For Each Rowz In databl.Rows
            For Each columz In databl.Columns
                If StrComp(columz.ColumnName, deviceused, vbTextCompare) = 0 Then
                    If Rowz(columz) = "nill" Then
                        Exit For
                    End If
                    uerrpassword = Rowz(columz)
                    userpass = True
                    passwdlen1 = Len(uerrpassword)
                    Return
                End If
            Next
            Return
        Next
    End Sub
    ''' <summary>
    ''' Performs the same per-device column lookup as the enable password, but for secret_password,
    ''' and sets the same fields.
    ''' </summary>
    Private Sub proctoset_secretpass()

        Dim databl As New DataTable
        Dim Rowz As DataRow
        Dim columz As DataColumn
        Dim setpassrouter As OleDbDataAdapter

        setpassrouter = New OleDbDataAdapter("select * from " & rvblestble & " where Config_Variable = 'secret_password'",
                      con)
        setpassrouter.Fill(databl)

        For Each Rowz In databl.Rows
            For Each columz In databl.Columns
                If StrComp(columz.ColumnName, deviceused, vbTextCompare) = 0 Then
                    If Rowz(columz) = "nill" Then
                        Exit For
                    End If
                    uerrpassword = Rowz(columz)
                    passwdlen1 = Len(uerrpassword)
                    userpass = True
                    Return
                End If
            Next
            Return
        Next
    End Sub

    ''' <summary>
    ''' Performs the same per-device column lookup for lineconsole_pass. When a value is set, it
    ''' switches the start prompt to password: and turns on line-password capture.
    ''' </summary>
    Private Sub proctosetpromptfor_lineconsolepass()
        Dim databl As New DataTable
        Dim Rowz As DataRow
        Dim columz As DataColumn
        Dim setpassrouter As OleDbDataAdapter

        setpassrouter = New OleDbDataAdapter("select * from " & rvblestble & " where Config_Variable = 'lineconsole_pass'",
                      con)
        setpassrouter.Fill(databl)

        For Each Rowz In databl.Rows
            For Each columz In databl.Columns
                If StrComp(columz.ColumnName, deviceused, vbTextCompare) = 0 Then
                    If Rowz(columz) = "nill" Then
                        Exit For
                    End If
                    pass = Rowz(columz)
                    passwdlen = Len(pass)
                    prompt1 = "password:"
                    linepass = True
                    ' passchr gets passwdlen+1 slots. procto_passcheck stores at most passwdlen
                    ' characters, at indexes 0 to passwdlen-1.
                    ReDim passchr(passwdlen)
                    Return
                End If
            Next
            Return
        Next
    End Sub


    ''' <summary>
    ''' Handles key code 8 (backspace). It makes the console read-only when a deletion would eat
    ''' into the prompt.
    ''' </summary>
    Private Sub procforkeyascii8(ByVal keyas As Integer)
        Dim readconsole() As String
        Dim countconsole As Integer
        Dim leadconsole As Integer

        If (userpasscheck Or linepass) Then
            readconsole = Split(txtconsole.Text, vbCrLf)
            countconsole = UBound(readconsole)
            ' In password mode the text is expected to end with a line break, so the password:
            ' line is second to last. At 9 characters or fewer, which is the length of password:,
            ' there is nothing left to delete.
            If Len(readconsole(countconsole - 1)) <= 9 Then
                txtconsole.ReadOnly = True
            Else
                procto_passcheck(keyas)
            End If
            Return
        End If

        readconsole = Split(txtconsole.Text, vbCrLf)
        countconsole = UBound(readconsole)
        ' Picks the line that holds the prompt: the last line, or the one before it when the text
        ' ends with a line break.
        If (_helpDisplayed Or ctrlz) And readconsole(countconsole) <> "" Then

            leadconsole = Len(readconsole(countconsole))
        ElseIf readconsole(countconsole) <> "" Then
            leadconsole = Len(readconsole(countconsole))
        Else
            leadconsole = Len(readconsole(countconsole - 1))
        End If

        ' A line no longer than device plus prompt has no command text left. For example, Router#
        ' is 7 characters, under 6+1+1 = 8, so editing is blocked.
        If leadconsole < Len(prompt) + Len(device) + 1 And Not userpasscheck And Not linepass Then
            txtconsole.ReadOnly = True

        End If
    End Sub

    ''' <summary>
    ''' Handles key code 120 while telsuspend is set. It switches back to prevdev and prevdevused,
    ''' reloads that device's dev_index and prints its prompt.
    ''' </summary>
    Private Sub procforkeyascii120()
        Dim reddev As OleDbDataReader
        Dim entyprompt As String = ""
        Dim cmdd As OleDbCommand

        If telsuspend = True Then
            device = prevdev
            deviceused = prevdevused

            cmdd = New OleDbCommand("select dev_index from  device where Device_Name = ? ", con)
            cmdd.Parameters.AddWithValue("@Device_Name", If(deviceused, ""))
            reddev = cmdd.ExecuteReader
            If reddev.HasRows = True Then
                reddev.Read()
                dev_used_ind = reddev.Item(0)
            End If
            reddev.Close()

            entyprompt = txtconsole.Text
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            ' Device index 3 gets : as its prompt and every other device gets #. If no row is
            ' found, dev_used_ind keeps its earlier value.
            If dev_used_ind = 3 Then
                prompt = ":"
            Else
                prompt = "#"
            End If
            txtconsole.SelectedText = entyprompt & device + prompt
            helpdisp = True
            SendKeys.Send("{UP}")

            telsuspend = False

        End If
    End Sub
    ''' <summary>
    ''' Handles key codes 32 and 9. During paged output it shows the next page; otherwise it runs
    ''' command completion.
    ''' </summary>
    Private Sub procforkeyascii32or9()
        Dim lendisp As Integer
        Dim z As Integer
        Dim buffer As String

        If moredisp Then
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text) - 10  'inorder to clear --More-- promt
            buffer = txtconsole.SelectedText
            lineno = lineno + 1

            ' Shows up to 20 lines, from lineno through lineno+19. Running past the end of
            ' showdisp ends paging.
            For z = lineno To lineno + 19
                If z <= UBound(showdisp) Then
                    buffer1 = buffer1 & showdisp(z) & vbCrLf
                Else
                    moredisp = False
                    Exit For
                End If
            Next

            If moredisp Then
                buffer1 = buffer1 & "--MORE--"
                buffer = buffer & buffer1
                buffer1 = ""
                lineno = lineno + 19
            End If
            If moredisp = False Then
                lineno = 19
                _helpDisplayed = True
                buffer = buffer & buffer1 & device & prompt
                buffer1 = ""
                ' At the end of the listing, the history cursor is set to one before
                ' _historyIndex.
                _historyUpIndex = _historyIndex - 1
                hisd = 1

            End If

            ' moredisp1 tells procto_setformoredisp to start its next line on a new row.
            moredisp1 = True
            ctrlz = True
            outputdisp = True
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = buffer
            SendKeys.Send("{BACKSPACE}")

        Else
            spacedisp = True
            procfor_taborspcebarkeypressed()
        End If
    End Sub

    ''' <summary>
    ''' Completes the command on the current line. It strips device and prompt, normalises spaces
    ''' and calls commandcomplete, which fills cmd_left. It then either appends the missing part of
    ''' the word or lists the possible commands.
    ''' </summary>
    Private Sub procfor_taborspcebarkeypressed()
        Dim s1 As String
        Dim buf As String
        Dim readconsole() As String
        Dim str1 As String
        Dim cmd1 As String
        Dim cmdrem As String
        Dim cmdsp() As String
        Dim lenreadcon As String

        readconsole = Split(txtconsole.Text, vbCrLf)
        If readconsole(UBound(readconsole)) <> "" Then
            lenreadcon = readconsole(UBound(readconsole))
        Else
            lenreadcon = readconsole(UBound(readconsole) - 1)
        End If

        If InStr(lenreadcon, prompt) Then
            ' Assumes the line starts with device followed by prompt. For example, Router#sh
            ' leaves 9-6-1 = 2 characters, which is sh.
            cmdrem = Strings.Right(lenreadcon, Len(lenreadcon) - Len(device) - Len(prompt))

        Else
            cmdrem = ""
        End If

        cmdrem = Trim(cmdrem)
        cmdrem = Trim_spaces(cmdrem)
        str1 = cmdrem

        If cmdrem <> "" Then
            cmdsp = Split(cmdrem, " ")
            cmd_left = ""
            commandcomplete(cmdrem)
            buffer1 = ""

            If cmd_left <> "" And cmd_left <> "Command not found" And cmd_left <> "Ambigiuos Command" And cmd_left <> "identifier" _
            And cmd_left <> str1 Then
                ' Only the untyped remainder of the last word is added: typed sh with cmd_left
                ' show leaves ow.
                cmd_left = Strings.Right(cmd_left, Len(cmd_left) - Len(cmdsp(UBound(cmdsp))))

                txtconsole.SelectionStart = 0
                ' When the text ends with a line break, the last 2 characters are left out so the
                ' completion joins the command line.
                If UBound(cmdsp) = 0 And readconsole(UBound(readconsole)) = "" Then
                    txtconsole.SelectionLength = Len(txtconsole.Text) - 2

                ElseIf readconsole(UBound(readconsole)) = "" Then
                    txtconsole.SelectionLength = Len(txtconsole.Text) - 2
                Else
                    txtconsole.SelectionLength = Len(txtconsole.Text)
                End If
                outputdisp = True
                buf = txtconsole.SelectedText
                buf = buf & cmd_left & " "
                buf = buf & buffer1
                txtconsole.SelectionStart = 0
                txtconsole.SelectionLength = Len(txtconsole.Text)
                txtconsole.SelectedText = buf
                ctrlz = True
                SendKeys.Send("{BACKSPACE}")
                SendKeys.Send("{END}")
            Else
                'IF TWO OPTIONS ARE PRESENT PRINT THE POSSIBLE COMMANDS SO TYPE THE LABEL COMMAND AGAIN DISPLAY THE SENTENCE

                If cmd_left = "Ambigiuos Command" Then
                    ctrlz = True
                    cmdsp = Split(cmdrem, " ")
                    ' A single word lists the matching commands directly; longer input goes to
                    ' proctolist_availablecmds1.
                    If UBound(cmdsp) = 0 Then
                        'help display for the command
                        proctolist_availablecmds(cmdrem)
                    ElseIf UBound(cmdsp) > 0 Then
                        'to display options like : next-hop-address, interface-name
                        proctolist_availablecmds1(cmdrem)
                    End If
                    If cont_help1 Then
                        cont_help1 = False
                        txtconsole.SelectionStart = 0
                        txtconsole.SelectionLength = Len(txtconsole.Text)
                        txtconsole.SelectedText = txtconsole.Text & vbCrLf & cmd_help & vbCrLf & device &
                            prompt & cmdrem
                        SendKeys.Send("{BACKSPACE}")
                        SendKeys.Send("{END}")
                        cmd_help = ""

                    End If
                    ' proctolist_availablecmds sets helpdisp, so its list is printed here. The
                    ' prompt and the typed text are then shown again so the user can continue.
                    If helpdisp = True Then
                        helpdisp = False
                        txtconsole.SelectionStart = 0
                        txtconsole.SelectionLength = Len(txtconsole.Text)
                        txtconsole.SelectedText = txtconsole.Text & vbCrLf & cmd_help & vbCrLf & device &
                            prompt & cmdrem
                        SendKeys.Send("{BACKSPACE}")
                        SendKeys.Send("{END}")
                        cmd_help = ""
                    End If
                End If


            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the Possible completions list for a partly typed first word from tblsublabcmds,
    ''' limited to the current prompt and device index. The list is left in cmd_help for the caller
    ''' to print.
    ''' </summary>
    Private Sub proctolist_availablecmds(ByVal cmdtyped As String)
        Dim buff1 As String
        Dim cmd As OleDbCommand
        Dim readcmddb As OleDbDataReader
        Dim buff As String
        Dim lenbuff As Integer

        ' Appending % turns LIKE into a prefix match, so sh matches every command beginning with
        ' sh.
        cmdtyped = cmdtyped & "%"

        buff1 = "Possible completions"
        ' dev_used_ind is joined into the SQL text as a number. Command and prompt are added as
        ' parameters in the same order as the ? markers, because OleDb binds parameters by
        ' position.
        cmd = New OleDbCommand("SELECT * From tblsublabcmds WHERE command like ? and commandprompt = ? And ref = " & dev_used_ind & " ", con)
        cmd.Parameters.AddWithValue("@command", cmdtyped)
        cmd.Parameters.AddWithValue("@commandprompt", If(prompt, ""))

        readcmddb = cmd.ExecuteReader()
        While readcmddb.Read()
            ' A row is listed only if column 5 is true, and the prompt is checked again on column
            ' 2.
            If readcmddb(2) = prompt And readcmddb(5) = True Then
                buff = ""
                buff = readcmddb(3)
                lenbuff = Len(buff)
                ' Names are padded to 20 characters so the descriptions line up; a 4-character
                ' name gets 16 spaces.
                lenbuff = 20 - lenbuff
                buff = buff + Space(lenbuff)

                buff = buff + readcmddb(15)
                buff1 = buff1 & vbCrLf & buff
            End If
        End While

        readcmddb.Close()

        cmd_help = buff1
        outputdisp = True
        helpdisp = True
    End Sub

    ''' <summary>
    ''' Captures password keystrokes one at a time into passchr; outside password mode it cancels
    ''' paged output.
    ''' </summary>
    Private Sub procto_passcheck(ByVal keyas As Integer)
        If userpasscheck Or linepass Then
            ' The console is kept read-only so typed password characters are not shown; only
            ' backspace re-enables editing.
            txtconsole.ReadOnly = True
            If keyas = 8 Then
                txtconsole.ReadOnly = False
                ' Backspace removes the last captured character; at pas 0 it just clears slot 0.
                If pas > 0 Then pas = pas - 1
                passchr(pas) = ""
            Else
                ' Input is capped at the stored password length. A longer entry is refused with a
                ' message and never reaches the comparison.
                If pas < passwdlen Then
                    passchr(pas) = Chr(keyas)
                    passdisplay = True
                    pas = pas + 1
                    SendKeys.Send("{UP}")
                Else
                    MsgBox("sorry!" & "Number of Characters are more than the actual password length ")
                    txtconsole.ReadOnly = True
                End If
            End If
            Return
        End If
        ' While paging, this drops the rest of the output, removes the --MORE-- marker, shows the
        ' prompt again and resets lineno to 19.
        If moredisp And Not Asc(32) = 32 Then
            lineno = 19
            moredisp = False
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text) - 10  'inorder to clear --More-- promt
            Dim buffer = txtconsole.SelectedText + vbCrLf & device & prompt
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = buffer
            ctrlz = True
            SendKeys.Send("{BACKSPACE}")
            Return
        End If
    End Sub


End Class
