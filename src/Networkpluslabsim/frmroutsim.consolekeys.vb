' Loads saved device coordinates into a database table and drives a text box that behaves as a
' device command console, with modes shown by prompts such as ">", "#" and "(config-if)#". The
' text box handlers share form-level flags that other code sets. Each handler redraws the whole
' text by selecting all of it and assigning SelectedText, then queues keystrokes with SendKeys to
' place the caret. Some of those queued keys are synthetic Up or Down presses, and one-shot flags
' make the arrow handlers ignore them. Enter runs the typed command, builds the reply and shows it
' through disprescontintextbox, which also logs the command to strconsoleres1.
#Region " Imports "

Imports System.Data.OleDb

#End Region

Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region

#Region " Methods "

#Region "Methods Without Parameters and Return"

    ''' <summary>
    ''' Reads the file at App_path() &amp; expfilepath and skips lines up to
    ''' "&lt;img_coordinates&gt;". It takes the column names and types of netdgm_devcoord, deletes
    ''' all rows, then reads one value per line in column order, with a line starting "EOR" ending
    ''' each record. For example, with three columns, the lines "r1", "120", "45", "EOR" insert one
    ''' row with three typed parameters.
    ''' </summary>
    Private Sub fetchdevcoord_savetotable()

        Dim coordfields As String = ""
        Dim coordfieldvalue As String = ""
        Dim ifield As Integer
        Dim typeArr() As String
        Dim upperval As Integer
        Dim fieldstring As String
        Dim coordvalues As New System.Collections.Generic.List(Of Object)
        Dim myreader As OleDbDataReader
        Dim readstring As String
        Dim filepath As String = App_path() & expfilepath

        ' Nothing converts to 0, which is ConnectionState.Closed, so the import runs only on a
        ' connection that is not closed.
        If con.State <> Nothing Then
            If System.IO.File.Exists(filepath) Then
                Dim file As System.IO.FileStream = New System.IO.FileStream(filepath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim sr As System.IO.StreamReader = New System.IO.StreamReader(file)
                ' If the marker is never found, the reader ends here, so the later loop inserts
                ' nothing even though the table is still cleared.
                While sr.Peek <> -1
                    readstring = sr.ReadLine()
                    readstring = Trim(readstring)
                    If readstring = "<img_coordinates>" Then
                        Exit While
                    End If
                End While

                Dim cmd As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord", con)
                cmd.ExecuteNonQuery()
                ' The reader is opened only for its schema; field names and types are available
                ' even when the table has no rows.
                myreader = cmd.ExecuteReader()
                myreader.Read()
                ' upperval holds the last column index here and is later reused as the cursor of
                ' the current column within a record.
                upperval = myreader.FieldCount() - 1
                ReDim typeArr(upperval)
                For ifield = 0 To upperval
                    coordfields = coordfields & myreader.GetName(ifield) & ","
                    ' These are full type names such as "System.Int32", which coordfieldparam
                    ' resolves with Type.GetType.
                    typeArr(ifield) = myreader.GetFieldType(ifield).ToString
                Next ifield
                myreader.Close()
                ' Drops the trailing comma, turning "a,b,c," into "a,b,c".
                coordfields = Microsoft.VisualBasic.Left(coordfields, Len(coordfields) - 1)
                upperval = 0
                ' Every row is removed before the import, so afterwards the table holds only the
                ' file's records.
                Dim cmd1 As OleDbCommand = New OleDbCommand("delete * from netdgm_devcoord", con)
                cmd1.ExecuteNonQuery()

                While sr.Peek <> -1
                    readstring = sr.ReadLine()
                    readstring = Trim(readstring)
                    ' An empty line or the "<pcipv4prop>" section marker ends the coordinate
                    ' block.
                    If readstring = "" Or readstring = "<pcipv4prop>" Then
                        Exit While
                    Else
                        If InStr(readstring, "EOR") = 1 Then
                            ' Turns the placeholders "?,?,?," into "?,?,?". OleDb parameters are
                            ' positional, so coordvalues must stay in column order.
                            coordfieldvalue = Microsoft.VisualBasic.Left(coordfieldvalue, Len(coordfieldvalue) - 1)
                            Dim cmd2 As OleDbCommand = New OleDbCommand("insert into netdgm_devcoord(" & coordfields & ") values(" & coordfieldvalue & ")", con)
                            For Each coordvalue As Object In coordvalues
                                cmd2.Parameters.AddWithValue("?", coordvalue)
                            Next
                            cmd2.ExecuteNonQuery()
                            coordfieldvalue = ""
                            coordvalues.Clear()
                            upperval = 0
                        Else
                            ' Each value is converted to the type of the column at the cursor. A
                            ' record with more value lines than columns indexes past typeArr and
                            ' raises an error.
                            coordvalues.Add(coordfieldparam(readstring, typeArr(upperval)))
                            coordfieldvalue = coordfieldvalue & "?,"
                            upperval = upperval + 1
                        End If
                    End If
                End While
                sr.Close()
            End If
        End If

    End Sub

#End Region

#Region "Method With Parameters and No Return"

    ''' <summary>
    ''' Converts a text value to the CLR type named by typename. An unresolvable name, a String type
    ''' or a failed conversion returns the text unchanged. For example, "45" with "System.Int32"
    ''' gives the integer 45, while "abc" with the same type returns "abc".
    ''' </summary>
    Friend Shared Function coordfieldparam(ByVal value As String, ByVal typename As String) As Object
        Dim fieldtype As System.Type = System.Type.GetType(typename)
        If fieldtype Is Nothing OrElse fieldtype Is GetType(String) Then
            Return value
        End If
        Try
            Return Convert.ChangeType(value, fieldtype)
        Catch ex As Exception
            Return value
        End Try
    End Function

    ''' <summary>
    ''' Splits at the first "#": "net1#Main" sets strnetdes to "net1" and strnetlabel to "Main".
    ''' Text without "#" leaves both fields as they were.
    ''' </summary>
    Private Function checkfornetdes(ByVal strdes As String)
        Dim pos As Integer
        pos = InStr(strdes, "#")
        If pos > 0 Then
            strnetdes = Mid(strdes, 1, pos - 1)
            strnetlabel = Mid(strdes, pos + 1)
        End If
    End Function

