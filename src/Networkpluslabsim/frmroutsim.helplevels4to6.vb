' Resolves help for the fourth, fifth and sixth words of a typed command by walking a chain of
' command tables, where each row's ref points at the tbl_index of its parent row one table up and
' the root table is filtered by the device index dev_used_ind. Each level first prefix-matches the
' typed word, then falls back to rows whose command starts with '<', checked by syntaxtblecheck.
' On a single match it stores the row index in tblind so the next level's query can filter by it.
' When column 7 is true, the code either descends to the next level (cmdlevel beyond this one) or,
' at the requested level, fills _supportCommands from the next table. _commandFound is set true on
' a match and reset to false before each descent, so its final value reflects the deepest level
' that matched.
#Const cdrom_v = 1
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.OleDb

Partial Public Class frmroutsim
    Inherits Form

    ''' <summary>
    ''' Handles the word at index 3 of cmds. tblind(0) to tblind(2) must already hold the matched
    ''' indices of the earlier levels, because the nested subqueries pin each ancestor table to
    ''' those values and the root table to dev_used_ind.
    ''' </summary>
    Private Sub checkthe_commandforhelp_infourthlevel()
        Dim cmd4str As String
        ' Appending % turns the typed word into a prefix pattern: typing "sh" gives "sh%", which
        ' matches every command in tblsublabcmds3 starting with sh under the chosen parent chain.
        cmd4str = cmds(3) & "%"
        ' The ancestor indices are written into the SQL text with LIKE but no wildcard, so they
        ' select the row whose tbl_index equals them as long as the stored values contain no % or
        ' _. Only the typed word goes through a parameter.
        Dim cmdstr = "SELECT * From tblsublabcmds3 WHERE tblsublabcmds3.command like ? and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & "  ))) order by tblsublabcmds3.command "
        Dim cmd = New OleDbCommand(cmdstr, con)
        ' OleDb binds ? placeholders by position, so this single parameter fills the one ?
        ' regardless of the name given.
        cmd.Parameters.AddWithValue("@command", cmd4str)
        Dim dr As OleDbDataReader
        dr = cmd.ExecuteReader

        Dim cnt As Integer

        ' Counting consumes this forward-only reader, which is why the exact-one case below runs
        ' the same query a second time to read the row.
        While dr.Read
            cnt = cnt + 1
        End While
        dr.Close()

        ' With no keyword prefix match, the typed word may be a value for an argument slot, so the
        ' placeholder rows are tried instead.
        If cnt = 0 Then
            anglebrac_checkin_fourthlevel()
            Return
        End If


        ' Two or more prefix matches leave the word ambiguous. For example, "sh" matching both
        ' "show" and "shutdown" gives cnt 2, and nothing is stored or listed, so _commandFound
        ' keeps whatever value it had before the call.
        If (cnt >= 2) Then

        ElseIf (cnt < 2) Then
            If cnt = 1 Then
                _commandFound = True
                cmd = New OleDbCommand(cmdstr, con)
                cmd.Parameters.AddWithValue("@command", cmd4str)
                dr = cmd.ExecuteReader
                dr.Read()

                ' Column 1 is the command text matched by LIKE. Column 0 is the row index that
                ' rows in tblsublabcmds4 refer to through ref. Both are kept for this level.
                scmds(3) = dr.Item(1)
                tblind(3) = dr.Item(0)
                ' Column 7 decides whether this row leads further. True with cmdlevel above 3
                ' moves on to the fifth word. True with cmdlevel exactly 3 lists the next words. A
                ' false value leaves only the match recorded.
                If dr.Item(7) = True And cmdlevel > 3 Then
                    ' Reset so that only a match at the deeper level marks the command as found.
                    _commandFound = False
                    checkthe_commandforhelp_infifthlevel()
                ElseIf dr.Item(7) = False And cmdlevel = 3 Then
                ElseIf dr.Item(7) = True And cmdlevel = 3 Then
                    _commandFound = True
                    Dim cmd4 As OleDbCommand
                    Dim dr4 As OleDbDataReader
                    Dim cmd4lststr As String
                    _supportCommands = ""
                    Dim scmd4 As String
                    Dim cmd4desc As String
                    ' The whole of tblsublabcmds4 is read and filtered in the loop by ref equal to
                    ' tblind(3). The ORDER BY makes the list come out sorted by command.
                    cmd4lststr = "SELECT command,ref,commanddesc From tblsublabcmds4 order by tblsublabcmds4.command "
                    cmd4 = New OleDbCommand(cmd4lststr, con)
                    dr4 = cmd4.ExecuteReader
                    While (dr4.Read())
                        If dr4.Item(1) = tblind(3) Then
                            scmd4 = dr4.Item(0)
                            cmd4desc = IIf(IsDBNull(dr4.Item(2)), "", dr4.Item(2))
                            ' The end_cmd row stands for finishing the command at this point, so
                            ' it is shown as carriage return.
                            If scmd4 = "end_cmd" Then
                                scmd4 = "carriage return"
                            End If
                            ' Each entry starts on a new line, with the name padded to 45
                            ' characters before its description; a 4-character name gets 41
                            ' spaces. Names are expected to be at most 45 characters long, since
                            ' Space does not accept a negative count.
                            _supportCommands = _supportCommands & vbNewLine & scmd4 & Space(45 - Len(scmd4)) & cmd4desc
                        End If
                    End While
                    dr4.Close()
                ElseIf dr.Item(7) = False And cmdlevel > 3 Then
                Else

                End If
                dr.Close()
            End If
        End If


    End Sub
    ''' <summary>
    ''' Fallback for the fourth word: scans rows of tblsublabcmds3 under the same parents whose
    ''' command begins with '&lt;', and takes the first one that syntaxtblecheck accepts for
    ''' cmds(3). Unlike the keyword path, it sets tblind(3) only and leaves scmds(3) as it was.
    ''' </summary>
    Private Sub anglebrac_checkin_fourthlevel()
        Dim scmd As String
        Dim cmd4str As String
        Dim arg As String
        cmd4str = "<%"

        Dim cmd4bstr = "SELECT * From tblsublabcmds3 WHERE tblsublabcmds3.command like '" & cmd4str & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " ))) order by tblsublabcmds3.command "
        Dim cmdb = New OleDbCommand(cmd4bstr, con)
        Dim drb As OleDbDataReader
        drb = cmdb.ExecuteReader
        While drb.Read
            scmd = drb.Item(1)
            arg = cmds(3)
            ' Rows the check rejects are skipped and the scan continues. If none is accepted,
            ' _commandFound and tblind(3) stay unchanged.
            If syntaxtblecheck(scmd, arg) = True Then
                _commandFound = True
                If drb.Item(7) = True And cmdlevel > 3 Then
                    ' The index is stored before descending because the fifth-level query filters
                    ' its parent row by tblind(3).
                    tblind(3) = drb.Item(0)
                    _commandFound = False
                    checkthe_commandforhelp_infifthlevel()
                ElseIf drb.Item(7) = False Then
                ElseIf drb.Item(7) = True And cmdlevel = 3 Then
                    tblind(3) = drb.Item(0)
                    _commandFound = True
                    Dim cmd4lststr As String
                    Dim scmd4, cmd4desc As String
                    cmd4lststr = "SELECT command,ref,commanddesc From tblsublabcmds4 order by tblsublabcmds4.command "
                    Dim dr4 As OleDbDataReader
                    Dim cmd4 As OleDbCommand
                    cmd4 = New OleDbCommand(cmd4lststr, con)
                    dr4 = cmd4.ExecuteReader
                    _supportCommands = ""
                    While dr4.Read
                        If dr4.Item(1) = tblind(3) Then
                            scmd4 = dr4.Item(0)
                            cmd4desc = IIf(IsDBNull(dr4.Item(2)), "", dr4.Item(2))
                            If scmd4 = "end_cmd" Then
                                scmd4 = "carriage return"
                            End If
                            ' Padding here is 40 characters rather than 45, so descriptions in
                            ' lists built from placeholder matches start five columns earlier than
                            ' in the keyword path.
                            _supportCommands = _supportCommands & vbNewLine & scmd4 & Space(40 - Len(scmd4)) & cmd4desc
                        End If
                    End While
                    dr4.Close()

                Else

                End If
                ' Only the first accepted placeholder row is used, whichever branch ran.
                Exit While
            End If
        End While
        drb.Close()
    End Sub
    ''' <summary>
    ''' Same flow as the fourth level, one table deeper. It matches cmds(4) against tblsublabcmds4,
    ''' adds tblind(3) to the chain of parent filters, and on a single match stores scmds(4) and
    ''' tblind(4).
    ''' </summary>
    Private Sub checkthe_commandforhelp_infifthlevel()
        Dim cmd5str As String
        cmd5str = cmds(4) & "%"
        Dim cmdstr = "SELECT * From tblsublabcmds4 WHERE tblsublabcmds4.command like ? and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )))) order by tblsublabcmds4.command "
        Dim cmd = New OleDbCommand(cmdstr, con)
        cmd.Parameters.AddWithValue("@command", cmd5str)
        Dim dr As OleDbDataReader
        dr = cmd.ExecuteReader

        Dim cnt As Integer

        While dr.Read
            cnt = cnt + 1
        End While
        dr.Close()

        ' No prefix match sends the fifth word to the placeholder check.
        If cnt = 0 Then
            anglebrac_checkin_fifthlevel()
            Return
        End If
        If (cnt >= 2) Then
        ElseIf (cnt < 2) Then
            If cnt = 1 Then
                _commandFound = True
                cmd = New OleDbCommand(cmdstr, con)
                cmd.Parameters.AddWithValue("@command", cmd5str)
                dr = cmd.ExecuteReader
                dr.Read()

                scmds(4) = dr.Item(1)
                tblind(4) = dr.Item(0)
                ' Descends to the sixth word only when column 7 is true and cmdlevel exceeds 4. At
                ' cmdlevel 4, the children in tblsublabcmds5 are listed instead.
                If dr.Item(7) = True And cmdlevel > 4 Then
                    _commandFound = False
                    checkthe_commandforhelp_insixthlevel()
                ElseIf dr.Item(7) = False And cmdlevel = 4 Then
                ElseIf dr.Item(7) = True And cmdlevel = 4 Then
                    _commandFound = True
                    Dim cmd5 As OleDbCommand
                    Dim dr5 As OleDbDataReader
                    Dim cmd5lststr As String
                    _supportCommands = ""
                    Dim scmd5 As String
                    Dim cmd5desc As String
                    cmd5lststr = "SELECT command,ref,commanddesc From tblsublabcmds5 order by tblsublabcmds5.command "
                    cmd5 = New OleDbCommand(cmd5lststr, con)
                    dr5 = cmd5.ExecuteReader
                    While (dr5.Read())
                        ' Only rows of tblsublabcmds5 whose ref equals the matched fifth-level
                        ' index are listed.
                        If dr5.Item(1) = tblind(4) Then
                            scmd5 = dr5.Item(0)
                            cmd5desc = IIf(IsDBNull(dr5.Item(2)), "", dr5.Item(2))
                            If scmd5 = "end_cmd" Then
                                scmd5 = "carriage return"
                            End If
                            _supportCommands = _supportCommands & vbNewLine & scmd5 & Space(45 - Len(scmd5)) & cmd5desc
                        End If
                    End While
                    dr5.Close()
                ElseIf dr.Item(7) = False And cmdlevel > 4 Then
                Else

                End If
                dr.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Placeholder fallback for the fifth word. It takes the first '&lt;' row in tblsublabcmds4
    ''' that syntaxtblecheck accepts against cmds(4), and records only tblind(4).
    ''' </summary>
    Private Sub anglebrac_checkin_fifthlevel()
        Dim scmd As String
        Dim cmd5str As String
        Dim arg As String
        cmd5str = "<%"

        Dim cmd5bstr = "SELECT * From tblsublabcmds4 WHERE tblsublabcmds4.command like '" & cmd5str & "' and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )))) order by tblsublabcmds4.command "
        Dim cmdb = New OleDbCommand(cmd5bstr, con)
        Dim drb As OleDbDataReader
        drb = cmdb.ExecuteReader
        While drb.Read
            scmd = drb.Item(1)
            arg = cmds(4)
            If syntaxtblecheck(scmd, arg) = True Then
                _commandFound = True
                If drb.Item(7) = True And cmdlevel > 4 Then
                    ' tblind(4) must be set first, since the sixth-level query restricts its
                    ' parent by it.
                    tblind(4) = drb.Item(0)
                    _commandFound = False
                    checkthe_commandforhelp_insixthlevel()
                ElseIf drb.Item(7) = True And cmdlevel = 4 Then
                    tblind(4) = drb.Item(0)
                    _commandFound = True

                    Dim cmd5lststr As String
                    Dim scmd5, cmd5desc As String
                    cmd5lststr = "SELECT command,ref,commanddesc From tblsublabcmds5 order by tblsublabcmds5.command "
                    Dim dr5 As OleDbDataReader
                    Dim cmd5 As OleDbCommand
                    cmd5 = New OleDbCommand(cmd5lststr, con)
                    dr5 = cmd5.ExecuteReader
                    _supportCommands = ""
                    While dr5.Read
                        If dr5.Item(1) = tblind(4) Then
                            scmd5 = dr5.Item(0)
                            cmd5desc = IIf(IsDBNull(dr5.Item(2)), "", dr5.Item(2))
                            If scmd5 = "end_cmd" Then
                                scmd5 = "carriage return"
                            End If
                            ' Same layout as the keyword path, but padded to 40 characters.
                            _supportCommands = _supportCommands & vbNewLine & scmd5 & Space(40 - Len(scmd5)) & cmd5desc
                        End If
                    End While
                    dr5.Close()
                ElseIf drb.Item(7) = False And cmdlevel < 4 Then
                    Exit While
                Else

                End If
                ' The scan stops at the first accepted row, whether or not it led to a descent or
                ' a list.
                Exit While
            End If
        End While
        drb.Close()
    End Sub
    ''' <summary>
    ''' Sixth-word lookup in tblsublabcmds5, with a five-deep parent chain that needs tblind(0) to
    ''' tblind(4) filled. On a single prefix match it records scmds(5) and tblind(5).
    ''' </summary>
    Private Sub checkthe_commandforhelp_insixthlevel()
        Dim cmdstr As String
        cmdstr = cmds(5) & "%"

        Dim stblindcat As String
        stblindcat = "SELECT * From tblsublabcmds5 WHERE tblsublabcmds5.command like ? and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "'  and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in (select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " ))))) order by tblsublabcmds5.command "
        Dim cmd = New OleDbCommand(stblindcat, con)
        cmd.Parameters.AddWithValue("@command", cmdstr)
        Dim dr As OleDbDataReader
        dr = cmd.ExecuteReader

        Dim cnt As Integer

        While dr.Read
            cnt = cnt + 1
        End While
        ' The first reader is closed before the same query is run again to fetch the single
        ' matching row.
        dr.Close()

        ' With no keyword match, the sixth word is tried against the placeholder rows.
        If cnt = 0 Then
            anglebrac_checkin_sixthlevel()
            Return
        End If

        If cnt >= 2 Then

        ElseIf cnt < 2 Then

            If cnt = 1 Then
                Dim dr6 As OleDbDataReader
                Dim s6cmd As String
                Dim cmd6desc As String
                _commandFound = True
                cmd = New OleDbCommand(stblindcat, con)
                cmd.Parameters.AddWithValue("@command", cmdstr)
                dr = cmd.ExecuteReader
                dr.Read()


                scmds(5) = dr.Item(1)
                tblind(5) = dr.Item(0)
                ' Column 7 true with cmdlevel above 5 hands off to the seventh level. With
                ' cmdlevel exactly 5, the children in tblsublabcmds6 are listed.
                If dr.Item(7) = True And cmdlevel > 5 Then
                    _commandFound = False
                    checkthe_commandforhelp_inseventhlevel()
                ElseIf dr.Item(7) = False And cmdlevel = 5 Then

                ElseIf dr.Item(7) = True And cmdlevel = 5 Then
                    _commandFound = True
                    Dim cmd6 As OleDbCommand
                    Dim dr6str As String
                    _supportCommands = ""

                    dr6str = "SELECT command,ref,commanddesc From tblsublabcmds6 order by tblsublabcmds6.command "
                    cmd6 = New OleDbCommand(dr6str, con)
                    dr6 = cmd6.ExecuteReader

                    While (dr6.Read())
                        ' Children are picked by ref equal to tblind(5) from a full, ordered read
                        ' of tblsublabcmds6.
                        If dr6.Item(1) = tblind(5) Then
                            s6cmd = dr6.Item(0)
                            cmd6desc = IIf(IsDBNull(dr6.Item(2)), "", dr6.Item(2))
                            If s6cmd = "end_cmd" Then
                                s6cmd = "carriage return"
                            End If
                            _supportCommands = _supportCommands & vbNewLine & s6cmd & Space(45 - Len(s6cmd)) & cmd6desc
                        End If
                    End While
                    dr6.Close()
                ElseIf dr.Item(7) = False And cmdlevel > 5 Then

                Else

                End If
                dr.Close()

            End If
        End If

    End Sub
    ''' <summary>
    ''' Placeholder fallback for the sixth word: the first '&lt;' row of tblsublabcmds5 accepted by
    ''' syntaxtblecheck for cmds(5) sets tblind(5), and may then descend or list the entries of
    ''' tblsublabcmds6.
    ''' </summary>
    Private Sub anglebrac_checkin_sixthlevel()


        Dim scmd6desc As String
        Dim sphcntcmd6 As String

        Dim scmd6 As String
        Dim arg As String
        Dim sphcnt25bstr As String

        sphcnt25bstr = "<%"
        Dim sphcnt25b = "SELECT * From tblsublabcmds5 WHERE tblsublabcmds5.command like '" & sphcnt25bstr & "' and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "'  and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )))))" & " order by tblsublabcmds5.command "

        Dim cnt25b = New OleDbCommand(sphcnt25b, con)
        Dim dr25b As OleDbDataReader
        dr25b = cnt25b.ExecuteReader
        While dr25b.Read
            sphcntcmd6 = dr25b.Item(1)
            arg = cmds(5)
            If syntaxtblecheck(sphcntcmd6, arg) = True Then
                _commandFound = True
                If dr25b.Item(7) = True And cmdlevel > 5 Then
                    ' Stored before descending so the seventh level can filter by this parent.
                    tblind(5) = dr25b.Item(0)
                    _commandFound = False
                    checkthe_commandforhelp_inseventhlevel()
                ElseIf dr25b.Item(7) = True And cmdlevel = 5 Then
                    tblind(5) = dr25b.Item(0)
                    _commandFound = True


                    Dim sphcnt25bfstr As String
                    sphcnt25bfstr = "SELECT command,ref,commanddesc From tblsublabcmds6 order by tblsublabcmds6.command "
                    Dim dr25bf As OleDbDataReader
                    Dim cnt25bf As OleDbCommand
                    cnt25bf = New OleDbCommand(sphcnt25bfstr, con)
                    dr25bf = cnt25bf.ExecuteReader
                    _supportCommands = ""
                    While dr25bf.Read

                        If dr25bf.Item(1) = tblind(5) Then
                            scmd6 = dr25bf.Item(0)
                            scmd6desc = IIf(IsDBNull(dr25bf.Item(2)), "", dr25bf.Item(2))
                            If scmd6 = "end_cmd" Then
                                scmd6 = "carriage return"
                            End If
                            ' Entries are padded to 40 characters, matching the other placeholder
                            ' paths.
                            _supportCommands = _supportCommands & vbNewLine & scmd6 & Space(40 - Len(scmd6)) & scmd6desc
                        End If
                    End While
                    dr25bf.Close()
                ElseIf dr25b.Item(7) = False And cmdlevel < 5 Then
                    Exit While
                End If
                Exit While
            End If
        End While
        ' Closed only after the loop, so any deeper lookup or list above runs while this reader is
        ' still open.
        dr25b.Close()

    End Sub


End Class
