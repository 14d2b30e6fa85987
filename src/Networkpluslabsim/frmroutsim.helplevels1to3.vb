' Gives context help for a typed router command line by walking a hierarchy of command tables in
' the lab database. The first word is matched against tblsublabcmds for the current prompt and
' device, the second against tblsublabcmds1 rows under that match, and the third against
' tblsublabcmds2. At each level the typed word is matched as a prefix. A single match records its
' full name in scmds and its key in tblind, then either moves to the next level or, when the line
' stops after that word, fills _supportCommands with the next level's options and descriptions.
' When no literal word matches, rows beginning with '<' are tried through syntaxtblecheck, and
' each deeper query filters on the keys that the levels above stored in tblind.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Entry point for help. It splits the line into words and sets cmdlevel to the index of the
    ''' word being asked about. It then sends the line to the first-level lookup, which depends on
    ''' whether the line ends in a space, and always finishes by calling
    ''' display_listof_commands_atdifflevel with the first typed word.
    ''' </summary>
    Private Sub content_help2(ByVal Command As String)
        Dim i As Integer
        Dim tstring As String = ""
        Dim docmdprompt As String = ""
        Dim tarr() As String
        Dim len1 As Integer
        Dim commands() As String
        Dim tmpcmdtyp As String

        ' Clears matched names from an earlier request so that none survives at a level this
        ' request does not reach.
        For i = 0 To UBound(scmds)
            scmds(i) = ""
        Next
        i = 0
        Dim spaceindex As Integer

        Dim curinstr As Integer
        ' InStrRev gives the 1-based position of the last space, so it equals the length only when
        ' the line ends in a space, meaning the user asks what can follow. An empty line gives 0
        ' for both and also takes that branch, with cmdlevel -1.
        spaceindex = InStrRev(Command, " ")
        len1 = Len(Command)
        _commandFound = False
        tarr = Split(Command, " ")
        If spaceindex = len1 Then
            spacedisp = True

            cmds = Split(Command, " ")
            commands = Split(Command, " ")
            tarr = Split(Command, " ")
            i = UBound(cmds)
            ' A trailing space makes Split yield an empty last element, so the last real word sits
            ' one index lower: 'show ip ' splits to show, ip and an empty string, giving cmdlevel
            ' 1.
            cmdlevel = UBound(cmds) - 1
            ' 'do' at a prompt other than '#' or '>' makes the lookup use the '#' prompt's
            ' commands; 'do ' on its own goes straight to helpdisplay2.
            If (cmdlevel = 0 And tarr(0) = "do" And prompt <> "#" And prompt <> ">") Then
                docmdprompt = "#"
                helpdisplay2(docmdprompt)
                Exit Sub
            ElseIf (cmdlevel > 0 And tarr(0) = "do" And prompt <> "#" And prompt <> ">") Then
                docmdprompt = "#"
                ' Drops 'do' and rebuilds the line: 'do show ip ' becomes 'show ip' after
                ' trimming, so cmdlevel = UBound = 1, the same level the plain 'show ip ' reaches.
                For curinstr = 1 To UBound(cmds)
                    tstring = tstring & cmds(curinstr) & " "
                Next curinstr
                tstring = Trim(tstring)
                tstring = Trim_spaces(tstring)
                Command = tstring
                cmds = Split(Command, " ")
                commands = Split(Command, " ")
                i = UBound(cmds)
                cmdlevel = UBound(cmds)
            End If
            ' tarr still holds the original words, so tarr(0) is 'do' here and tells the
            ' first-level lookup to use the '#' prompt.
            If (cmdlevel <= 8) Then
                tmpcmdtyp = commands(0)
                checkthe_commandforhelp_infirstlevel(tmpcmdtyp, docmdprompt, tarr(0))
            End If
        Else
            cmds = Split(Command, " ")
            commands = Split(Command, " ")
            i = UBound(cmds)
            ' Without a trailing space the last word is still being typed, so cmdlevel is its own
            ' index, and '%' is appended to the first word before it goes to the completion
            ' lookup.
            cmdlevel = UBound(cmds)
            Len(cmds(cmdlevel))
            If (cmdlevel <= 9) Then
                tmpcmdtyp = commands(0) & "%"
                checkthe_commandforhelp_infirstlevel_withoutspace(tmpcmdtyp)
            End If
        End If

        display_listof_commands_atdifflevel(tarr(0))
    End Sub

    ''' <summary>
    ''' Counts tblsublabcmds rows whose command starts with the first word for the active prompt and
    ''' device. It acts only on a single match or, for ip, dial and dialer, on an exact-name match.
    ''' </summary>
    Private Sub checkthe_commandforhelp_infirstlevel(ByVal cmdtyped As String, ByVal docmdprompt As String, ByVal strdocmdtyped As String)

        Dim expression As String
        Dim selstr As String
        Dim dr As OleDbDataReader
        Dim num_cmds_fnd As Integer
        Dim tstring As String

        tstring = ""
        expression = cmdtyped & "%"
        ' The 'do' test mirrors the one in content_help2 and selects the '#' prompt passed in;
        ' otherwise the current prompt is used. Prompt and device index are concatenated into the
        ' SQL, while the typed word goes in as a parameter.
        If ((strdocmdtyped = "do") And prompt <> "#" And prompt <> ">") Then
            selstr = "SELECT * From tblsublabcmds WHERE command like ? and commandprompt = '" & docmdprompt & "' and ref = " & dev_used_ind & " order by command "
            Dim cmd As New OleDbCommand("SELECT * From tblsublabcmds WHERE command like ? and commandprompt = '" & docmdprompt & "' and ref = " & dev_used_ind & " order by command ", con)
            cmd.Parameters.AddWithValue("@command", expression)
            dr = cmd.ExecuteReader
        Else
            selstr = "SELECT * From tblsublabcmds WHERE command like ? and commandprompt = '" & prompt & "' and ref = " & dev_used_ind & " order by command "
            Dim cmd As New OleDbCommand("SELECT * From tblsublabcmds WHERE command like ? and commandprompt = '" & prompt & "' and ref = " & dev_used_ind & " order by command ", con)
            cmd.Parameters.AddWithValue("@command", expression)
            dr = cmd.ExecuteReader
        End If
        ' Only the count is needed from this pass, and the reader is closed before the connection
        ' runs the follow-up query.
        Do While dr.Read()
            num_cmds_fnd = num_cmds_fnd + 1
        Loop
        dr.Close()
        If (num_cmds_fnd <> 0) Then
            If (num_cmds_fnd >= 2) Then
                'is it ip
                If (cmds(0) = "ip" Or cmds(0) = "dial" Or cmds(0) = "dialer") Then
                    Dim cmd As New OleDbCommand("SELECT * From tblsublabcmds WHERE command = ? and commandprompt = '" & IIf((strdocmdtyped = "do") And prompt <> "#" And prompt <> ">", docmdprompt, prompt) & "' and ref = " & dev_used_ind & " order by command ", con)
                    cmd.Parameters.AddWithValue("@command", cmds(0))
                    dr = cmd.ExecuteReader
                    dr.Read()

                    _commandFound = False
                    ' Column 0 is the row key that the next level's ref filter uses, and column 3
                    ' is the full command name.
                    tblind(0) = dr(0)
                    scmds(0) = dr(3)
                    dr.Close()
                    ' cmdlevel > 0 means more words follow, so the second word is looked up;
                    ' otherwise the options under this command are wanted.
                    If cmdlevel > 0 Then
                        checkthe_helpcommandin_seclevel1()
                    Else
                        checkthe_helpcommandin_seclevel()
                    End If
                End If

            ElseIf (num_cmds_fnd = 1) Then
                ' Runs the same prefix query again, since selstr holds its text, to read the
                ' single matching row.
                Dim cmd As New OleDbCommand(selstr, con)
                cmd.Parameters.AddWithValue("@command", expression)
                dr = cmd.ExecuteReader
                dr.Read()
                _commandFound = True
                scmds(0) = dr(3)
                tblind(0) = dr(0)
                tstring = dr(3)
                ' Column 13 acts as a flag saying the command has a further level. With the flag
                ' set and more words typed, the lookup descends; with the flag set and no more
                ' words, that level is listed. Without the flag only _commandFound = True remains.
                If dr(13) = True And cmdlevel > 0 Then
                    _commandFound = False
                    checkthe_helpcommandin_seclevel1()
                ElseIf dr(13) = False And cmdlevel = 0 Then
                ElseIf dr(13) = True And cmdlevel = 0 Then

                    _commandFound = True
                    _supportCommands = ""
                    checkthe_helpcommandin_seclevel()
                ElseIf dr(13) = False And cmdlevel > 0 Then
                End If
                dr.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Second-level lookup for cmds(1) among tblsublabcmds1 rows belonging to the first-level row
    ''' in tblind(0) on this device.
    ''' </summary>
    Private Sub checkthe_helpcommandin_seclevel1()
        Dim expression As String
        Dim dr1 As OleDbDataReader
        Dim dr2 As OleDbDataReader

        Dim spacelen As Integer
        Dim num_cmds_fnd As Integer
        Dim cmdin2, cmdqt2 As String

        num_cmds_fnd = 0
        expression = cmds(1) & "%"
        ' tblind(0) is used in LIKE without wildcards, so the subquery picks the parent row by its
        ' key.
        Dim cmd As New OleDbCommand("SELECT * From tblsublabcmds1 WHERE tblsublabcmds1.command like ? and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & ") order by tblsublabcmds1.command ", con)
        cmd.Parameters.AddWithValue("@command", expression)
        dr1 = cmd.ExecuteReader

        Do While dr1.Read()
            num_cmds_fnd = num_cmds_fnd + 1
        Loop
        dr1.Close()

        ' With no literal match the word may be an argument, so placeholder rows are tried
        ' instead.
        If (num_cmds_fnd = 0) Then
            _commandFound = False
            anglebrac_checkin_seclevel()
            Return

        ElseIf (num_cmds_fnd < 2) Then
            If (num_cmds_fnd = 1) Then
                _commandFound = True
                Dim cmd1 As New OleDbCommand("SELECT * From tblsublabcmds1 WHERE tblsublabcmds1.command like ? and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & ") order by tblsublabcmds1.command ", con)
                cmd1.Parameters.AddWithValue("@command", expression)
                dr1 = cmd1.ExecuteReader
                dr1.Read()
                scmds(1) = dr1(1)
                tblind(1) = dr1(0)
                cmdin2 = dr1(1)
                ' Column 7 plays the same has-next-level role here that column 13 plays at the
                ' first level.
                If dr1(7) = True And cmdlevel > 1 Then
                    _commandFound = False
                    checkthe_commandforhelp_inthirdlevel()
                ElseIf dr1(7) = False And cmdlevel = 1 Then
                ElseIf dr1(7) = True And cmdlevel = 1 Then
                    _commandFound = True
                    _supportCommands = ""

                    ' Reads all of tblsublabcmds2 and keeps the rows whose ref equals the new
                    ' tblind(1), building one line per option.
                    Dim cmd2 As New OleDbCommand("SELECT command,ref,commanddesc From tblsublabcmds2 order by tblsublabcmds2.command ", con)
                    dr2 = cmd2.ExecuteReader
                    Do While dr2.Read()
                        If dr2(1) = tblind(1) Then
                            cmdin2 = dr2(0)


                            cmdqt2 = IIf(IsDBNull(dr2(2)), "", dr2(2))
                            ' 'end_cmd' marks that the command may end here and is shown as
                            ' 'carriage return'.
                            If (cmdin2 = "end_cmd") Then
                                cmdin2 = "carriage return"
                            End If
                            ' Pads the name to 45 characters before its description: 'address' (7
                            ' characters) gets 38 spaces, so every description starts at the same
                            ' column.
                            spacelen = 45 - Len(cmdin2)
                            _supportCommands = _supportCommands & vbCrLf & cmdin2 & Space(spacelen) & cmdqt2
                        End If
                    Loop

                    dr2.Close()

                ElseIf dr1(7) = False And cmdlevel > 1 Then
                End If
            End If
            dr1.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fallback when cmds(1) matched no literal keyword. It scans children of tblind(0) whose
    ''' command begins with '&lt;' and takes the first one that syntaxtblecheck accepts for the
    ''' typed word.
    ''' </summary>
    Private Sub anglebrac_checkin_seclevel()

        Dim expression As String
        Dim dr1, dr2 As OleDbDataReader
        Dim len2 As Integer
        Dim cmdin2, cmdqt2 As String
        Dim cmdnottyp As String
        Dim expcmd As String
        expression = "<%"
        Dim cmd As New OleDbCommand("SELECT * From tblsublabcmds1 WHERE command like '" & expression & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " ) order by tblsublabcmds1.command ", con)

        dr1 = cmd.ExecuteReader

        Do While dr1.Read()
            cmdnottyp = dr1(1)

            expcmd = cmds(1)
            ' Only the first accepted placeholder is used, because the Exit Do below ends the scan
            ' after it whether or not its flag leads further.
            If (syntaxtblecheck(cmdnottyp, expcmd)) Then
                _commandFound = True
                If dr1(7) = True And cmdlevel > 1 Then
                    tblind(1) = dr1(0)
                    _commandFound = False
                    checkthe_commandforhelp_inthirdlevel()
                End If
                If dr1(7) = True And cmdlevel = 1 Then
                    tblind(1) = dr1(0)
                    _commandFound = True
                    Dim cmd1 As New OleDbCommand("SELECT command,ref,commanddesc From tblsublabcmds2 order by tblsublabcmds2.command ", con)
                    dr2 = cmd1.ExecuteReader
                    _supportCommands = ""
                    Do While dr2.Read()
                        If dr2(1) = tblind(1) Then
                            cmdin2 = dr2(0)

                            cmdqt2 = IIf(IsDBNull(dr2(2)), "", dr2(2))
                            If (cmdin2 = "end_cmd") Then
                                cmdin2 = "carriage return"
                            End If

                            ' Pads to 40 here rather than 45, so placeholder listings align at a
                            ' different column than literal-keyword listings.
                            len2 = 40 - Len(cmdin2)
                            _supportCommands = _supportCommands & vbCrLf & cmdin2 & Space(len2) & cmdqt2

                        End If
                    Loop
                    dr2.Close()
                End If
                Exit Do
            End If
        Loop
        dr1.Close()

    End Sub

    ''' <summary>
    ''' Third-level lookup for cmds(2) in tblsublabcmds2, restricted through both parent keys
    ''' tblind(1) and tblind(0) and the device. It follows the same pattern as the second level:
    ''' count, then descend or list, with a placeholder fallback.
    ''' </summary>
    Private Sub checkthe_commandforhelp_inthirdlevel()

        Dim expression As String
        Dim dr, dr1 As OleDbDataReader
        Dim spacelen As Integer
        Dim num_cmds_fnd As Integer
        Dim cmdin2, cmdqt2 As String

        num_cmds_fnd = 0
        expression = cmds(2) & "%"
        ' The nested subqueries require the second-level row to belong to the first-level row, so
        ' both keys must have been filled by the levels above in this same request.
        Dim cmd As New OleDbCommand("SELECT * From tblsublabcmds2 WHERE tblsublabcmds2.command like ? and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )) order by tblsublabcmds2.command ", con)
        cmd.Parameters.AddWithValue("@command", expression)
        dr = cmd.ExecuteReader

        Do While dr.Read()
            num_cmds_fnd = num_cmds_fnd + 1

        Loop
        dr.Close()

        If (num_cmds_fnd = 0) Then
            anglebrac_checkin_thirdlevel()
            Return
        End If
        If (num_cmds_fnd < 2) Then
            If (num_cmds_fnd = 1) Then
                _commandFound = True
                Dim cmd1 As New OleDbCommand("SELECT * From tblsublabcmds2 WHERE tblsublabcmds2.command like ? and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )) order by tblsublabcmds2.command ", con)
                cmd1.Parameters.AddWithValue("@command", expression)
                dr = cmd1.ExecuteReader
                dr.Read()
                ' Stores the third word's full name and key; tblind(2) feeds the fourth level and
                ' the tblsublabcmds3 listing below.
                scmds(2) = dr(1)
                tblind(2) = dr(0)
                If dr(7) = True And cmdlevel > 2 Then
                    _commandFound = False
                    checkthe_commandforhelp_infourthlevel()
                ElseIf dr(7) = False And cmdlevel = 2 Then
                ElseIf dr(7) = True And cmdlevel = 2 Then
                    _commandFound = True
                    _supportCommands = ""
                    Dim cmd2 As New OleDbCommand("SELECT command,ref,commanddesc From tblsublabcmds3 order by tblsublabcmds3.command ", con)
                    dr1 = cmd2.ExecuteReader
                    Do While dr1.Read()
                        If dr1(1) = tblind(2) Then
                            cmdin2 = dr1(0)

                            cmdqt2 = IIf(IsDBNull(dr1(2)), "", dr1(2))
                            If (cmdin2 = "end_cmd") Then
                                cmdin2 = "carriage return"
                            End If

                            ' Same 45-column alignment as the second-level listing.
                            spacelen = 45 - Len(cmdin2)
                            _supportCommands = _supportCommands & vbCrLf & cmdin2 & Space(spacelen) & cmdqt2
                        End If
                    Loop
                    dr1.Close()

                ElseIf dr(7) = False And cmdlevel > 2 Then
                End If
            End If
            dr.Close()
        End If
    End Sub
    ''' <summary>
    ''' Placeholder fallback for the third word, like anglebrac_checkin_seclevel but scoped by
    ''' tblind(1) and tblind(0).
    ''' </summary>
    Private Sub anglebrac_checkin_thirdlevel()

        Dim expression As String
        Dim dr, dr1 As OleDbDataReader

        Dim len2 As Integer
        Dim cmdin2, cmdqt2 As String
        Dim cmdnottyp As String
        Dim expcmd As String
        expression = "<%"
        Dim cmd As New OleDbCommand("SELECT * From tblsublabcmds2 WHERE tblsublabcmds2.command like '" & expression & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )) order by tblsublabcmds2.command ", con)
        dr = cmd.ExecuteReader

        Do While dr.Read()
            cmdnottyp = dr(1)

            expcmd = cmds(2)
            If (syntaxtblecheck(cmdnottyp, expcmd)) Then
                _commandFound = True
                If dr(7) = True And cmdlevel > 2 Then
                    _commandFound = False
                    ' tblind(2) is set before the descent so the fourth level filters on this
                    ' placeholder row.
                    tblind(2) = dr(0)
                    checkthe_commandforhelp_infourthlevel()
                End If
                If dr(7) = True And cmdlevel = 2 Then
                    tblind(2) = dr(0)

                    _commandFound = True
                    Dim cmd1 As New OleDbCommand("SELECT command,ref,commanddesc From tblsublabcmds3 order by tblsublabcmds3.command ", con)
                    dr1 = cmd1.ExecuteReader
                    _supportCommands = ""
                    Do While dr1.Read()
                        If dr1(1) = tblind(2) Then
                            cmdin2 = dr1(0)

                            cmdqt2 = IIf(IsDBNull(dr1(2)), "", dr1(2))
                            If (cmdin2 = "end_cmd") Then
                                cmdin2 = "carriage return"
                            End If
                            ' 40-column padding, matching the second-level placeholder listing.
                            len2 = 40 - Len(cmdin2)
                            _supportCommands = _supportCommands & vbCrLf & cmdin2 & Space(len2) & cmdqt2

                        End If
                    Loop
                    dr1.Close()
                End If
                Exit Do
            End If
        Loop
        dr.Close()
    End Sub

End Class