#End Region

#End Region

#Region "Events"

#Region "Events Without Parameters"

    Private Sub cmdexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexit.Click
        Me.Close()
    End Sub

#End Region

#End Region

#Region "Code executed on txtconsole Events"

#Region "Events With Parameters (Sender)"

#Region "Events With Parameters (Sender, EventArgs)"

    ''' <summary>
    ''' Puts the caret after the last non-line-break character. For example, "R1&gt;" followed by
    ''' CRLF gives position 3, and the queued END keeps it at that line's end, so typing always
    ''' continues on the prompt line.
    ''' </summary>
    Private Sub txtconsole_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtconsole.Click

        txtconsole.SelectionStart = txtconsole.Text.TrimEnd(vbCr, vbLf).Length
        SendKeys.Send("{END}")

    End Sub

    ''' <summary>
    ''' The queued Backspace reaches KeyPress as code 8 and goes to procforkeyascii8, so a double
    ''' click acts like pressing Backspace at the end of the text.
    ''' </summary>
    Private Sub txtconsole_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtconsole.DoubleClick
        txtconsole.SelectionStart = Len(txtconsole.Text)
        txtconsole.SelectedText = ""
        SendKeys.Send("{BACKSPACE}")
        SendKeys.Send("{END}")
    End Sub

    Private Sub txtconsole_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtconsole.GotFocus

    End Sub

    ''' <summary>
    ''' Logs the pending command and checks lab progress before each key. The box is made editable
    ''' again on every key; only Delete makes it read-only, and that lasts until the next key. Left,
    ''' Right and Down return early, but Up and Tab fall through to the box's own handling.
    ''' </summary>
    Private Sub txtconsole_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtconsole.KeyDown
        condition_progressbarcheckfor_consolelab()
        Dim intkey As Integer
        ' Chr followed by Asc gives back the key code for the keys handled here; the arrow
        ' handlers compare it with Keys.Space.
        intkey = Asc(Chr(e.KeyCode))
        txtconsole.ReadOnly = False
        If e.KeyCode = Keys.Left Then
            Call condfor_moredisp_inkeydown(intkey)
            Exit Sub
        ElseIf e.KeyCode = Keys.Right Then
            Call condfor_moredisp_inkeydown_frontkey(intkey)
            Exit Sub
        ElseIf e.KeyCode = Keys.Down Then
            Call condfor_moredisp_inkeydown_downkey(intkey)
            Exit Sub
        ElseIf e.KeyCode = Keys.Delete Then
            txtconsole.ReadOnly = True
            Exit Sub
        ElseIf e.KeyCode = Keys.Up Then
            Call condfor_moredisp_inkeydown_forupkey()
        ElseIf e.KeyCode = Keys.Tab Then
            ' Mono's box puts the Tab in at KeyDown, before KeyPress completes the line; a Space
            ' completes as Tab does, and goes in after it.
            e.SuppressKeyPress = True
            SendKeys.Send(" ")
        End If
    End Sub

    ''' <summary>
    ''' The one-shot flags are checked in a fixed order, and only the first one that is set is
    ''' handled. downdisp and frontdisp are set just before the Down and Right handlers send {UP},
    ''' so that synthetic Up only clears its flag and does not recall history.
    ''' </summary>
    Private Sub condfor_moredisp_inkeydown_forupkey()
        If downdisp Then
            downdisp = False
            Exit Sub
        End If
        If frontdisp Then
            frontdisp = False
            Exit Sub
        End If
        If helpdisp Then
            Call condfor_helpdisplay_inkeydown()
            Exit Sub
        End If
        If helpdisp1 Then
            Call condfor_helpdisplay1_inkeydown()
            Exit Sub
        End If
        If cont_help1 Then
            Call condfor_conthelp_inkeydown()
            Exit Sub
        End If
        If doconthlp Then
            Call condfor_doconthelp_inkeydown()
            Exit Sub
        End If
        If passdisplay Then
            Call condfor_passdisplay_inkeydown()
            Exit Sub
        End If
        ' updisp makes the Down handler ignore the {DOWN} sent here, in the same way.
        If _helpDisplayed Then
            _helpDisplayed = False
            updisp = True
            SendKeys.Send("{DOWN}")
            SendKeys.Send("{END}")
            Exit Sub
        End If
        If outputdisp Then
            outputdisp = False
            Exit Sub
        End If
        ' With no flag set, Up recalls the previous command from history.
        Call othercondin_keydownevent_forupkey()
    End Sub

    Private Sub othercondin_keydownevent_forupkey()
        Dim disps As String
        Dim itxtbuff() As String
        hisd = 1
        itxtbuff = Split(txtconsole.Text, vbCrLf)
        Dim upper As Integer = UBound(itxtbuff)
        Dim buff As String = itxtbuff(0)
        Dim a1 As Integer
        For a1 = 1 To upper - 2
            buff = buff & vbCrLf & itxtbuff(a1)
        Next
        If _historyUpIndex >= 1 Then
            disps = buff & vbCrLf & device & prompt & cmdhis(_historyUpIndex)
            _historyUpIndex = _historyUpIndex - 1
        Else
            disps = buff & vbCrLf & device & prompt
        End If

        ' The new text ends in CRLF, leaving the caret on an empty last line. The box's own Up
        ' handling then moves it to the prompt line, and the queued END puts it after the recalled
        ' command.
        txtconsole.SelectionStart = 0
        txtconsole.SelectionLength = Len(txtconsole.Text)
        txtconsole.SelectedText = disps & vbCrLf
        SendKeys.Send("{END}")
    End Sub

    ''' <summary>
    ''' Keeps every line but the empty last element and adds "*" to the end of the last kept line,
    ''' then restores the trailing CRLF.
    ''' </summary>
    Private Sub condfor_passdisplay_inkeydown()
        Dim diso As String
        Dim itxttraff() As String

        passdisplay = False
        itxttraff = Split(txtconsole.Text, vbCrLf)
        Dim upper As Integer = UBound(itxttraff)
        Dim s3 As String = itxttraff(0)
        Dim a4 As Integer
        For a4 = 1 To upper - 1
            s3 = s3 & vbCrLf & itxttraff(a4)
        Next
        diso = s3 & "*"

        txtconsole.SelectionStart = 0
        txtconsole.SelectionLength = Len(txtconsole.Text)
        txtconsole.SelectedText = diso & vbCrLf
        SendKeys.Send("{END}")
    End Sub

    ''' <summary>
    ''' Redraws the prompt line as "do " plus the typed words cmds(0) to cmds(cmdlevel). For
    ''' example, "show" and "ip" with cmdlevel 1 and spacedisp set give "do show ip ". Setting
    ''' _helpDisplayed makes a later "Command Not Found" reply start on a new line.
    ''' </summary>
    Private Sub condfor_doconthelp_inkeydown()
        Dim disphpt As String
        Dim ppstr As String

        doconthlp = False
        Dim itxthlpbf() As String
        itxthlpbf = Split(txtconsole.Text, vbCrLf)
        Dim upper As Integer = UBound(itxthlpbf)
        Dim hps13 As String = itxthlpbf(0)
        Dim a13 As Integer
        For a13 = 1 To upper - 1
            hps13 = hps13 & vbCrLf & itxthlpbf(a13)
        Next
        _helpDisplayed = True
        ppstr = cmds(0)
        Dim a6 As Integer
        For a6 = 1 To cmdlevel
            ppstr = ppstr & " " & cmds(a6)
        Next
        If spacedisp = True Then
            ppstr = ppstr & " "
            spacedisp = False
        End If
        outputdisp = False
        disphpt = hps13 & vbCrLf & device & prompt & "do " & ppstr
        txtconsole.SelectionStart = 0
        txtconsole.SelectionLength = Len(txtconsole.Text)
        txtconsole.SelectedText = disphpt & vbCrLf
        SendKeys.Send("{END}")
    End Sub

    ''' <summary>
    ''' While moredisp is set, paging is still in progress, so no prompt is added after the kept
    ''' lines.
    ''' </summary>
    Private Sub condfor_helpdisplay_inkeydown()
        Dim disps0 As String
        Dim itxtbufhlp() As String

        helpdisp = False
        outputdisp = False
        itxtbufhlp = Split(txtconsole.Text, vbCrLf)
        Dim upper As Integer = UBound(itxtbufhlp)
        Dim hps As String = itxtbufhlp(0)
        Dim a15 As Integer
        For a15 = 1 To upper - 1
            hps = hps & vbCrLf & itxtbufhlp(a15)
        Next
        _helpDisplayed = True
        If moredisp Then
            disps0 = hps
        Else
            disps0 = hps & vbCrLf & device & prompt
        End If

        txtconsole.SelectionStart = 0
        txtconsole.SelectionLength = Len(txtconsole.Text)
        txtconsole.SelectedText = disps0 & vbCrLf
        SendKeys.Send("{END}")
    End Sub

    ''' <summary>
    ''' Works like the "do " variant but rebuilds the prompt line with the typed words alone.
    ''' </summary>
    Private Sub condfor_conthelp_inkeydown()
        Dim disphpt As String
        Dim ppstr As String

        cont_help1 = False
        Dim itxthlpbf() As String
        itxthlpbf = Split(txtconsole.Text, vbCrLf)
        Dim upper As Integer = UBound(itxthlpbf)
        Dim hps As String = itxthlpbf(0)
        Dim a15 As Integer
        For a15 = 1 To upper - 1
            hps = hps & vbCrLf & itxthlpbf(a15)
        Next
        _helpDisplayed = True
        ppstr = cmds(0)
        Dim a6 As Integer
        For a6 = 1 To cmdlevel
            ppstr = ppstr & " " & cmds(a6)
        Next
        If spacedisp = True Then
            ppstr = ppstr & " "
            spacedisp = False
        End If
        outputdisp = False
        disphpt = hps & vbCrLf & device & prompt & ppstr
        txtconsole.SelectionStart = 0
        txtconsole.SelectionLength = Len(txtconsole.Text)
        txtconsole.SelectedText = disphpt & vbCrLf
        SendKeys.Send("{END}")
    End Sub

    ''' <summary>
    ''' Works like condfor_helpdisplay_inkeydown but ends the new prompt with "do ".
    ''' </summary>
    Private Sub condfor_helpdisplay1_inkeydown()
        Dim disps0 As String
        Dim itxtbufhlp() As String

        helpdisp1 = False
        outputdisp = False
        itxtbufhlp = Split(txtconsole.Text, vbCrLf)
        Dim upper As Integer = UBound(itxtbufhlp)
        Dim hps As String = itxtbufhlp(0)
        Dim a15 As Integer
        For a15 = 1 To upper - 1
            hps = hps & vbCrLf & itxtbufhlp(a15)
        Next
        _helpDisplayed = True
        If moredisp Then
            disps0 = hps
        Else
            disps0 = hps & vbCrLf & device & prompt & "do "
        End If

        txtconsole.SelectionStart = 0
        txtconsole.SelectionLength = Len(txtconsole.Text)
        txtconsole.SelectedText = disps0 & vbCrLf
        SendKeys.Send("{END}")
    End Sub

    ''' <summary>
    ''' Outside paging, Down steps forward through cmdhis from hisd. _historyUpIndex is reset to the
    ''' newest entry so that the next Up starts from the end again. downdisp makes the Up handler
    ''' ignore the {UP} sent below, while the box's own Up handling returns the caret to the prompt
    ''' line.
    ''' </summary>
    Private Sub condfor_moredisp_inkeydown_downkey(ByVal intkey As Integer)
        If updisp Then
            updisp = False
            Exit Sub
        End If
        ' Any key except Space while paging ends the paged output. The text loses its last ten
        ' characters and gets a fresh prompt, and ctrlz makes the next "Command Not Found" reply
        ' start on a new line.
        If moredisp And intkey <> Keys.Space Then
            moredisp = False
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text) - 10
            Dim pstr As String = txtconsole.SelectedText & vbCrLf & device & prompt
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = pstr
            ctrlz = True
        Else
            Dim dispo As String
            Dim itxtbuff() As String
            If _historyIndex > 1 Then
                _historyUpIndex = UBound(cmdhis)
            End If
            itxtbuff = Split(txtconsole.Text, vbCrLf)
            Dim upper As Integer = UBound(itxtbuff)
            Dim buff As String = itxtbuff(0)
            Dim a1 As Integer
            For a1 = 1 To upper - 2
                buff = buff & vbCrLf & itxtbuff(a1)
            Next
            If _historyIndex > 1 Then
                If hisd <= UBound(cmdhis) Then
                    dispo = buff & vbCrLf & device & prompt & cmdhis(hisd)
                    hisd = hisd + 1
                Else
                    dispo = buff & vbCrLf & device & prompt
                End If
            Else
                dispo = buff & vbCrLf & device & prompt
            End If
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = dispo & vbCrLf
            downdisp = True
            SendKeys.Send("{UP}")
            SendKeys.Send("{END}")
        End If

    End Sub

    ''' <summary>
    ''' Left ends paging the same way as Down. Otherwise the queued END undoes the box's own move to
    ''' the left, so the caret stays at the end of the line.
    ''' </summary>
    Private Sub condfor_moredisp_inkeydown(ByVal intkey As Integer)
        If moredisp And intkey <> Keys.Space Then
            moredisp = False
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text) - 10
            Dim pstr As String = txtconsole.SelectedText & vbCrLf & device & prompt
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = pstr
            ctrlz = True
            SendKeys.Send("{END}")
            Exit Sub
        End If
        SendKeys.Send("{END}")
    End Sub

    ''' <summary>
    ''' Right ends paging like Left, but sends Backspace instead of END. Otherwise frontdisp makes
    ''' the Up handler ignore the {UP} sent here.
    ''' </summary>
    Private Sub condfor_moredisp_inkeydown_frontkey(ByVal intkey As Integer)
        If moredisp And intkey <> Keys.Space Then
            moredisp = False
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text) - 10
            Dim pstr As String = txtconsole.SelectedText & vbCrLf & device & prompt
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = pstr
            ctrlz = True
            SendKeys.Send("{BACKSPACE}")
        Else
            frontdisp = True
            SendKeys.Send("{UP}")
            SendKeys.Send("{END}")
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the character code: 13 is Enter, 8 is Backspace, 9 and 32 are Tab and Space,
    ''' 63 is "?", 120 is "x", and 26 (Ctrl+Z) and 30 are control codes. The cases for 63, 120 and
    ''' 30 return at once, which skips the per-key reset below.
    ''' </summary>
    Private Sub txtconsole_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtconsole.KeyPress
        Dim keyasci As Integer
        Dim dispa As Integer

        response = ""
        keyasci = Convert.ToInt32(e.KeyChar)

        Select Case keyasci
            Case 13
                Call procfor_keyasci13()
                ' Mono's TextBox breaks the line with LF alone, and the console splits its lines
                ' at CRLF, so the handler puts in the CRLF the box puts in on Windows.
                e.Handled = True
            Case 8
                Call procforkeyascii8(keyasci)
            Case 9, 32
                Call procforkeyascii32or9()
            Case 63
                Call procfor_keyascii63()
                Exit Sub
            Case 120
                Call procforkeyascii120()
                Exit Sub
            Case 30
                telsuspend = True
                Exit Sub
            Case 26
                Call procfor_keyascii26()
                e.Handled = True
            Case Else
                Call procto_passcheck(keyasci)
        End Select
        ' After exit or logout at ">", the start message replaces the console and the per-key
        ' reset is skipped.
        If initmessage Then
            Call condforinitmes()
            If keyasci = 13 Then txtconsole.SelectedText = vbCrLf
            Exit Sub
        End If
        telsuspend = False

        response = ""
        dispa = 0
        ' Clears scmds(0) to scmds(10), so scmds must have at least eleven elements.
        While dispa <= 10
            scmds(dispa) = ""
            dispa = dispa + 1
        End While
        ambcmd = False
        If keyasci = 13 Then txtconsole.SelectedText = vbCrLf
    End Sub

    ''' <summary>
    ''' Replaces the whole console with the start message. startpmt sends the next Enter to
    ''' procto_setstartingprompt.
    ''' </summary>
    Private Sub condforinitmes()
        txtconsole.SelectionStart = 0
        txtconsole.SelectionLength = Len(txtconsole.Text)
        SendKeys.Send("{END}")
        txtconsole.SelectedText = "Press ""Enter"" to start"
        initmessage = False
        exitdisp = True
        startpmt = True
        prompt1 = device & ">"
    End Sub

    ''' <summary>
    ''' Enter is handled in priority order: the start prompt, pending password or server credential
    ''' states, paging, then the copy dialogs, whose prompts are matched ignoring case. Any other
    ''' input is the command in query_rec. The copy dialogs, the server-password step and ordinary
    ''' commands fall through to the reply built from cmdfnd.
    ''' </summary>
    Private Sub procfor_keyasci13()
        Dim command As String = ""
        If startpmt Then
            Call procto_setstartingprompt()
            Exit Sub
        End If

        If linepass Then
            linepass = False
            linepasscheck = True
            Call subpasswdcheck(pass)
            Exit Sub
        ElseIf userpasscheck Then
            userpasscheck = False
            Call subpasswdcheck(uerrpassword)
            Exit Sub
        ElseIf suspass Then
            suspass = False
            Call checkserverusernameandpass()
            Exit Sub
        ElseIf serverpass Then
            Call fetchserverusername()
            serveruname = False
            serverpass = False

        Else
            If moredisp Then
                Call procto_setformoredisp(command)
                Exit Sub
            End If

            If UCase(prompt) = UCase("Enter host address:") Then
                Call proctosetpromptforhostadd_copyruntotftp()
            ElseIf UCase(prompt) = UCase("Enter Destination filename:") Then
                Call proctosetpromptfordestadd_copyruntotftp()
            ElseIf UCase(prompt) = UCase("Enter address of remote host[]:") Then
                Call proctosetpromptforremotehost_copttftptorunorstart()
            ElseIf UCase(prompt) = UCase("Enter Destination filename[]:") Then
                Call proctosetpromptfordestfile_copytftptorunorstart()
            Else
                Call setdefprompt()
                ' exit, logout and end are compared ignoring case, and each shows its own output
                ' and returns.
                If StrComp(query_rec, "exit", CompareMethod.Text) = 0 Then
                    Call procto_checkexitcommand()
                    Exit Sub
                ElseIf StrComp(query_rec, "logout", CompareMethod.Text) = 0 Then
                    Call procto_checkforlogoutcommand()
                    Exit Sub
                ElseIf StrComp(query_rec, "end", CompareMethod.Text) = 0 Then
                    command = functo_checkforendcommand()
                    Call disprescontintextbox(command)
                    Exit Sub
                ElseIf query_rec <> "" Then
                    checkthe_commandtyped()
                ElseIf query_rec = "" Then
                    checkthe_commandtyped1()
                End If
            End If
        End If
        '--------------------------------------------checking if there is command found or not------------------------------------
        If cmdfnd = True Then
            ' cmdfnd is set by the command checks above and chooses between the normal reply and
            ' the not-found message.
            command = functocheckfor_cmdfindtrue()
            Call disprescontintextbox(command)
            Exit Sub
        ElseIf cmdfnd = False Then
            command = functocheckfor_cmdfindfalse()
            Call disprescontintextbox(command)
        End If
    End Sub

    ''' <summary>
    ''' Works only from "&gt;" or "#": it drops to "&gt;" and shows the start message. From any
    ''' other mode nothing changes, and the Enter handler returns without output.
    ''' </summary>
    Private Sub procto_checkforlogoutcommand()
        If prompt = ">" Or prompt = "#" Then
            prompt = ">"
            initmessage = True
            cmdfnd = True
            cmdstatus = True
            incompcmd = False
            response = "nill"
            Call condforinitmes()
        End If
    End Sub

    ' With blnshow False (an abbreviation of end, run by proctoexec_command, whose output the Enter
    ' handler builds after the command check) only the mode changes, and "" is returned.
    Private Function functo_checkforendcommand(Optional ByVal blnshow As Boolean = True) As String
        Dim returnvalue As String
        Dim displ2 As String = ""
        ' From any mode other than ">", end returns to "#" and clears the interface and protocol
        ' state. At ">" nothing changes and an empty result is returned.
        If prompt <> ">" Then
            prompt = "#"
            ifacetype = "nill"
            interface_type = ""
            cmdfnd = True
            cmdstatus = True
            response = "nill"
            int_port = ""
            prot_used = ""
            If blnshow Then displ2 = functocheckfor_cmdfindtrue()
        End If
        returnvalue = displ2
        Return returnvalue
    End Function

    ''' <summary>
    ''' Appends the error to the current text and then a new prompt. Lines whose first two words are
    ''' "router eigrp" or "router ospf" get a specific message instead. After help output, Ctrl+Z or
    ''' a device selection, the reply starts on a new line; otherwise it follows the text directly.
    ''' For example, "R1#foo" plus CRLF becomes "R1#foo", CRLF, "Command Not Found", CRLF, "R1#".
    ''' </summary>
    Private Function functocheckfor_cmdfindfalse() As String

        Dim returnvalue As String
        _startPromptFront = False
        Dim displ2 As String
        Dim buff1 As String = ""
        buff1 = txtconsole.Text
        displ2 = "Command Not Found"
        If scmds(0) = "router" And scmds(1) = "eigrp" Then
            displ2 = "only autonomus no 0 is supported"
        ElseIf scmds(0) = "router" And scmds(1) = "ospf" Then
            displ2 = "only process no 1 is supported"
        End If
        If _helpDisplayed = True Or ctrlz = True Then
            _helpDisplayed = False
            ctrlz = False
            buff1 = buff1 & vbCrLf & displ2 & vbCrLf & device & prompt
        Else
            If dev_select = True Then
                buff1 = buff1 & vbCrLf & displ2 & vbCrLf & device & prompt
                dev_select = False
            Else
                buff1 = buff1 & displ2 & vbCrLf & device & prompt
            End If
        End If

        returnvalue = buff1
        Return returnvalue
    End Function

    ' With blnshow False (an abbreviation of exit, run by proctoexec_command, whose output the Enter
    ' handler builds after the command check) only the mode changes; from > the key handler then
    ' shows the start message, as initmessage is set.
    Private Sub procto_checkexitcommand(Optional ByVal blnshow As Boolean = True)
        ' Steps one mode up: each sub-mode goes to "(config)#", "(config)#" and "(vlan)#" go to
        ' "#" with a status response, "#" goes to ">", and ">" goes back to the start message.
        ' InStr returns 0 when the text is missing, so the checks at the top run only for
        ' interface modes whose type contains "IsdnBri" or "serial".
        Dim displ55 As String = ""
        If prompt = "(config-if)#" And InStr(interface_type, "IsdnBri") <> Nothing And dev_used_ind <> 2 Then
            Call L2isdn_check()
        End If
        If ((prompt = "(config-if)#" And InStr(interface_type, "serial") <> Nothing And dev_used_ind <> 2) Or prompt = "(config-subif)#") Then
            Call L2frame_check()
        End If
        If prompt = "(config-if)#" Or prompt = "(config-router)#" Or prompt = "(config-line)#" Or prompt = "(config-subif)#" Or prompt = "(config-controller)#" Or prompt = "(config-ext-nacl)#" Or prompt = "(config-if-range)#" Or prompt = "(config-ext-acl)#" Or prompt = "(config-dhcp)#" Or prompt = "(config-route-map)#" Or prompt = "(config-vlan)#" Then
            prompt = "(config)#"
            ifacetype = "nill"
            interface_type = ""
            cmdfnd = True
            cmdstatus = True
            incompcmd = False
            response = "nill"
            int_port = ""
            If blnshow Then displ55 = functocheckfor_cmdfindtrue()
        ElseIf prompt = "(config)#" Or prompt = "(vlan)#" Then
            If prompt = "(config)#" Then
                response = "%SYS-5-CONFIG_I: Configured from console by console"
            ElseIf prompt = "(vlan)#" Then
                response = "APPLY completed." & vbCrLf & "Exiting..."
            End If
            prompt = "#"
            cmdfnd = True
            cmdstatus = True
            incompcmd = False
            If blnshow Then displ55 = functocheckfor_cmdfindtrue()
        Else
            If prompt = "#" Then
                prompt = ">"
                cmdfnd = True
                cmdstatus = True
                incompcmd = False
                response = "nill"
                If blnshow Then displ55 = functocheckfor_cmdfindtrue()
            Else
                If prompt = ">" Then
                    prompt = ">"
                    initmessage = True
                    cmdfnd = True
                    cmdstatus = True
                    incompcmd = False
                    response = "nill"
                    If blnshow Then Call condforinitmes()
                End If
            End If
        End If
        If blnshow Then Call disprescontintextbox(displ55)

    End Sub

    ''' <summary>
    ''' Sets outputdisp so that the Up handler ignores the {UP} sent here. It logs the command and
    ''' checks lab progress before replacing the text.
    ''' </summary>
    Private Sub disprescontintextbox(ByVal buffer As String)
        outputdisp = True
        Call condition_progressbarcheckfor_consolelab()
        txtconsole.SelectionStart = 0
        txtconsole.SelectionLength = Len(txtconsole.Text)
        txtconsole.SelectedText = buffer
        ' These keys are queued and run after the KeyPress handler appends its CRLF. The text then
        ' ends in an empty line, and Up returns the caret to the new prompt line.
        SendKeys.Send("{UP}")
        SendKeys.Send("{END}")
        query_rec = " "
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Fills empty scmds slots from the words of query_rec, but only when it has at least two
    ''' words. It appends deviceused &amp; prevprompt &amp; the words to strconsoleres1, clears
    ''' query_rec, and runs procto_checkforlab while the lab is not complete. For example, "show
    ''' run" fills scmds(0) and scmds(1) and logs the prefix plus "show run".
    ''' </summary>
    Private Sub condition_progressbarcheckfor_consolelab()

        Dim j As Integer
        Dim doing2() As String
        Dim buff55 As String = ""
        doing2 = Split(query_rec, " ")
        For j = 0 To UBound(scmds)
            If scmds(j) = "" Then
                If UBound(doing2) > 0 AndAlso j <= UBound(doing2) Then
                    If doing2(j) <> "" Then
                        scmds(j) = doing2(j)
                    End If
                End If
            End If
            buff55 = buff55 & " " & scmds(j)
        Next
        ' Each element adds a space, so buff55 is not empty whenever scmds has elements, and a
        ' line is logged on every call.
        If buff55 <> "" Then
            buff55 = Trim(buff55)
            buff55 = deviceused & prevprompt & buff55
            buff55 = Trim(buff55)
            strconsoleres1 = strconsoleres1 & vbCrLf & buff55
        End If
        query_rec = ""

        If Not check_labattempted_completed() Then
            Call procto_checkforlab()
        End If

    End Sub

    ''' <summary>
    ''' Writes strconsoleres1 only when backup_cfg_for_router.txt already exists in the application
    ''' folder. The StreamWriter replaces the file's contents.
    ''' </summary>
    Private Sub save_consolecontenttoafile()

        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\backup_cfg_for_router.txt") = True Then
            Dim oWrite1 As System.IO.StreamWriter = New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\backup_cfg_for_router.txt")
            oWrite1.WriteLine(strconsoleres1)
            oWrite1.Close()
        End If

    End Sub

#End Region

End Class
