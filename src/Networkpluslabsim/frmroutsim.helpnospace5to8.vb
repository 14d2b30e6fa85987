' Resolves the fifth through eighth words of a typed command for the help lookup. Each level
' queries its own table (tblsublabcmds4 to tblsublabcmds7) for rows whose ref chain leads back
' through the indexes already stored in tblind to the device dev_used_ind. A level first counts
' prefix matches of the typed word, then takes one of three paths: if none match, it scans the
' rows starting with "<" and tests each with syntaxtblecheck; if several match and cmdlevel points
' at this level, it lists them all into _supportCommands; if exactly one matches, it stores that
' row's name and index in scmds and tblind and may hand off to the next level. The levels share
' the form's cmds, scmds, tblind, cmdlevel, _commandFound and _supportCommands. They must run in
' order, because each query embeds the indexes written by the earlier levels.
Imports System.Data.OleDb
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Looks up the fifth word, cmds(4), among the level-five rows that belong to the chain
    ''' tblind(0) to tblind(3) under device dev_used_ind. A trailing % turns the word into a LIKE
    ''' prefix pattern, so "sh" becomes "sh%" and matches every command that starts with those
    ''' letters.
    ''' </summary>
    Private Sub checkthe_commandforhelp_infifthlevel_withoutspace()

        'cmds(4) holds the 5th level 
        Dim str As String = cmds(4) & "%"

        Dim tblrd As OleDbDataReader
        Dim count As Integer

        ' Each nested IN subquery pins one earlier level. A level-five row qualifies only if its
        ' ref is the tbl_index in tblind(3), whose own ref must be tblind(2), and so on down to
        ' the level-zero row whose ref is the device index. Only the typed word is bound as a
        ' parameter; the stored indexes are joined into the text. Rows come back sorted by command
        ' name.
        Dim comtbl As String = "SELECT * From " _
                       & "tblsublabcmds4 WHERE tblsublabcmds4.command like ? " _
                        & "and ref in(SELECT tblsublabcmds3.tbl_index " _
                        & "From tblsublabcmds3 " _
                       & "WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' " _
                       & "and ref in(SELECT tblsublabcmds2.tbl_index " _
                       & "From tblsublabcmds2 " _
                       & "WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' " _
                       & "and ref in(SELECT tblsublabcmds1.tbl_index  " _
                       & "From tblsublabcmds1 " _
                       & "WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' " _
                       & "and ref in(select tblsublabcmds.tbl_index from tblsublabcmds " _
                       & "where tblsublabcmds.tbl_index like '" & tblind(0) & "' " _
                       & "and tblsublabcmds.ref = " & dev_used_ind & " )))) " _
                       & "order by tblsublabcmds4.command "


        'count command

        Dim cmd0_2 As New OleDbCommand(comtbl, con)
        ' OLE DB parameters are positional, so the name "?" only marks the single placeholder in
        ' the text, which str fills.
        cmd0_2.Parameters.AddWithValue("?", str)

        ' The reader is forward-only and reports no row count, so one full pass is made just to
        ' count the matches; the query is run again later when the rows themselves are needed.
        tblrd = cmd0_2.ExecuteReader()

        While tblrd.Read
            count = count + 1
        End While
        ' The reader is closed before anything else runs on con, because the connection cannot
        ' serve another command while this reader is open.
        tblrd.Close()

        ' With no prefix match, the word may be a value typed in place of an argument, so the rows
        ' whose command starts with "<" are tried instead.
        If count = 0 Then

            'CHECK FOR <%
            anglebrac_checkin_fifthlevel_forwithoutspace()


        ElseIf count >= 2 Then
            ' An ambiguous prefix resolves no single command. Every candidate is listed only when
            ' the help request is aimed at this word (cmdlevel 4); for a deeper cmdlevel nothing
            ' happens and _commandFound keeps its previous value.
            If cmdlevel = 4 Then
                'we are looking for the supported commands of the device
                _commandFound = True
                ' A fresh command and reader are needed because the counting reader was read to
                ' the end and closed.
                Dim cmd2 As New OleDbCommand(comtbl, con)
                cmd2.Parameters.AddWithValue("?", str)
                tblrd = cmd2.ExecuteReader()
                While tblrd.Read
                    ' Each candidate adds one line: the column 1 command name padded to 40
                    ' characters, then column 9. For example, a 9-character name gets 31 spaces,
                    ' so the column 9 text starts in column 41 on every line.
                    _supportCommands = _supportCommands & vbCr & vbLf & tblrd.Item(1) & Space(40 - Len(tblrd.Item(1))) & tblrd.Item(9)
                End While
                tblrd.Close()
            ElseIf cmdlevel = 5 Then
            End If
        ElseIf count = 1 Then
            ' Exactly one match means the typed prefix names a single command.
            _commandFound = True
            Dim cmd1 As New OleDbCommand(comtbl, con)
            cmd1.Parameters.AddWithValue("?", str)
            tblrd = cmd1.ExecuteReader()
            tblrd.Read()
            ' The full name from column 1 goes into scmds(4), and column 0 becomes tblind(4),
            ' which the sixth-level queries embed to limit their rows to children of this command.
            scmds(4) = tblrd.Item(1)
            tblind(4) = tblrd.Item(0)


            ' If column 7 is True and help is asked about a deeper word, the search goes one level
            ' down. _commandFound is cleared so the sixth level decides the outcome, and the
            ' reader is closed because that method opens its own readers on con. If column 7 is
            ' False, nothing more happens and the word stays found.
            If tblrd.Item(7) = True And cmdlevel > 4 Then
                _commandFound = False
                tblrd.Close()
                checkthe_commandforhelp_insixthlevel_withoutspace()
            ElseIf tblrd.Item(7) = False And cmdlevel > 4 Then


            ElseIf cmdlevel = 4 Then

                ' When help is aimed at this word, the single match is listed in the same padded
                ' layout as the multi-match branch.
                _commandFound = True
                _supportCommands = _supportCommands & vbCr & vbLf & tblrd.Item(1) & Space(40 - Len(tblrd.Item(1))) & tblrd.Item(9)
                tblrd.Close()
            End If
            ' Closing an already closed reader has no effect, so this line covers the branch that
            ' left the reader open.
            tblrd.Close()

        End If

    End Sub

    'checkthe_commandforhelp_infifthlevel_withoutspace

    Private Sub anglebrac_checkin_fifthlevel_forwithoutspace()

        Dim tble As String

        ' The pattern "<%" selects every row at this level whose command starts with "<". Which
        ' typed words such a row accepts is decided by syntaxtblecheck, not by the query.
        tble = "<%"
        ' Cleared so that the lookup reports not found unless one of these rows accepts the word.
        _commandFound = False

        ' Uses the same ancestor chain as the prefix query, but the pattern is fixed text, so no
        ' parameter is bound.
        Dim comtbl As String = "SELECT * From " _
                       & "tblsublabcmds4 WHERE tblsublabcmds4.command like '" & tble & "' " _
                        & "and ref in(SELECT tblsublabcmds3.tbl_index " _
                        & "From tblsublabcmds3 " _
                       & "WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' " _
                       & "and ref in(SELECT tblsublabcmds2.tbl_index " _
                       & "From tblsublabcmds2 " _
                       & "WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' " _
                       & "and ref in(SELECT tblsublabcmds1.tbl_index  " _
                       & "From tblsublabcmds1 " _
                       & "WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' " _
                       & "and ref in(select tblsublabcmds.tbl_index from tblsublabcmds " _
                       & "where tblsublabcmds.tbl_index like '" & tblind(0) & "' " _
                       & "and tblsublabcmds.ref = " & dev_used_ind & " )))) " _
                       & "order by tblsublabcmds4.command "

        Dim tblrd As OleDbDataReader
        Dim cmd0_2 As New OleDbCommand(comtbl, con)

        tblrd = cmd0_2.ExecuteReader()
        Dim ttbl As String, command As String
        ' Rows are tried in command order, and the first row that syntaxtblecheck accepts for
        ' cmds(4) is the only one used.
        While tblrd.Read
            ttbl = tblrd.Item(1)
            command = cmds(4)

            If syntaxtblecheck(ttbl, command) Then
                _commandFound = True
                ' Descends like the single-match branch, but here only tblind(4) is written;
                ' scmds(4) is not set on this path.
                If tblrd.Item(7) = True And cmdlevel > 4 Then
                    tblind(4) = tblrd.Item(0)
                    _commandFound = False
                    tblrd.Close()
                    checkthe_commandforhelp_insixthlevel_withoutspace()
                    ' Leaving at once is needed because the reader is already closed and the loop
                    ' would otherwise call Read on it.
                    Exit Sub
                End If

                If cmdlevel = 4 Then
                    ' At cmdlevel 4, only the accepted placeholder row is listed, not every row
                    ' starting with "<".
                    _supportCommands = _supportCommands & vbCr & vbLf & tblrd.Item(1) & Space(40 - Len(tblrd.Item(1))) & tblrd.Item(9)
                End If



                If tblrd.Item(7) = False And cmdlevel > 4 Then


                End If

                ' Stops after the first accepted row for any cmdlevel, so _commandFound stays True
                ' even when nothing was listed or descended into.
                tblrd.Close()
                Exit Sub

            End If

        End While
        ' Reached only when no row was accepted, which leaves _commandFound False.
        tblrd.Close()

    End Sub

    'anglebrac_checkin_fifthlevel_forwithoutspace
    Private Sub checkthe_commandforhelp_insixthlevel_withoutspace()

        'cmds(5) holds the 6th level 
        Dim str As String = cmds(5) & "%"

        Dim tblrd As OleDbDataReader
        Dim count As Integer

        ' Adds one more level of nesting than the fifth-level query, tying the parent row in
        ' tblsublabcmds4 to tblind(4). The fifth level must therefore set tblind(4) before this
        ' runs.
        Dim comtbl As String = "SELECT * From " _
                       & "tblsublabcmds5 WHERE tblsublabcmds5.command like ? " _
                        & "and ref in(SELECT tblsublabcmds4.tbl_index " _
                        & "From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "' " _
                         & " and ref in(SELECT tblsublabcmds3.tbl_index " _
                        & "From tblsublabcmds3 " _
                       & "WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' " _
                       & "and ref in(SELECT tblsublabcmds2.tbl_index " _
                       & "From tblsublabcmds2 " _
                       & "WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' " _
                       & "and ref in(SELECT tblsublabcmds1.tbl_index  " _
                       & "From tblsublabcmds1 " _
                       & "WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' " _
                       & "and ref in(select tblsublabcmds.tbl_index from tblsublabcmds " _
                       & "where tblsublabcmds.tbl_index like '" & tblind(0) & "' " _
                       & "and tblsublabcmds.ref = " & dev_used_ind & " ))))) order by tblsublabcmds5.command"

        'count command

        Dim cmd0_2 As New OleDbCommand(comtbl, con)
        ' The sixth word cmds(5) with a trailing % fills the only placeholder.
        cmd0_2.Parameters.AddWithValue("?", str)

        tblrd = cmd0_2.ExecuteReader()

        ' Counting pass only; the rows are fetched again below when needed.
        While tblrd.Read
            count = count + 1
        End While
        tblrd.Close()

        ' With no prefix match, this falls back to the "<" rows of tblsublabcmds5.
        If count = 0 Then

            'CHECK FOR <%
            anglebrac_checkin_sixthlevel_forwithoutspace()


        ElseIf count >= 2 Then
            ' Candidates are listed only when help is aimed at the sixth word (cmdlevel 5).
            If cmdlevel = 5 Then
                'we are looking for the supported commands of the device
                _commandFound = True
                Dim cmd2 As New OleDbCommand(comtbl, con)
                cmd2.Parameters.AddWithValue("?", str)
                tblrd = cmd2.ExecuteReader()
                While tblrd.Read
                    ' Uses the same layout as the other levels: the name padded to 40 characters,
                    ' then column 9.
                    _supportCommands = _supportCommands & vbCr & vbLf & tblrd.Item(1) & Space(40 - Len(tblrd.Item(1))) & tblrd.Item(9)
                End While
                tblrd.Close()
            ElseIf cmdlevel = 6 Then
            End If
        ElseIf count = 1 Then
            _commandFound = True
            Dim cmd1 As New OleDbCommand(comtbl, con)
            cmd1.Parameters.AddWithValue("?", str)
            tblrd = cmd1.ExecuteReader()
            tblrd.Read()
            ' Fills scmds(5) and tblind(5); the seventh-level queries depend on tblind(5).
            scmds(5) = tblrd.Item(1)
            tblind(5) = tblrd.Item(0)


            ' Continues to the seventh level only when column 7 is True and a deeper word is being
            ' asked about. The reader is closed first and _commandFound cleared so the next level
            ' decides.
            If tblrd.Item(7) = True And cmdlevel > 5 Then
                _commandFound = False
                tblrd.Close()
                checkthe_commandforhelp_inseventhlevel_withoutspace()
            ElseIf tblrd.Item(7) = False And cmdlevel > 5 Then

            ElseIf cmdlevel = 5 Then

                _commandFound = True
                _supportCommands = _supportCommands & vbCr & vbLf & tblrd.Item(1) & Space(40 - Len(tblrd.Item(1))) & tblrd.Item(9)
                tblrd.Close()
            End If
            ' Closes the reader for the branch that did not close it.
            tblrd.Close()

        End If

    End Sub

    'checkthe_commandforhelp_insixthlevel_withoutspace

    Private Sub anglebrac_checkin_sixthlevel_forwithoutspace()

        Dim tble As String

        ' The fixed "<%" pattern selects the placeholder rows of this level.
        tble = "<%"

        _commandFound = False

        Dim comtbl As String = "SELECT * From " _
                       & "tblsublabcmds5 WHERE tblsublabcmds5.command like '" & tble & "' " _
                        & "and ref in(SELECT tblsublabcmds4.tbl_index " _
                        & "From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "' " _
                         & " and ref in(SELECT tblsublabcmds3.tbl_index " _
                        & "From tblsublabcmds3 " _
                       & "WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' " _
                       & "and ref in(SELECT tblsublabcmds2.tbl_index " _
                       & "From tblsublabcmds2 " _
                       & "WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' " _
                       & "and ref in(SELECT tblsublabcmds1.tbl_index  " _
                       & "From tblsublabcmds1 " _
                       & "WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' " _
                       & "and ref in(select tblsublabcmds.tbl_index from tblsublabcmds " _
                       & "where tblsublabcmds.tbl_index like '" & tblind(0) & "' " _
                       & "and tblsublabcmds.ref = " & dev_used_ind & " ))))) order by tblsublabcmds5.command "

        Dim tblrd As OleDbDataReader
        Dim cmd0_2 As New OleDbCommand(comtbl, con)

        tblrd = cmd0_2.ExecuteReader()
        Dim ttbl As String, command As String
        While tblrd.Read
            ttbl = tblrd.Item(1)
            command = cmds(5)

            ' Only the first row, in command order, that syntaxtblecheck accepts for cmds(5) is
            ' acted on.
            If syntaxtblecheck(ttbl, command) Then
                _commandFound = True
                If tblrd.Item(7) = True And cmdlevel > 5 Then
                    ' tblind(5) must be set before the seventh-level queries run, because they
                    ' embed it.
                    tblind(5) = tblrd.Item(0)
                    _commandFound = False
                    tblrd.Close()
                    checkthe_commandforhelp_inseventhlevel_withoutspace()
                    Exit Sub
                End If

                If cmdlevel = 5 Then
                    _supportCommands = _supportCommands & vbCr & vbLf & tblrd.Item(1) & Space(40 - Len(tblrd.Item(1))) & tblrd.Item(9)
                End If



                If tblrd.Item(7) = False And cmdlevel > 5 Then
                End If

                ' Closing and leaving here ends the scan after the first accepted row.
                tblrd.Close()
                Exit Sub

            End If

        End While
        ' Reached only when no row was accepted; _commandFound stays False.
        tblrd.Close()

    End Sub 'anglebrac_checkin_sixthlevel_forwithoutspace
    ''' <summary>
    ''' Seventh-level step: the same count-then-branch flow, run against tblsublabcmds6 with the
    ''' word in cmds(6).
    ''' </summary>
    Private Sub checkthe_commandforhelp_inseventhlevel_withoutspace()

        'cmds(6) holds the 7th level 
        Dim str As String = cmds(6) & "%"

        Dim tblrd As OleDbDataReader
        Dim count As Integer

        ' The chain now needs tblind(0) through tblind(5), all set by the earlier levels, in
        ' addition to dev_used_ind.
        Dim comtbl As String = "SELECT * From " _
                       & "tblsublabcmds6 WHERE tblsublabcmds6.command like ? " _
                       & "and ref in(SELECT tblsublabcmds5.tbl_index " _
                       & "From tblsublabcmds5 " _
                       & "WHERE tblsublabcmds5.tbl_index like '" & tblind(5) & "' " _
                       & "and ref in(SELECT tblsublabcmds4.tbl_index " _
                       & "From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "' " _
                         & " and ref in(SELECT tblsublabcmds3.tbl_index " _
                        & "From tblsublabcmds3 " _
                       & "WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' " _
                       & "and ref in(SELECT tblsublabcmds2.tbl_index " _
                       & "From tblsublabcmds2 " _
                       & "WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' " _
                       & "and ref in(SELECT tblsublabcmds1.tbl_index  " _
                       & "From tblsublabcmds1 " _
                       & "WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' " _
                       & "and ref in(select tblsublabcmds.tbl_index from tblsublabcmds " _
                       & "where tblsublabcmds.tbl_index like '" & tblind(0) & "' " _
                       & "and tblsublabcmds.ref = " & dev_used_ind & " )))))) order by tblsublabcmds6.command "

        'count command

        Dim cmd0_2 As New OleDbCommand(comtbl, con)
        cmd0_2.Parameters.AddWithValue("?", str)

        tblrd = cmd0_2.ExecuteReader()

        While tblrd.Read
            count = count + 1
        End While
        tblrd.Close()

        ' With no prefix match, this tries the "<" rows of tblsublabcmds6.
        If count = 0 Then

            'CHECK FOR <%
            anglebrac_checkin_seventhlevel_forwithoutspace()


        ElseIf count >= 2 Then
            ' Candidates are listed only for cmdlevel 6; otherwise this branch leaves state
            ' untouched.
            If cmdlevel = 6 Then
                'we are looking for the supported commands of the device
                _commandFound = True
                Dim cmd2 As New OleDbCommand(comtbl, con)
                cmd2.Parameters.AddWithValue("?", str)
                tblrd = cmd2.ExecuteReader()
                While tblrd.Read
                    _supportCommands = _supportCommands & vbCr & vbLf & tblrd.Item(1) & Space(40 - Len(tblrd.Item(1))) & tblrd.Item(9)
                End While
                tblrd.Close()
            ElseIf cmdlevel = 7 Then
            End If
        ElseIf count = 1 Then
            _commandFound = True
            Dim cmd1 As New OleDbCommand(comtbl, con)
            cmd1.Parameters.AddWithValue("?", str)
            tblrd = cmd1.ExecuteReader()
            tblrd.Read()
            ' Records the matched name and index, so the eighth level can filter on tblind(6).
            scmds(6) = tblrd.Item(1)
            tblind(6) = tblrd.Item(0)


            ' Descends to the eighth level under the same column 7 and cmdlevel condition as the
            ' shallower levels.
            If tblrd.Item(7) = True And cmdlevel > 6 Then
                _commandFound = False
                tblrd.Close()
                checkthe_commandforhelp_ineighthlevel_withoutspace()
            ElseIf tblrd.Item(7) = False And cmdlevel > 6 Then

            ElseIf cmdlevel = 6 Then

                _commandFound = True
                _supportCommands = _supportCommands & vbCr & vbLf & tblrd.Item(1) & Space(40 - Len(tblrd.Item(1))) & tblrd.Item(9)
                tblrd.Close()
            End If
            ' Closes the reader for the branch that did not close it.
            tblrd.Close()

        End If

    End Sub

    'checkthe_commandforhelp_inseventhlevel_withoutspace

    Private Sub anglebrac_checkin_seventhlevel_forwithoutspace()

        Dim tble As String

        tble = "<%"
        _commandFound = False
        ' The placeholder query uses the same six-level chain with the fixed "<%" pattern.
        Dim comtbl As String = "SELECT * From " _
                       & "tblsublabcmds6 WHERE tblsublabcmds6.command like '" & tble & "' " _
                       & "and ref in(SELECT tblsublabcmds5.tbl_index " _
                       & "From tblsublabcmds5 " _
                       & "WHERE tblsublabcmds5.tbl_index like '" & tblind(5) & "' " _
                       & "and ref in(SELECT tblsublabcmds4.tbl_index " _
                       & "From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "' " _
                         & " and ref in(SELECT tblsublabcmds3.tbl_index " _
                        & "From tblsublabcmds3 " _
                       & "WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' " _
                       & "and ref in(SELECT tblsublabcmds2.tbl_index " _
                       & "From tblsublabcmds2 " _
                       & "WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' " _
                       & "and ref in(SELECT tblsublabcmds1.tbl_index  " _
                       & "From tblsublabcmds1 " _
                       & "WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' " _
                       & "and ref in(select tblsublabcmds.tbl_index from tblsublabcmds " _
                       & "where tblsublabcmds.tbl_index like '" & tblind(0) & "' " _
                       & "and tblsublabcmds.ref = " & dev_used_ind & " )))))) order by tblsublabcmds6.command "


        Dim tblrd As OleDbDataReader
        Dim cmd0_2 As New OleDbCommand(comtbl, con)

        tblrd = cmd0_2.ExecuteReader()
        Dim ttbl As String, command As String
        While tblrd.Read
            ttbl = tblrd.Item(1)
            command = cmds(6)

            ' The first row in command order that syntaxtblecheck accepts for cmds(6) decides the
            ' result.
            If syntaxtblecheck(ttbl, command) Then
                _commandFound = True
                If tblrd.Item(7) = True And cmdlevel > 6 Then
                    ' Only tblind(6) is written here before the eighth level runs; scmds(6) is
                    ' left as it was.
                    tblind(6) = tblrd.Item(0)
                    _commandFound = False
                    tblrd.Close()
                    checkthe_commandforhelp_ineighthlevel_withoutspace()
                    Exit Sub
                End If

                If cmdlevel = 6 Then
                    _supportCommands = _supportCommands & vbCr & vbLf & tblrd.Item(1) & Space(40 - Len(tblrd.Item(1))) & tblrd.Item(9)
                End If



                If tblrd.Item(7) = False And cmdlevel > 6 Then
                End If

                ' Stops the scan after the first accepted row.
                tblrd.Close()
                Exit Sub

            End If

        End While
        ' No placeholder row accepted the word, so _commandFound remains False.
        tblrd.Close()

    End Sub 'anglebrac_checkin_seventhlevel_forwithoutspace

    ''' <summary>
    ''' Eighth-level step: the same flow, run against tblsublabcmds7 with the word in cmds(7).
    ''' </summary>
    Private Sub checkthe_commandforhelp_ineighthlevel_withoutspace()

        'cmds(7) holds the 8th level 
        Dim str As String = cmds(7) & "%"

        Dim tblrd As OleDbDataReader
        Dim count As Integer

        ' This is the deepest query in this group, nesting seven ancestor tables and requiring
        ' tblind(0) through tblind(6).
        Dim comtbl As String = "SELECT * From " _
                       & "tblsublabcmds7 WHERE tblsublabcmds7.command like ? " _
                    & "and ref in(SELECT tblsublabcmds6.tbl_index " _
                       & "From tblsublabcmds6 WHERE tblsublabcmds6.tbl_index like '" & tblind(6) & "' " _
                       & "and ref in(SELECT tblsublabcmds5.tbl_index " _
                       & "From tblsublabcmds5 " _
                       & "WHERE tblsublabcmds5.tbl_index like '" & tblind(5) & "' " _
                       & "and ref in(SELECT tblsublabcmds4.tbl_index " _
                       & "From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "' " _
                         & " and ref in(SELECT tblsublabcmds3.tbl_index " _
                        & "From tblsublabcmds3 " _
                       & "WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' " _
                       & "and ref in(SELECT tblsublabcmds2.tbl_index " _
                       & "From tblsublabcmds2 " _
                       & "WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' " _
                       & "and ref in(SELECT tblsublabcmds1.tbl_index  " _
                       & "From tblsublabcmds1 " _
                       & "WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' " _
                       & "and ref in(select tblsublabcmds.tbl_index from tblsublabcmds " _
                       & "where tblsublabcmds.tbl_index like '" & tblind(0) & "' " _
                       & "and tblsublabcmds.ref = " & dev_used_ind & " ))))))) order by tblsublabcmds7.command "

        'count command

        Dim cmd0_2 As New OleDbCommand(comtbl, con)
        ' The eighth word cmds(7) with a trailing % fills the placeholder.
        cmd0_2.Parameters.AddWithValue("?", str)

        tblrd = cmd0_2.ExecuteReader()

        While tblrd.Read
            count = count + 1
        End While
        tblrd.Close()

        ' With no prefix match, control goes to the eighth-level placeholder check.
        If count = 0 Then

            'CHECK FOR <%
            anglebrac_checkin_eighthlevel_forwithoutspace()


        ElseIf count >= 2 Then
            ' Candidates are listed only when help is aimed at the eighth word (cmdlevel 7).
            If cmdlevel = 7 Then
                'we are looking for the supported commands of the device
                _commandFound = True
                Dim cmd2 As New OleDbCommand(comtbl, con)
                cmd2.Parameters.AddWithValue("?", str)
                tblrd = cmd2.ExecuteReader()
                While tblrd.Read
                    _supportCommands = _supportCommands & vbCr & vbLf & tblrd.Item(1) & Space(40 - Len(tblrd.Item(1))) & tblrd.Item(9)
                End While
                tblrd.Close()
            ElseIf cmdlevel = 8 Then
            End If
        ElseIf count = 1 Then
            _commandFound = True
            Dim cmd1 As New OleDbCommand(comtbl, con)
            cmd1.Parameters.AddWithValue("?", str)
            tblrd = cmd1.ExecuteReader()
            tblrd.Read()
            ' Stores the resolved name and index for the eighth word.
            scmds(7) = tblrd.Item(1)
            tblind(7) = tblrd.Item(0)


            ' When column 7 is True and cmdlevel is above 7, control passes to the ninth-level
            ' check after the reader is closed and _commandFound is cleared.
            If tblrd.Item(7) = True And cmdlevel > 7 Then
                _commandFound = False
                tblrd.Close()
                checkthe_commandforhelp_inninethlevel_withoutspace()
            ElseIf tblrd.Item(7) = False And cmdlevel > 7 Then

            ElseIf cmdlevel = 7 Then

                _commandFound = True
                _supportCommands = _supportCommands & vbCr & vbLf & tblrd.Item(1) & Space(40 - Len(tblrd.Item(1))) & tblrd.Item(9)
                tblrd.Close()
            End If
            ' Closes the reader for the branch that did not close it.
            tblrd.Close()

        End If

    End Sub

End Class
