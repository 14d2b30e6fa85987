' Connects the simulator's network diagram to its console and command help, with all lookups going
' to an OleDb database through the shared connection con. A click on the diagram is hit-tested
' against device rectangles and mapped to a host name. That host name is then used to switch the
' console to that device and, for PCs, servers and access points, to open a settings window. Key
' handlers end configuration modes and print paged help. Most routines share form-level state such
' as prompt, device, deviceused, dev_used_ind, ctrlz, moredisp and the command history, so the
' order in which they run matters.
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Cached hand cursor, built from the Hand resource the first time the pointer is over a device
    ''' and reused by both mouse-move hit tests.
    ''' </summary>
    Private handcursor As System.Windows.Forms.Cursor

    ''' <summary>
    ''' Prints help. Nothing happens while a user name or line password is being typed. A pending
    ''' --MORE-- listing is cut short and given a fresh prompt. Otherwise the text after the prompt
    ''' on the last console line picks between the full mode listing and help for what was typed.
    ''' </summary>
    Private Sub procfor_keyascii63()
        Dim str1 As String = ""
        If userpasscheck Or linepass Then
            txtconsole.ReadOnly = True
            Exit Sub
        ElseIf moredisp Then
            lineno = 19
            moredisp = False
            ' Keeps all but the last 10 characters of the console, then appends a new line with
            ' device and prompt. Setting ctrlz makes the next help output start on its own line.
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text) - 10
            str1 = txtconsole.SelectedText & vbCrLf & device & prompt
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = str1
            ctrlz = True
            SendKeys.Send("{BACKSPACE}")
        Else
            Dim txtstr() As String
            txtstr = Split(txtconsole.Text, vbCrLf)
            Dim j As Integer, qlen As Integer
            j = UBound(txtstr)
            ' When the console ends in CrLf, Split leaves an empty last element, so the line
            ' before it holds the typed text. For example, "Router>show" with device "Router" and
            ' prompt ">" gives qlen 11-6-1=4 and query_rec "show".
            If txtstr(j) <> "" Then
                qlen = Len(txtstr(j)) - Len(device) - Len(prompt)
                query_rec = Microsoft.VisualBasic.Right(txtstr(j), qlen)
            Else
                qlen = Len(txtstr(j - 1)) - Len(device) - Len(prompt)
                query_rec = Microsoft.VisualBasic.Right(txtstr(j - 1), qlen)
            End If
            If query_rec = "" Then
                ' Both branches point _historyUpIndex at the newest history entry and set hisd to
                ' 1.
                _historyUpIndex = _historyIndex - 1
                hisd = 1
                helpdisplay1()
            Else
                hisd = 1
                _historyUpIndex = _historyIndex - 1
                content_help2(query_rec)
            End If
        End If
        ' Reached on every branch except the early exit for password entry.
        _helpPending = True
    End Sub
    ''' <summary>
    ''' Leaves any configuration mode for privileged mode "#". In any other mode the console is only
    ''' made read-only.
    ''' </summary>
    Private Sub procfor_keyascii26()
        If prompt = "(config)#" Or prompt = "(config-if)#" Or prompt = "(config-router)#" Or prompt = "(config-line)#" _
            Or prompt = "(config-subif)#" Or prompt = "(config-controller)#" Or prompt = "(config-ext-nacl)#" Or prompt = "(vlan)#" Then

            ' Before leaving, ISDN interfaces get L2isdn_check and serial interfaces get
            ' L2frame_check, each only when dev_used_ind is not 2. And binds tighter than Or, so a
            ' subinterface prompt runs L2frame_check whatever dev_used_ind is.
            If prompt = "(config-if)#" And InStr(interface_type, "IsdnBri") <> 0 And dev_used_ind <> 2 Then
                L2isdn_check()
            End If
            If prompt = "(config-if)#" And InStr(interface_type, "serial") <> 0 And dev_used_ind <> 2 Or prompt = "(config-subif)#" Then
                L2frame_check()
            End If
            ' Clears the interface selection, then appends the configuration log line and the new
            ' "#" prompt to the existing console text.
            ctrlz = True
            int_port = ""
            prompt = "#"
            ifacetype = "nill"
            interface_type = ""
            response = "%SYS-5-CONFIG_I: Configured from console by console"
            txtconsole.SelectionStart = 0
            Dim str1 As String = txtconsole.Text & response + vbCrLf & device + prompt
            ' response goes back to "nill", the value other routines also use for "no pending
            ' output".
            response = "nill"
            txtconsole.SelectionLength = Len(txtconsole.Text)
            SendKeys.Send("{END}")
            txtconsole.SelectedText = str1
        Else
            txtconsole.ReadOnly = True
        End If
    End Sub
    ''' <summary>
    ''' Records query_rec in the history and then runs it. With _historyIndex 0, the array is grown
    ''' to one slot, cmdhis(0) takes the command, _historyUpIndex becomes 0 and _historyIndex
    ''' becomes 1.
    ''' </summary>
    Private Sub checkthe_commandtyped()
        ReDim Preserve cmdhis(_historyIndex)
        cmdhis(_historyIndex) = query_rec
        _historyUpIndex = UBound(cmdhis)
        _historyIndex = _historyIndex + 1
        hisd = 0
        ' The prompt is saved before commandcheck1 runs, so the mode the command was typed in is
        ' still known if the command changes prompt.
        prevprompt = prompt
        commandcheck1()
    End Sub
    ''' <summary>
    ''' Marks the current command as found and handled. Recall is enabled only once more than one
    ''' command is in the history.
    ''' </summary>
    Private Sub checkthe_commandtyped1()
        If _historyIndex > 1 Then
            hisd = 1
            _historyUpIndex = UBound(cmdhis)
        End If
        cmdfnd = True
        cmdstatus = True
        response = "nill"
    End Sub

    Private Sub txtconsole_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtconsole.MouseMove
    End Sub
    ''' <summary>
    ''' Hit-tests a diagram click. Without gblnopenexp, panel rectangles come from netdgm_devcoord.
    ''' With it, the test uses 50-pixel squares from devicenames. A hit switches the console to that
    ''' device before its category is looked up.
    ''' </summary>
    Private Sub picnetdgm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NetworkDiagramPicture.MouseDown
        Dim strdevcat As String = ""
        Dim dr As OleDb.OleDbDataReader
        Dim fdev_cat As String = ""

        Dim clickx As Single = e.X
        Dim clicky As Single = e.Y

        If gblnopenexp = False Then
            Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'", con)
            dr = cmd.ExecuteReader
            Do While dr.Read = True
                Dim ctlleft As Single = CType(dr("CtlLeft"), Single)
                Dim ctltop As Single = CType(dr("CtlTop"), Single)
                Dim ctlheight As Single = CType(dr("CtlHeight"), Single)
                Dim ctlwidth As Single = CType(dr("CtlWidth"), Single)
                If clickx >= ctlleft And clickx <= ctlleft + ctlwidth And clicky >= ctltop And clicky <= ctltop + ctlheight Then
                    ' Column 6 of the panel row holds the device name. functorethostname turns it
                    ' into the host name that proctoseldevandexit needs in dev_sel.
                    strdevcat = dr(6)
                    dev_sel = functorethostname(strdevcat)
                    Call proctoseldevandexit()
                    Exit Do
                End If
                ' Runs for each row that misses, so the cursor ends as the default unless a later
                ' row matches.
                NetworkDiagramPicture.Cursor = System.Windows.Forms.Cursors.Default
            Loop
            dr.Close()
        ElseIf gblnopenexp = True Then
            strdevcat = check_thecoordinatesin_devicenamestable(clickx, clicky)
        End If

        'check for the device_cat
        fdev_cat = functoret_devicecat(Trim(strdevcat))
        ' The form always drops to the back. It returns to the front and opens a device window
        ' only when blnisfrunning shows that no such window is already open. A click that hits
        ' nothing gives an empty category and opens nothing.
        Me.SendToBack()
        If blnisfrunning = False Then
            Me.BringToFront()
            If fdev_cat = "AccessPoint" Then
                txtconsole.ReadOnly = True
                blnisfrunning = True
                Dim objfrm As New frmaccesspoint
                objfrm.Show()
            ElseIf fdev_cat = "PC" Or fdev_cat = "Work Station" Or fdev_cat = "Wireless PC" Then
                blnisfrunning = True
                Dim objfrm As New frmipv4properties
                objfrm.Show()
                txtconsole.ReadOnly = False
            ElseIf fdev_cat = "Server" Then
                blnisfrunning = True
                Dim objfrm As New frmdhcpserver
                objfrm.Show()
                txtconsole.ReadOnly = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the device list from the HostName row of rvblestble. In routervariables every column
    ''' after the first is a host name. Other tables use every second column from index 2, so a
    ''' seven-column row gives columns 2, 4 and 6.
    ''' </summary>
    Private Sub filldevincombobox1()
        Dim dr As OleDbDataReader
        Dim i, j As Integer
        i = 0
        j = 0
        cboDevicelist.Items.Clear()
        Dim cmd As New OleDbCommand("select * from " + rvblestble + " where Config_Variable = 'HostName'", con)
        dr = cmd.ExecuteReader
        dr.Read()
        i = dr.FieldCount
        If rvblestble = "routervariables" Then
            For j = 1 To i - 1
                cboDevicelist.Items.Add(dr(j))
            Next j
        Else
            For j = 2 To i - 1 Step 2
                cboDevicelist.Items.Add(dr(j))
            Next j
        End If
        dr.Close()
        cboDevicelist.Text = device
    End Sub
    ''' <summary>
    ''' Returns the Dev_cat of the named device, or an empty string when no row matches. The OleDb
    ''' "?" placeholder is filled by position.
    ''' </summary>
    Private Function functoret_devicecat(ByVal clkdevname As String) As String
        Dim dr As OleDbDataReader
        Dim devcat As String = ""
        Dim cmd As New OleDbCommand("select Dev_cat from Device where Device_Name = ?", con)
        cmd.Parameters.AddWithValue("?", If(clkdevname, ""))
        dr = cmd.ExecuteReader
        If dr.HasRows = True Then
            dr.Read()
            devcat = dr(0)
        End If
        dr.Close()
        functoret_devicecat = devcat
    End Function
    ''' <summary>
    ''' Returns the name in column 1 of the first devicenames row whose 50x50 box, anchored at
    ''' columns 2 and 3, contains the point. On a hit it also switches the console to that device.
    ''' On a miss it returns an empty string.
    ''' </summary>
    Private Function check_thecoordinatesin_devicenamestable(ByVal clickx As Single, ByVal clicky As Single) As String
        Dim dr As OleDb.OleDbDataReader
        Dim rdevname As String = ""
        Dim cmd As New OleDbCommand("select * from devicenames", con)
        dr = cmd.ExecuteReader
        Do While dr.Read = True
            Dim xpos As Single = CType(dr(2), Single)
            Dim ypos As Single = CType(dr(3), Single)
            If clickx >= xpos And clickx <= xpos + 50 And clicky >= ypos And clicky <= ypos + 50 Then
                rdevname = dr(1)
                dev_sel = functorethostname(rdevname)
                Call proctoseldevandexit()
                Exit Do
            End If
        Loop
        dr.Close()
        check_thecoordinatesin_devicenamestable = rdevname
    End Function
    ''' <summary>
    ''' Makes dev_sel the console's device. The host-name lookup must run first because it sets
    ''' deviceused, which fetchdeviceindexfromtable queries. Then any pending login, paging or
    ''' output state is dropped and the new prompt is appended.
    ''' </summary>
    Private Sub proctoseldevandexit()
        If dev_sel <> "" Then
            device = dev_sel
            fetchhostnameforthe_device()
            fetchdeviceindexfromtable()
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = txtconsole.Text + vbCrLf + prompt1
            ' dev_select makes the next help output begin on a new line.
            dev_select = True
            userpasscheck = False
            linepass = False
            outputdisp = False
            buffer1 = ""
            response = "nill"
            moredisp = False
            txtconsole.Focus()
            SendKeys.Send("{END}")
            startpmt = False
        End If
    End Sub
    Private Sub fetchdeviceindexfromtable()
        Dim dr As OleDbDataReader
        Dim cmd1 As New OleDbCommand("select * from device where Device_Name = ?", con)
        cmd1.Parameters.AddWithValue("?", If(deviceused, ""))
        dr = cmd1.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            dev_used_ind = dr(0)
            device_cat = dr(1)
        End If
        dr.Close()
        ' A server's console starts with its login: the next Enter asks User Name: and password:,
        ' checked against the users saved in its DHCP server window. A login left pending on
        ' another selection ends.
        serveruname = (device_cat = "Server")
        serverpass = False
        suspass = False
        ' Devices whose index is 3 get a ":" prompt, and all others get ">".
        If dev_used_ind = 3 Then
            prompt = ":"
            prompt1 = device + ":"
        Else
            prompt = ">"
            prompt1 = device + ">"
        End If
    End Sub
    ''' <summary>
    ''' Finds the column whose HostName value equals device and stores that column's name in
    ''' deviceused. When nothing matches, deviceused keeps its old value. Only the routervariables
    ''' layout also records the match in prevdev and prevdevused.
    ''' </summary>
    Private Sub fetchhostnameforthe_device()
        Dim cmd As New OleDb.OleDbCommand("select * from " + rvblestble + " where Config_Variable = 'HostName'", con)
        Dim dr As OleDb.OleDbDataReader
        dr = cmd.ExecuteReader
        dr.Read()
        Dim columncount As Integer = dr.FieldCount()
        Dim x As Integer

        If rvblestble = "routervariables" Then
            For x = 1 To columncount - 1
                If dr(x) = device Then
                    deviceused = dr.GetName(x)
                    prevdev = device
                    prevdevused = deviceused
                    Exit For
                End If
            Next x
        Else
            For x = 2 To columncount - 1 Step 2
                If dr(x) = device Then
                    deviceused = dr.GetName(x)
                    Exit For
                End If
            Next x
        End If
        dr.Close()
    End Sub
    ''' <summary>
    ''' Does the reverse lookup, matching the column name to imgname case-insensitively and
    ''' returning that column's HostName value. When no column matches, the argument is returned as
    ''' it came in.
    ''' </summary>
    Private Function functorethostname(ByVal imgname As String)
        Dim dt As New DataTable
        Dim da As New OleDbDataAdapter("SELECT * from " + rvblestble + " where Config_Variable = 'HostName' ", con)
        da.Fill(dt)
        For Each dtrow As DataRow In dt.Rows
            For Each dtCol As DataColumn In dt.Columns
                If StrComp(dtCol.ColumnName, Trim(imgname), CompareMethod.Text) = 0 Then
                    imgname = dtrow(dtCol)
                    Exit For
                End If
            Next
        Next
        dt.Rows.Clear()
        functorethostname = imgname
    End Function
    ''' <summary>
    ''' Shows the hand cursor while the pointer is over a device, using the same two hit tests as
    ''' the click handler. Each missed row resets the default cursor, and a hit stops the loop so
    ''' the hand cursor stays.
    ''' </summary>
    Private Sub picnetdgm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NetworkDiagramPicture.MouseMove
        Dim dr As OleDb.OleDbDataReader
        Dim clickx As Single = e.X
        Dim clicky As Single = e.Y

        If gblnopenexp = False Then
            Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'", con)
            dr = cmd.ExecuteReader
            Do While dr.Read = True
                Dim ctlleft As Single = CType(dr("CtlLeft"), Single)
                Dim ctltop As Single = CType(dr("CtlTop"), Single)
                Dim ctlheight As Single = CType(dr("CtlHeight"), Single)
                Dim ctlwidth As Single = CType(dr("CtlWidth"), Single)
                If clickx >= ctlleft And clickx <= ctlleft + ctlwidth And clicky >= ctltop And clicky <= ctltop + ctlheight Then
                    If handcursor Is Nothing Then handcursor = New System.Windows.Forms.Cursor(New System.IO.MemoryStream(My.Resources.Hand))
                    NetworkDiagramPicture.Cursor = handcursor
                    Exit Do
                End If
                NetworkDiagramPicture.Cursor = System.Windows.Forms.Cursors.Default
            Loop
            dr.Close()
        ElseIf gblnopenexp = True Then
            Call check_thecoordinatesin_devicenamestable_inmousemove(clickx, clicky)
        End If
    End Sub
    ''' <summary>
    ''' A pending lab step success advances the progress bar once and clears the flag. While a lab
    ''' is active (gintlabind not 0), a completion check that passes with gintlabcomplete equal to 1
    ''' records the completion, resets the attempt state and returns focus to the console's end.
    ''' </summary>
    Private Sub procto_checkforlab()
        If gblnlabsuccess = True Then
            procto_increment_labprogresstext_forlabsuccess1()
            gblnlabsuccess = False
        End If
        If gintlabind <> 0 Then
            If checkfor_labcompletion() = True Then
                If gintlabcomplete = 1 Then
                    procto_increment_labprogresstext_forcompletion()
                    gblnlabsuccess = False
                    strconsoleres1 = ""
                    intlabattemptedcnt = 0
                    save_labcompleted()
                    txtconsole.Focus()
                    SendKeys.Send("{END}")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Progress boxes carry tags of the form "device#index". The first one whose device part equals
    ''' deviceused has its index box, such as 2 for "Router1#2", widened by 3 pixels and turned
    ''' green. Its label becomes "n/n", with n taken from the step label's tag. Elements 0 through
    ''' UBound-1 are examined.
    ''' </summary>
    Private Sub procto_increment_labprogresstext_forlabsuccess1()
        Dim tagvalue() As String
        Dim progresstag1 As Integer
        For i As Integer = 0 To UBound(txtincsteps) - 1
            tagvalue = Split(txtincsteps(i).Tag, "#")
            If tagvalue(0) = deviceused Then
                progresstag1 = tagvalue(1)
                txtincsteps(progresstag1).Width = txtincsteps(progresstag1).Width + 3
                txtincsteps(progresstag1).Height = 16
                txtincsteps(progresstag1).BackColor = Color.LightGreen
                Dim labtotal As Integer = txtlabsteps(progresstag1).Tag
                txtlabsteps(progresstag1).Text = labtotal & "/" & labtotal
                Exit For
            End If
        Next i
    End Sub
    Private Sub check_thecoordinatesin_devicenamestable_inmousemove(ByVal clickx As Single, ByVal clicky As Single)
        Dim dr As OleDb.OleDbDataReader
        Dim cmd As New OleDbCommand("select * from devicenames", con)
        dr = cmd.ExecuteReader
        Do While dr.Read = True
            Dim xpos As Single = CType(dr(2), Single)
            Dim ypos As Single = CType(dr(3), Single)
            If clickx >= xpos And clickx <= xpos + 50 And clicky >= ypos And clicky <= ypos + 50 Then
                If handcursor Is Nothing Then handcursor = New System.Windows.Forms.Cursor(New System.IO.MemoryStream(My.Resources.Hand))
                NetworkDiagramPicture.Cursor = handcursor
                Exit Do
            End If
            NetworkDiagramPicture.Cursor = System.Windows.Forms.Cursors.Default
        Loop
        dr.Close()
    End Sub
    ''' <summary>
    ''' Focuses the panel on entry so that it receives MouseWheel events, which go to the focused
    ''' control.
    ''' </summary>
    Private Sub panelnetdgm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelnetdgm.MouseEnter
        Me.panelnetdgm.Focus()
    End Sub
    ''' <summary>
    ''' Scrolls 2 units per wheel event, clamped to the scroll range. For example, Value 1 with
    ''' Minimum 0 scrolling up gives 0, not -1.
    ''' </summary>
    Private Sub panelnetdgm_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelnetdgm.MouseWheel
        If e.Delta > 0 Then
            If Me.panelnetdgm.VerticalScroll.Value - 2 >= Me.panelnetdgm.VerticalScroll.Minimum Then
                Me.panelnetdgm.VerticalScroll.Value -= 2
            Else
                Me.panelnetdgm.VerticalScroll.Value = Me.panelnetdgm.VerticalScroll.Minimum
            End If
        Else
            If Me.panelnetdgm.VerticalScroll.Value + 2 <= Me.panelnetdgm.VerticalScroll.Maximum Then
                Me.panelnetdgm.VerticalScroll.Value += 2
            Else
                Me.panelnetdgm.VerticalScroll.Value = Me.panelnetdgm.VerticalScroll.Maximum
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lists the commands of the current prompt for this device index. A row is used when column 2
    ''' equals prompt and column 5 is true. Column 3, the command, is padded to 20 characters before
    ''' the column 15 text, so "show" gets 16 spaces.
    ''' </summary>
    Public Sub helpdisplay1()
        Dim answer As String = "list of supported Commands in this mode:"
        Dim cmd As New OleDbCommand("SELECT * from tblsublabcmds where ref = " & dev_used_ind & " order by command ", con)
        Dim cmdline As String
        Dim padlen As Integer
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        Do While dr.Read
            If dr(2) = prompt And dr(5) = True Then
                cmdline = ""
                cmdline = dr(3)
                padlen = Len(cmdline)
                padlen = 20 - padlen
                cmdline &= Space(padlen)
                cmdline = cmdline + dr(15)
                answer = answer & vbCrLf & cmdline
            End If
        Loop
        dr.Close()
        set_screenfor_helpdisplay1(answer, "n")
    End Sub
    ''' <summary>
    ''' Works like helpdisplay1, but for the given prompt. The output is marked "do" so the console
    ''' line continues with "do".
    ''' </summary>
    Private Sub helpdisplay2(ByVal docmdprompt As String)
        Dim answer As String = "list of supported Commands in this mode:"
        Dim cmd As New OleDbCommand("SELECT * from tblsublabcmds where ref = " & dev_used_ind & " order by command ", con)
        Dim cmdline As String
        Dim padlen As Integer
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        Do While dr.Read
            If dr(2) = docmdprompt And dr(5) = True Then
                cmdline = ""
                cmdline = dr(3)
                padlen = Len(cmdline)
                padlen = 20 - padlen
                cmdline &= Space(padlen)
                cmdline = cmdline + dr(15)
                answer = answer & vbCrLf & cmdline
            End If
        Loop
        dr.Close()
        set_screenfor_helpdisplay1(answer, "do")
    End Sub
    ''' <summary>
    ''' Writes help output to the console and pages it when it has more than 20 lines. For 45 lines
    ''' UBound is 44, 44/20 rounds to 2 screens, the first 20 lines are shown with --MORE--, and
    ''' screens drops to 1. The full line list stays in showdisp for later pages.
    ''' </summary>
    Private Sub set_screenfor_helpdisplay1(ByVal answer As String, ByVal strdo As String)
        Dim str1 As String = ""
        Dim lines() As String = Split(answer, vbCrLf)
        If UBound(lines) > 19 Then
            screens = CInt(UBound(lines) / 20)
            Dim dotpos As Integer = InStr(CStr(screens), ".")
            If dotpos <> 0 Then
                screens = CInt(Microsoft.VisualBasic.Left(CStr(screens), dotpos))
                screens = screens + 1
            End If
            moredisp = True
        End If
        ' moredisp can also still be set from an earlier listing, and in that case the output is
        ' paged even when it is short.
        If moredisp Then
            showdisp = Split(answer, vbCrLf)
            buffer1 = ""
            For k As Integer = 0 To 19
                buffer1 = buffer1 & showdisp(k) & vbCrLf
            Next k
            buffer1 &= "--MORE--"
            screens = screens - 1
        Else
            buffer1 = answer
        End If
        ' A leading line break is added once after Ctrl+Z, a cut-off listing or a device switch,
        ' and the flag that asked for it is cleared.
        If ctrlz Then
            str1 = txtconsole.Text & vbCrLf & buffer1
            ctrlz = False
        ElseIf dev_select Then
            str1 = txtconsole.Text & vbCrLf & buffer1
            dev_select = False
        ElseIf Not ctrlz Then
            str1 = txtconsole.Text & buffer1
        End If
        buffer1 = ""
        outputdisp = True
        ' The "do" form re-prints the prompt followed by "do" and sets helpdisp1. The plain form
        ' sets helpdisp. The whole console text is then replaced with the result.
        If strdo = "do" Then
            helpdisp = False
            helpdisp1 = True
            str1 = str1 & vbCrLf & device & prompt & "do"
        Else
            str1 = str1 & vbCrLf & device & prompt
            helpdisp1 = False
            helpdisp = True
        End If
        txtconsole.SelectionStart = 0
        txtconsole.SelectionLength = Len(txtconsole.Text)
        txtconsole.SelectedText = str1
        SendKeys.Send("{UP}")
    End Sub
End Class
