' Resolves the seventh, eighth and ninth words of a typed command against a chain of lookup tables
' (tblsublabcmds, then tblsublabcmds1 up to tblsublabcmds9) to build help text. For level k, a
' checkthe_ method counts rows in tblsublabcmdsk whose command starts with cmds(k) and whose ref
' chain leads back through tblind(0..k-1) to the root row for dev_used_ind. A single match records
' scmds(k) and tblind(k). No match falls back to the matching anglebrac_ method, which tries rows
' beginning with "<" through syntaxtblecheck. When the chosen row's Item(7) flag is True, the code
' either descends to the next level while cmdlevel is higher, or, when cmdlevel equals k, fills
' _supportCommands with that row's children from the next table. Callers must have filled tblind
' for every lower level and have con open; results come back only through _commandFound,
' _supportCommands, scmds and tblind.
Option Explicit On
Imports System
Imports System.IO.Ports
Imports System.IO.File
Imports System.Data.OleDb
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the word at index 6 of cmds. It counts prefix matches first, then acts only when the
    ''' count is exactly one, or defers to the "&lt;" placeholder scan when it is zero.
    ''' </summary>
    Private Sub checkthe_commandforhelp_inseventhlevel()
        Dim qs6, qs5 As OleDbCommand
        Dim rs6, rs7 As OleDbDataReader
        Dim s67 As String
        Dim s_command7 As String
        Dim ss7 As String
        Dim ctr7 As Integer
        ' Prefix pattern for LIKE: if cmds(6) is "sh", the pattern is "sh%", so every level-6
        ' command beginning with those letters counts.
        s67 = cmds(6) & "%"
        ' The nested IN subqueries keep only level-6 rows whose parents match tblind(5) down to
        ' tblind(0) and whose root row has ref = dev_used_ind. Those values are spliced into the
        ' SQL text, while the typed prefix goes in as the single positional ? parameter.
        qs6 = New OleDbCommand("SELECT * From tblsublabcmds6 WHERE tblsublabcmds6.command like ? and ref in (SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & tblind(5) & "' and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "'  and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )))))) order by tblsublabcmds6.command ", con)
        qs6.Parameters.AddWithValue("?", s67)
        rs6 = qs6.ExecuteReader
        ' This loop only counts rows; the reader is then spent, so a second identical query is
        ' needed below to read the row itself.
        While rs6.Read
            ctr7 += 1
        End While
        rs6.Close()
        ' Zero matches tries the placeholder rows. Two or more, e.g. "s%" when both "show" and
        ' "set" exist under this parent, leaves _commandFound, tblind(6) and _supportCommands as
        ' they were.
        If ctr7 = 0 Then
            anglebrac_checkin_seventhlevel()
            Exit Sub
        ElseIf ctr7 >= 2 Then
        ElseIf ctr7 = 1 Then
            _commandFound = True
            ' Same text and parameter as the counting query, run again because that reader was
            ' read to the end and closed.
            Dim q6 As New OleDb.OleDbCommand("SELECT * From tblsublabcmds6 WHERE tblsublabcmds6.command like ? and ref in (SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & tblind(5) & "' and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "'  and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )))))) order by tblsublabcmds6.command ", con)
            q6.Parameters.AddWithValue("?", s67)
            rs6 = q6.ExecuteReader
            rs6.Read()
            ' Column 1 holds the command text and column 0 the row index; tblind(6) becomes the
            ' parent key every level-7 query filters on.
            scmds(6) = rs6.Item(1)
            tblind(6) = rs6.Item(0)
            ' Item(7) is compared as a Boolean. When it is True and the user typed beyond this
            ' level, _commandFound is cleared so only the next level's outcome decides it.
            If rs6.Item(7) = True And cmdlevel > 6 Then
                _commandFound = False
                checkthe_commandforhelp_ineighthlevel()
            ElseIf rs6.Item(7) = False And cmdlevel = 6 Then
            ElseIf rs6.Item(7) = True And cmdlevel = 6 Then
                ' Help is wanted exactly at this level, so the listing is rebuilt from empty with
                ' the level-7 children of tblind(6).
                _commandFound = True
                _supportCommands = ""
                ' Reads all of tblsublabcmds7 and filters by ref in the loop rather than in SQL;
                ' the order by keeps the listing alphabetical.
                qs5 = New OleDb.OleDbCommand("SELECT command,ref,commanddesc From tblsublabcmds7 order by tblsublabcmds7.command ", con)
                rs7 = qs5.ExecuteReader
                While rs7.Read
                    If rs7.Item(1) = tblind(6) Then
                        s_command7 = rs7.Item(0)
                        ' A null description becomes an empty string, because assigning DBNull to
                        ' a String variable would throw.
                        ss7 = IIf(IsDBNull(rs7.Item(2)), "", rs7.Item(2))
                        ' The end_cmd marker row is shown to the user as "carriage return".
                        If s_command7 = "end_cmd" Then
                            s_command7 = "carriage return"
                        End If
                        ' Pads each name to 45 characters so descriptions line up: "show" (4
                        ' characters) gets 41 spaces. A name longer than 45 would give Space a
                        ' negative count, which it rejects with an exception. Each entry starts
                        ' with CrLf, so the text begins with a line break.
                        _supportCommands = _supportCommands & vbCrLf & s_command7 & Space(45 - Len(s_command7)) & ss7
                    End If
                End While
                rs7.Close()
            ElseIf rs6.Item(7) = False And cmdlevel > 6 Then
            End If
            rs6.Close()
        End If
    End Sub
    ''' <summary>
    ''' Placeholder scan for level 6, used when no command starts with cmds(6). It takes level-6
    ''' rows beginning with "&lt;" under the same parent chain and accepts the first for which
    ''' syntaxtblecheck returns True. Unlike the prefix path it never sets scmds(6), and its listing
    ''' pads to 40 columns instead of 45.
    ''' </summary>
    Private Sub anglebrac_checkin_seventhlevel()
        Dim f As Integer
        Dim cont As Boolean
        Dim qm As String
        Dim qs6 As OleDbCommand
        Dim rs6 As OleDbDataReader
        ' "<%" matches rows whose command text starts with "<"; no parameter is needed because
        ' nothing typed goes into this pattern.
        qm = "<%"
        qs6 = New OleDbCommand("SELECT * From tblsublabcmds6 WHERE tblsublabcmds6.command like '" & qm & "' and ref in(SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & tblind(5) & "' and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "'  and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )))))) order by tblsublabcmds6.command ", con)
        rs6 = qs6.ExecuteReader

        While rs6.Read
            Dim s6, ss7, ss6, s_command7 As String
            s6 = rs6.Item(1)
            f = 6
            ss6 = cmds(f)
            ' The row's command text and the typed word go to syntaxtblecheck; only a True result
            ' takes the row.
            cont = syntaxtblecheck(s6, ss6)
            If cont = True Then
                _commandFound = True
                ' A row that allows further words, with more input beyond it, records tblind(6)
                ' and hands over to level 7 with _commandFound cleared.
                If rs6.Item(7) = True And cmdlevel > 6 Then
                    tblind(6) = rs6.Item(0)
                    _commandFound = False
                    checkthe_commandforhelp_ineighthlevel()
                End If
                ' Lists the level-7 children of tblind(6) when help is asked exactly at this
                ' level, like the prefix path, but padded to 40.
                If rs6.Item(7) = True And cmdlevel = 6 Then
                    tblind(6) = rs6.Item(0)
                    _commandFound = True
                    Dim qs7 As New OleDb.OleDbCommand("SELECT command,ref,commanddesc From tblsublabcmds7 order by tblsublabcmds7.command ", con)
                    Dim rs7 As OleDbDataReader
                    rs7 = qs7.ExecuteReader
                    _supportCommands = ""
                    While rs7.Read
                        If rs7.Item(1) = tblind(6) Then
                            s_command7 = rs7.Item(0)
                            ss7 = IIf(IsDBNull(rs7.Item(2)), "", rs7.Item(2))
                            If s_command7 = "end_cmd" Then
                                s_command7 = "carriage return"
                            End If
                            ' Padding to 40: "show" gets 36 spaces; a name over 40 characters
                            ' would make the count negative.
                            _supportCommands = _supportCommands & vbCrLf & s_command7 & Space(40 - Len(s_command7)) & ss7
                        End If
                    End While
                    rs7.Close()
                    Exit While
                End If
                ' Only the first accepted row is used; later rows are never checked, whichever
                ' branch above ran.
                Exit While
            End If
        End While
        ' If no row was accepted, _commandFound keeps whatever value it had on entry.
        rs6.Close()
    End Sub
    ''' <summary>
    ''' Level-7 counterpart of the seventh-level method: matches cmds(7) in tblsublabcmds7 under
    ''' tblind(6) and its ancestors, descends to the ninth level when cmdlevel is above 7, or lists
    ''' tblsublabcmds8 children when cmdlevel is 7.
    ''' </summary>
    Private Sub checkthe_commandforhelp_ineighthlevel()
        Dim q7, qs6, qs7 As OleDbCommand
        Dim r7, rs7 As OleDbDataReader
        Dim s78 As String
        Dim s_command7 As String
        Dim ss7 As String
        Dim ctr4 As Integer
        ' If cmds(7) is "in", the pattern becomes "in%".
        s78 = cmds(7) & "%"
        ' One nesting level deeper than the seventh-level query, so tblind(6) must already hold
        ' the level-6 match.
        qs6 = New OleDbCommand("SELECT * From tblsublabcmds7 WHERE tblsublabcmds7.command like ? and ref in(SELECT tblsublabcmds6.tbl_index From tblsublabcmds6 WHERE tblsublabcmds6.tbl_index like '" & tblind(6) & "' and ref in(SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & tblind(5) & "' and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "'  and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " ))))))) order by tblsublabcmds7.command", con)
        qs6.Parameters.AddWithValue("?", s78)
        r7 = qs6.ExecuteReader
        While r7.Read
            ctr4 += 1
        End While
        r7.Close()
        ' Same dispatch as before: none goes to the placeholder scan, two or more changes nothing,
        ' exactly one is recorded.
        If ctr4 = 0 Then
            anglebrac_checkin_eighthlevel()
            Exit Sub
        ElseIf ctr4 >= 2 Then
        ElseIf ctr4 = 1 Then
            _commandFound = True
            ' Re-run because the counting reader r7 was read through and closed.
            q7 = New OleDb.OleDbCommand("SELECT * From tblsublabcmds7 WHERE tblsublabcmds7.command like ? and ref in(SELECT tblsublabcmds6.tbl_index From tblsublabcmds6 WHERE tblsublabcmds6.tbl_index like '" & tblind(6) & "' and ref in(SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & tblind(5) & "' and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "'  and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " ))))))) order by tblsublabcmds7.command", con)
            q7.Parameters.AddWithValue("?", s78)
            r7 = q7.ExecuteReader
            r7.Read()
            scmds(7) = r7.Item(1)
            ' tblind(7) is the parent key that every ninth-level query filters on.
            tblind(7) = r7.Item(0)

            ' Clearing _commandFound before descending leaves the final flag to the level-8
            ' lookup.
            If r7.Item(7) = True And cmdlevel > 7 Then
                _commandFound = False
                checkthe_commandforhelp_inninethlevel()
            ElseIf r7.Item(7) = False And cmdlevel = 7 Then
            ElseIf r7.Item(7) = True And cmdlevel = 7 Then
                _commandFound = True
                _supportCommands = ""
                ' Reads all of tblsublabcmds8 and keeps rows whose ref equals tblind(7).
                qs7 = New OleDb.OleDbCommand("SELECT command,ref,commanddesc From tblsublabcmds8 order by tblsublabcmds8.command ", con)
                rs7 = qs7.ExecuteReader
                While rs7.Read
                    If rs7.Item(1) = tblind(7) Then
                        s_command7 = rs7.Item(0)
                        ss7 = IIf(IsDBNull(rs7.Item(2)), "", rs7.Item(2))
                        If s_command7 = "end_cmd" Then
                            s_command7 = "carriage return"
                        End If
                        ' Pads to 45 columns, as in the seventh-level prefix path.
                        _supportCommands = _supportCommands & vbCrLf & s_command7 & Space(45 - Len(s_command7)) & ss7
                    End If
                End While
                rs7.Close()
            ElseIf r7.Item(7) = False And cmdlevel > 7 Then
            End If
            r7.Close()
        End If
    End Sub
    ''' <summary>
    ''' Placeholder scan for level 7, mirroring the level-6 one with cmds(7), tblind(7) and tables 7
    ''' and 8; scmds(7) is not set on this path.
    ''' </summary>
    Private Sub anglebrac_checkin_eighthlevel()
        Dim f As Integer
        Dim cont As Boolean
        Dim qm As String
        Dim qs6 As OleDbCommand
        Dim rs6 As OleDbDataReader
        qm = "<%"
        qs6 = New OleDbCommand("SELECT * From tblsublabcmds7 WHERE tblsublabcmds7.command like '" & qm & "' and ref in(SELECT tblsublabcmds6.tbl_index From tblsublabcmds6 WHERE tblsublabcmds6.tbl_index like '" & tblind(6) & "' and ref in(SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & tblind(5) & "' and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "'  and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " ))))))) order by tblsublabcmds7.command", con)
        rs6 = qs6.ExecuteReader

        While rs6.Read
            Dim s6, ss6, ss7, s_command7 As String
            s6 = rs6.Item(1)
            f = 7
            ss6 = cmds(f)
            ' The first row whose text syntaxtblecheck accepts against cmds(7) is the one used.
            cont = syntaxtblecheck(s6, ss6)
            If cont = True Then
                _commandFound = True
                ' Records tblind(7) and descends with _commandFound cleared when more words
                ' follow.
                If rs6.Item(7) = True And cmdlevel > 7 Then
                    tblind(7) = rs6.Item(0)
                    _commandFound = False
                    checkthe_commandforhelp_inninethlevel()
                End If
                If rs6.Item(7) = True And cmdlevel = 7 Then
                    tblind(7) = rs6.Item(0)
                    _commandFound = True
                    Dim qs7 As New OleDb.OleDbCommand("SELECT command,ref,commanddesc From tblsublabcmds8 order by tblsublabcmds8.command ", con)
                    Dim rs7 As OleDbDataReader
                    rs7 = qs7.ExecuteReader
                    _supportCommands = ""

                    While rs7.Read
                        If rs7.Item(1) = tblind(7) Then
                            s_command7 = rs7.Item(0)
                            ss7 = IIf(IsDBNull(rs7.Item(2)), "", rs7.Item(2))
                            If s_command7 = "end_cmd" Then
                                s_command7 = "carriage return"
                            End If
                            ' Pads to 40 here, so column alignment differs from the prefix path's
                            ' 45.
                            _supportCommands = _supportCommands & vbCrLf & s_command7 & Space(40 - Len(s_command7)) & ss7
                        End If
                    End While
                    rs7.Close()
                    Exit While

                End If
                ' Stops after the first accepted row, as at level 6.
                Exit While
            End If
        End While
        rs6.Close()
    End Sub
    ''' <summary>
    ''' Deepest level handled: matches cmds(8) in tblsublabcmds8 under tblind(7) and its ancestors.
    ''' It never descends further; apart from scmds(8), tblind(8) and _commandFound, its only output
    ''' is the tblsublabcmds9 listing when cmdlevel is 8.
    ''' </summary>
    Private Sub checkthe_commandforhelp_inninethlevel()
        Dim q7, q8, qs5 As OleDbCommand
        Dim r7, r8, rs5 As OleDbDataReader
        Dim s89 As String
        Dim s_command8 As String
        Dim ss8 As String
        Dim ctr5 As Integer
        ' If cmds(8) is "e", the pattern is "e%".
        s89 = cmds(8) & "%"
        ' Eight nested subqueries, so tblind(0) through tblind(7) must all be set before this
        ' runs.
        q7 = New OleDbCommand("SELECT * From tblsublabcmds8 WHERE tblsublabcmds8.command like ? and ref in(SELECT tblsublabcmds7.tbl_index From tblsublabcmds7 WHERE tblsublabcmds7.tbl_index like '" & tblind(7) & "' and ref in(SELECT tblsublabcmds6.tbl_index From tblsublabcmds6 WHERE tblsublabcmds6.tbl_index like '" & tblind(6) & "' and ref in(SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & tblind(5) & "' and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "'  and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )))))))) order by tblsublabcmds8.command", con)
        q7.Parameters.AddWithValue("?", s89)
        r7 = q7.ExecuteReader
        While r7.Read
            ctr5 += 1
        End While
        r7.Close()
        ' Zero matches goes to the level-8 placeholder scan; two or more leaves state unchanged.
        If ctr5 = 0 Then
            anglebrac_checkin_ninethlevel()
            Exit Sub
        ElseIf ctr5 >= 2 Then
        ElseIf ctr5 = 1 Then
            ' A single match sets _commandFound here, whether or not the child listing below
            ' runs.
            _commandFound = True
            ' Same query again, because the counting reader r7 was consumed and closed.
            q8 = New OleDb.OleDbCommand("SELECT * From tblsublabcmds8 WHERE tblsublabcmds8.command like ? and ref in(SELECT tblsublabcmds7.tbl_index From tblsublabcmds7 WHERE tblsublabcmds7.tbl_index like '" & tblind(7) & "' and ref in(SELECT tblsublabcmds6.tbl_index From tblsublabcmds6 WHERE tblsublabcmds6.tbl_index like '" & tblind(6) & "' and ref in(SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & tblind(5) & "' and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "'  and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )))))))) order by tblsublabcmds8.command", con)
            q8.Parameters.AddWithValue("?", s89)
            r8 = q8.ExecuteReader
            r8.Read()
            scmds(8) = r8.Item(1)
            tblind(8) = r8.Item(0)

            ' If cmdlevel is above 8, no branch here does anything, so _commandFound stays True
            ' from the single match.
            If r8.Item(7) = False And cmdlevel = 8 Then
            ElseIf r8.Item(7) = True And cmdlevel = 8 Then
                _commandFound = True
                _supportCommands = ""
                ' Reads all of tblsublabcmds9 and keeps the rows whose ref equals tblind(8).
                qs5 = New OleDb.OleDbCommand("SELECT command,ref,commanddesc From tblsublabcmds9 order by tblsublabcmds9.command ", con)
                rs5 = qs5.ExecuteReader
                While rs5.Read
                    If rs5.Item(1) = tblind(8) Then
                        s_command8 = rs5.Item(0)
                        ss8 = IIf(IsDBNull(rs5.Item(2)), "", rs5.Item(2))
                        If s_command8 = "end_cmd" Then
                            s_command8 = "carriage return"
                        End If
                        ' Pads to 40 columns, unlike the 45 used by the two earlier prefix paths.
                        _supportCommands = _supportCommands & vbCrLf & s_command8 & Space(40 - Len(s_command8)) & ss8
                    End If
                End While
                rs5.Close()
            ElseIf r8.Item(7) = False And cmdlevel > 8 Then
            End If
            r8.Close()
        End If
    End Sub
    ''' <summary>
    ''' Placeholder scan for level 8: accepts the first "&lt;" row in tblsublabcmds8 that
    ''' syntaxtblecheck matches against cmds(8).
    ''' </summary>
    Private Sub anglebrac_checkin_ninethlevel()
        Dim cont As Boolean
        Dim qm As String
        Dim f As Integer
        Dim q7 As OleDbCommand
        Dim r7 As OleDbDataReader
        qm = "<%"
        ' Same parent chain as the prefix query for level 8, with "<%" spliced in place of the
        ' typed prefix.
        q7 = New OleDbCommand("SELECT * From tblsublabcmds8 WHERE tblsublabcmds8.command like '" & qm & "' and ref in (SELECT tbl_index From tblsublabcmds7 WHERE tblsublabcmds7.tbl_index like '" & tblind(7) & "' and ref in ( SELECT tblsublabcmds6.tbl_index From tblsublabcmds6 WHERE tblsublabcmds6.tbl_index like '" & tblind(6) & "' and ref in(SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & tblind(5) & "' and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & tblind(4) & "'  and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & tblind(3) & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )))))))) order by tblsublabcmds8.command ", con)
        r7 = q7.ExecuteReader

        While r7.Read
            Dim s7, ss7, ss8, s_command8 As String
            Dim qs5 As OleDb.OleDbCommand
            Dim rs5 As OleDbDataReader

            s7 = r7.Item(1)
            f = 8

            ss7 = cmds(f)
            ' Only a True result from syntaxtblecheck takes the row and sets _commandFound.
            cont = syntaxtblecheck(s7, ss7)

            If cont = True Then
                _commandFound = True
                ' No level exists past 8, so only the cmdlevel = 8 listing is handled; any other
                ' accepted row just sets _commandFound.
                If r7.Item(7) = True And cmdlevel = 8 Then
                    tblind(8) = r7.Item(0)
                    _commandFound = True
                    _supportCommands = ""
                    qs5 = New OleDb.OleDbCommand("SELECT command,ref,commanddesc From tblsublabcmds9 order by tblsublabcmds9.command ", con)
                    rs5 = qs5.ExecuteReader

                    While rs5.Read

                        If rs5.Item(1) = tblind(8) Then
                            s_command8 = rs5.Item(0)
                            ss8 = IIf(IsDBNull(rs5.Item(2)), "", rs5.Item(2))
                            If s_command8 = "end_cmd" Then
                                s_command8 = "carriage return"
                            End If
                            _supportCommands = _supportCommands & vbCrLf & s_command8 & Space(40 - Len(s_command8)) & ss8
                        End If
                    End While
                    rs5.Close()
                    Exit While

                ElseIf r7.Item(7) = False And cmdlevel > 8 Then
                    Exit While
                End If
                Exit While
            End If
        End While
        ' With no accepted row, _commandFound and _supportCommands are left as they were.
        r7.Close()

    End Sub

End Class
