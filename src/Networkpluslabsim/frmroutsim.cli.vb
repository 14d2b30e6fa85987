Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the typed command (query_rec) in the command tree, word by word, as the help code
    ''' walks it: tblsublabcmds by device type and mode, then tblsublabcmds1..9 by the index of the
    ''' row matched one level up. It sets cmdfnd, cmdstatus, incompcmd, ambcmd and scmds for the
    ''' output step, and carries out a found command. It prints nothing; the caller does.
    ''' </summary>
    Private Sub commandcheck1()
        Dim strresult As String
        Dim strprompt As String = prompt
        Dim blnstatus As Boolean = True
        Dim i As Integer
        For i = 0 To UBound(scmds)
            scmds(i) = ""
            tblind(i) = 0
        Next
        incompcmd = False : ambcmd = False : userpass = False : showcmd = False
        response = "nill" : rcommand = ""
        cmds = Split(query_rec, " ")
        ' "do" runs a privileged command from any configuration mode, as in the help code.
        If StrComp(cmds(0), "do", CompareMethod.Text) = 0 And UBound(cmds) > 0 And prompt <> ">" And prompt <> "#" And prompt <> ":" Then
            cmds = Split(Mid(query_rec, 4), " ")
            strprompt = "#"
        End If
        cmdlevel = UBound(cmds)
        strresult = functowalk_cmdtree(cmds, strprompt, blnstatus)
        cmdfnd = (strresult <> "notfound")
        cmdstatus = blnstatus
        incompcmd = (strresult = "incomplete")
        ambcmd = (strresult = "ambiguous")
        If strresult = "found" And cmdstatus Then
            Call proctoexec_command()
        End If
    End Sub

    ''' <summary>
    ''' Completion for Space/Tab: classifies the last typed word under the words before it. cmd_left
    ''' gets the full keyword, "Ambigiuos Command", "Command not found" or "identifier" (a value for
    ''' a &lt;placeholder&gt;).
    ''' </summary>
    Private Sub commandcomplete(ByVal cmdrem As String)
        Dim words() As String = Split(cmdrem, " ")
        Dim blnstatus As Boolean
        Dim level, intmatch As Integer
        Select Case functowalk_cmdtree(words, prompt, blnstatus, level, intmatch)
            Case "notfound"
                cmd_left = "Command not found"
            Case "ambiguous"
                cmd_left = If(level = UBound(words), "Ambigiuos Command", "Command not found")
            Case Else
                cmd_left = If(intmatch = -1, "identifier", scmds(UBound(words)))
        End Select
    End Sub

    ''' <summary>
    ''' Lists the keywords the last word may stand for under the path of the words before it, padded
    ''' to 40 as the help lists subcommands, for Space/Tab on an ambiguous word.
    ''' </summary>
    Private Sub proctolist_availablecmds1(ByVal cmdrem As String)
        Dim words() As String = Split(cmdrem, " ")
        Dim blnstatus As Boolean
        Dim level, intmatch As Integer
        Dim buff1 As String = "Possible completions"
        Call functowalk_cmdtree(words, prompt, blnstatus, level, intmatch)
        If level < UBound(words) Then Exit Sub
        For Each dr As DataRow In functofetch_cmdlevelrows(UBound(words), If(UBound(words) = 0, 0, tblind(UBound(words) - 1)), prompt).Rows
            If StrComp(Microsoft.VisualBasic.Left(dr(1), Len(words(UBound(words)))), words(UBound(words)), CompareMethod.Text) = 0 Then
                buff1 = buff1 & vbCrLf & dr(1) & Space(40 - Len(dr(1))) & dr(9)
            End If
        Next
        cmd_help = buff1
        outputdisp = True
        cont_help1 = True
    End Sub

    ' The rows of one level of the command tree: level 0 by device type and mode, the levels below
    ' by the index of the row matched one level up.
    Private Function functofetch_cmdlevelrows(ByVal level As Integer, ByVal parentind As Integer, ByVal strprompt As String) As DataTable
        Dim dt As New DataTable
        Dim cmd As OleDbCommand
        If level = 0 Then
            cmd = New OleDbCommand("SELECT * From tblsublabcmds WHERE commandprompt = ? and ref = ? order by command", con)
            cmd.Parameters.AddWithValue("?", strprompt)
            cmd.Parameters.AddWithValue("?", dev_used_ind)
        Else
            cmd = New OleDbCommand("SELECT * From tblsublabcmds" & level & " WHERE ref = ? order by command", con)
            cmd.Parameters.AddWithValue("?", parentind)
        End If
        Dim da As New OleDbDataAdapter(cmd)
        da.Fill(dt)
        Return dt
    End Function

    ' The row for one typed word: the keyword itself, else the only keyword it abbreviates, else the
    ' first <placeholder> syntaxtblecheck accepts (intmatch -1). Nothing with intmatch 2 or more
    ' when the abbreviation fits several keywords, 0 when nothing fits.
    Private Function functomatch_cmdword(ByVal dt As DataTable, ByVal level As Integer, ByVal strword As String, ByRef intmatch As Integer) As DataRow
        Dim intcol As Integer = If(level = 0, 3, 1)
        Dim drfound As DataRow = Nothing
        intmatch = 0
        For Each dr As DataRow In dt.Rows
            If StrComp(dr(intcol), strword, CompareMethod.Text) = 0 Then
                intmatch = 1
                Return dr
            End If
        Next
        For Each dr As DataRow In dt.Rows
            If dr(intcol) <> "end_cmd" And Microsoft.VisualBasic.Left(dr(intcol), 1) <> "<" And StrComp(Microsoft.VisualBasic.Left(dr(intcol), Len(strword)), strword, CompareMethod.Text) = 0 Then
                intmatch = intmatch + 1
                drfound = dr
            End If
        Next
        If intmatch = 1 Then Return drfound
        If intmatch > 1 Then Return Nothing
        For Each dr As DataRow In dt.Rows
            If Microsoft.VisualBasic.Left(dr(intcol), 1) = "<" AndAlso syntaxtblecheck(dr(intcol), strword) Then
                intmatch = -1
                Return dr
            End If
        Next
        Return Nothing
    End Function

    ' Walks the tree for the typed words and returns "found", "incomplete", "ambiguous" or
    ' "notfound". tblind and scmds get each matched level (a placeholder keeps the typed value);
    ' level is the level it stopped at (past the last word when all matched), intmatch that level's
    ' match (-1 for a placeholder).
    Private Function functowalk_cmdtree(ByVal words() As String, ByVal strprompt As String, ByRef blnstatus As Boolean, Optional ByRef level As Integer = 0, Optional ByRef intmatch As Integer = 0) As String
        Dim dt As DataTable
        Dim dr As DataRow
        Dim blnsub As Boolean = True
        level = 0
        If UBound(words) > 9 Then Return "notfound"
        For level = 0 To UBound(words)
            If Not blnsub Then Return "notfound"
            dt = functofetch_cmdlevelrows(level, If(level = 0, 0, tblind(level - 1)), strprompt)
            dr = functomatch_cmdword(dt, level, words(level), intmatch)
            If intmatch > 1 Then Return "ambiguous"
            If dr Is Nothing Then Return "notfound"
            tblind(level) = dr(0)
            If level = 0 Then
                scmds(0) = dr(3) : blnsub = dr(13) : blnstatus = dr(5)
            Else
                scmds(level) = If(intmatch = -1, words(level), dr(1))
                blnsub = If(level < 9, dr(7), False)
            End If
        Next
        If Not blnsub Then Return "found"
        ' A command that may also end here has an end_cmd row below it.
        For Each dr In functofetch_cmdlevelrows(level, tblind(level - 1), strprompt).Rows
            If dr(1) = "end_cmd" Then Return "found"
        Next
        Return "incomplete"
    End Function

    ' Carries out a found, enabled command: the mode it enters and the tables it changes.
    Private Sub proctoexec_command()
        Select Case LCase(scmds(0))
            Case "enable"
                If scmds(1) = "" Then
                    checkfor_enable_password()
                    checkfor_secretpassword()
                    If Not userpass Then prompt = "#"
                Else
                    Call proctoset_routervariable(If(LCase(scmds(1)) = "secret", "secret_password", "enable_password"), scmds(2))
                End If
            Case "disable"
                prompt = ">"
            Case "configure"
                prompt = "(config)#"
                response = "Enter configuration commands, one per line.  End with CNTL/Z."
            Case "hostname"
                Call proctoset_routervariable("HostName", scmds(1))
                device = scmds(1)
            Case "interface"
                ifacetype = scmds(1)
                int_port = scmds(2)
                interface_type = ifacetype & int_port
                If LCase(ifacetype) = "loopback" Then loopback_int_num = int_port
                prompt = "(config-if)#"
            Case "ip"
                If LCase(scmds(1)) = "address" Then
                    Call proctoupdate_interface("ip = ?, mask = ?, nwnum = ?", "ip_add = ?, mask_add = ?", scmds(2), scmds(3), functoget_nwnum(scmds(2), scmds(3)))
                End If
            Case "shutdown"
                Call proctoupdate_interface("int_status = ?", "int_status = ?", False)
            Case "no"
                If LCase(scmds(1)) = "shutdown" Then Call proctoupdate_interface("int_status = ?", "int_status = ?", True)
            Case "show"
                If LCase(scmds(1)) = "running-config" Then Call proctoshow_runningconfig()
            Case "ping"
                response = functoping(scmds(1))
            Case "ipconfig"
                If scmds(1) = "" Then response = functodisp_ipconfig(False)
            Case "exit"
                Call procto_checkexitcommand(False)
            Case "end"
                Call functo_checkforendcommand(False)
        End Select
    End Sub

    ' Writes a value of this device into its column of the variables table.
    Private Sub proctoset_routervariable(ByVal strvariable As String, ByVal strvalue As String)
        Dim cmd As New OleDbCommand("UPDATE " & rvblestble & " SET [" & deviceused & "] = ? where Config_Variable = ?", con)
        cmd.Parameters.AddWithValue("?", strvalue)
        cmd.Parameters.AddWithValue("?", strvariable)
        cmd.ExecuteNonQuery()
    End Sub

    ' Sets columns of the interface being configured in the route tables of this device (bgp
    ' names its address columns ip_add and mask_add), and its address in int_det.
    Private Sub proctoupdate_interface(ByVal strset As String, ByVal strbgpset As String, ByVal ParamArray values() As Object)
        Dim cmd As OleDbCommand
        Dim i As Integer
        For Each strtbl As String() In {New String() {riptbl, rdevtble, strset}, New String() {osiptbl, osdevtble, strset}, New String() {eiiptbl, eidevtble, strset}, New String() {bgpiptbl, bgpdevtbl, strbgpset}}
            cmd = New OleDbCommand("UPDATE " & strtbl(0) & " SET " & strtbl(2) & " where int_name = ? and ref in (select dev_no from " & strtbl(1) & " where dev_name = ?)", con)
            For i = 0 To UBound(Split(strtbl(2), "?")) - 1
                cmd.Parameters.AddWithValue("?", values(i))
            Next
            cmd.Parameters.AddWithValue("?", interface_type)
            cmd.Parameters.AddWithValue("?", deviceused)
            cmd.ExecuteNonQuery()
        Next
        If UBound(values) = 2 Then
            cmd = New OleDbCommand("UPDATE int_det SET ip_add = ?, mask_add = ? where int_name = ? and ref in (select int_index from int_device where dev_name = ?)", con)
            cmd.Parameters.AddWithValue("?", values(0))
            cmd.Parameters.AddWithValue("?", values(1))
            cmd.Parameters.AddWithValue("?", interface_type)
            cmd.Parameters.AddWithValue("?", deviceused)
            cmd.ExecuteNonQuery()
        End If
    End Sub

    ' show running-config: the configuration of this device as its tables hold it, paged by
    ' --MORE-- after 20 lines.
    Private Sub proctoshow_runningconfig()
        Dim strconf As String
        Dim strvalue As String
        Dim dt As New DataTable
        Dim cmd As New OleDbCommand("SELECT [" & riptbl & "].* FROM " & riptbl & " INNER JOIN " & rdevtble & " ON [" & rdevtble & "].[dev_no] = [" & riptbl & "].[ref] where [" & rdevtble & "].[dev_name] = ? order by [" & riptbl & "].[int_name]", con)
        cmd.Parameters.AddWithValue("?", deviceused)
        Dim da As New OleDbDataAdapter(cmd)
        da.Fill(dt)
        strconf = "version 12.0" & vbCrLf & "service timestamps debug uptime" & vbCrLf & "service timestamps log uptime" & vbCrLf &
            "no service password-encryption" & vbCrLf & "!" & vbCrLf & "hostname " & device & vbCrLf
        strvalue = functofetch_routervariable("secret_password")
        If strvalue <> "nill" Then strconf = strconf & "enable secret " & strvalue & vbCrLf
        strvalue = functofetch_routervariable("enable_password")
        If strvalue <> "nill" Then strconf = strconf & "enable password " & strvalue & vbCrLf
        For Each dr As DataRow In dt.Rows
            strconf = strconf & "!" & vbCrLf & "interface " & dr("int_name") & vbCrLf
            If dr("ip") = "UA" Then
                strconf = strconf & " no ip address" & vbCrLf
            Else
                strconf = strconf & " ip address " & dr("ip") & " " & dr("mask") & vbCrLf
            End If
            strconf = strconf & If(dr("int_status"), " no shutdown", " shutdown") & vbCrLf
        Next
        strvalue = functofetch_routervariable("lineconsole_pass")
        strconf = strconf & "!" & vbCrLf & "line con 0" & vbCrLf & If(strvalue <> "nill", " password " & strvalue & vbCrLf & " login" & vbCrLf, "") & "!" & vbCrLf & "end" & vbCrLf
        buffer1 = "Building configuration..." & vbCrLf & vbCrLf & "Current configuration : " & Len(strconf) & " bytes" & vbCrLf & "!" & vbCrLf & strconf
        showcmd = True
        ' More than 20 lines are shown a page at a time; Space then shows from line 20 on.
        If UBound(Split(buffer1, vbCrLf)) > 20 Then
            moredisp = True
            lineno = 19
            screens = Math.Ceiling(UBound(Split(buffer1, vbCrLf)) / 20)
        End If
    End Sub

    ' The value of this device in a row of the variables table, "nill" when unset.
    Private Function functofetch_routervariable(ByVal strvariable As String) As String
        Dim dt As New DataTable
        Dim cmd As New OleDbCommand("select * from " & rvblestble & " where Config_Variable = ?", con)
        cmd.Parameters.AddWithValue("?", strvariable)
        Dim da As New OleDbDataAdapter(cmd)
        da.Fill(dt)
        If dt.Rows.Count = 0 OrElse Not dt.Columns.Contains(deviceused) Then Return "nill"
        Return dt.Rows(0)(deviceused)
    End Function
End Class
