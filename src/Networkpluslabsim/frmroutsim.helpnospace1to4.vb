' Builds the help listing for a partly typed command on a simulated device console. The
' first-level check matches the typed word against tblsublabcmds for the current prompt and
' device. Each deeper check matches the next word in cmds against a child table (tblsublabcmds1,
' 2, 3) whose ref points at the parent row index saved in tblind. When no name matches, it falls
' back to rows beginning with "<". A level either lists its candidates into _supportCommands, when
' cmdlevel equals its depth, or records a single match in scmds and tblind and descends.
' display_listof_commands_atdifflevel then writes the collected lines to txtconsole and clears
' _supportCommands.
Imports System.Data.OleDb
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reads every row of tblsublabcmds1 and keeps only those whose ref column equals tblind(0), so
    ''' tblind(0) must already hold the chosen first-level row index. Each kept row adds a line of
    ''' command plus description, with the command padded to 40 characters. For example, "ping" gets
    ''' Space(36), so its description starts at column 41. Every line is prefixed with vbCrLf, which
    ''' the display routine relies on when splitting.
    ''' </summary>
    Private Sub checkthe_helpcommandin_seclevel()
        Dim str As String
        Dim str1 As String
        Dim com As New OleDbCommand("SELECT command,ref,commanddesc From tblsublabcmds1 order by tblsublabcmds1.command ", con)
        Dim reader As OleDbDataReader = com.ExecuteReader()
        Do While reader.Read
            If reader.Item(1) = tblind(0) Then
                str = reader.Item(0)
                ' A null description becomes an empty string, so str1 always holds text for the
                ' concatenation.
                str1 = IIf(IsDBNull(reader.Item(2)), "", reader.Item(2))
                If str = "end_cmd" Then
                    str = "carriage return"
                End If
                ' Lines accumulate onto whatever _supportCommands already holds; the display
                ' routine is what empties it.
                _supportCommands = _supportCommands & vbCrLf & str & Space(40 - Len(str)) & str1
            End If
        Loop
        reader.Close()
    End Sub
    ''' <summary>
    ''' Writes the collected help lines to the console and reprints the prompt. With strdocmd "do"
    ''' it also re-echoes "do " plus the first typed word and sets doconthlp. Any other value
    ''' reprints the bare prompt and sets cont_help1.
    ''' </summary>
    Private Sub display_listof_commands_atdifflevel(ByVal strdocmd As String)
        Dim str As String
        Dim str1 As String
        Dim strar() As String
        ' A command matched but produced no list lines, so the only help offered is a carriage
        ' return, and spacedisp is cleared. This happens, for example, with a single first-level
        ' match at cmdlevel > 0 whose column 13 is false.
        If _commandFound And _supportCommands = "" Then
            spacedisp = False
            _supportCommands = _supportCommands & vbCrLf & "<carriage return>"
        End If
        If _supportCommands <> "" Then
            ' Every entry was appended with a leading vbCrLf, so strar(0) is empty and entries
            ' start at index 1. For example, vbCrLf & "a" & vbCrLf & "b" splits to {"", "a", "b"}
            ' and is rebuilt as "a" & vbCrLf & "b" with no blank first line.
            strar = Split(_supportCommands, vbCrLf)
            If strar(1) = "end_cmd" Then
                _supportCommands = "<carriage return>"
            Else
                _supportCommands = strar(1)
            End If
            For i As Integer = 2 To UBound(strar)
                str = strar(i)
                ' Only an entry that is exactly "end_cmd" is renamed; padded lines with a
                ' description stay as they are.
                If str = "end_cmd" Then
                    str = "<carriage return>"
                Else
                    str = strar(i)
                End If
                _supportCommands = _supportCommands & vbCrLf & str
            Next
        End If
        str1 = txtconsole.Text & vbCrLf & _supportCommands
        outputdisp = True
        If strdocmd = "do" Then
            str1 = str1 & vbCrLf & device & prompt & "do " & cmds(0)
            doconthlp = True
            cont_help1 = False
        Else
            str1 = str1 & vbCrLf & device & prompt
            doconthlp = False
            cont_help1 = True
        End If
        ' The whole console text is selected and overwritten, so str1 must contain the old text as
        ' well as the new lines.
        txtconsole.SelectionStart = 0
        txtconsole.SelectionLength = Len(txtconsole.Text)
        txtconsole.SelectedText = str1
        ' Queues an Up keystroke for the control that has focus after the text is replaced.
        SendKeys.Send("{UP}")
        ' Emptied so the next help request collects from scratch.
        _supportCommands = ""
    End Sub
    ''' <summary>
    ''' Counts tblsublabcmds rows for the current prompt and device whose command matches cmdtyped
    ''' with LIKE, then branches on the count. Zero matches change nothing, including _commandFound.
    ''' Two or more are listed at cmdlevel 0. Exactly one is recorded in scmds(0) and tblind(0).
    ''' cmdtyped is used as the pattern exactly as given.
    ''' </summary>
    Private Sub checkthe_commandforhelp_infirstlevel_withoutspace(ByVal cmdtyped As String)
        ' OleDb parameters are positional, so the AddWithValue calls must stay in the order of the
        ' ? marks: pattern first, prompt second. dev_used_ind is concatenated into the text.
        Dim com1 As New OleDbCommand("SELECT * From tblsublabcmds WHERE command like ? and commandprompt = ? and ref = " & dev_used_ind & " order by tblsublabcmds.command ", con)
        com1.Parameters.AddWithValue("?", cmdtyped)
        com1.Parameters.AddWithValue("?", prompt)
        Dim reader1 As OleDbDataReader = com1.ExecuteReader()
        Dim supcmdslen As Integer
        ' The reader only moves forward, so this pass just counts; the same query is run again
        ' below when the rows themselves are needed.
        Do While reader1.Read
            supcmdslen = supcmdslen + 1
        Loop
        reader1.Close()
        If supcmdslen <> 0 Then
            If supcmdslen >= 2 Then
                If cmdlevel = 0 Then
                    _commandFound = True
                    Dim com As New OleDbCommand("SELECT * From tblsublabcmds WHERE command like ? and commandprompt = ? and ref = " & dev_used_ind & " order by tblsublabcmds.command ", con)
                    com.Parameters.AddWithValue("?", cmdtyped)
                    com.Parameters.AddWithValue("?", prompt)
                    reader1 = com.ExecuteReader()
                    Do While reader1.Read
                        ' Column 3 is listed as the command name and column 15 as its description.
                        _supportCommands = _supportCommands & vbCrLf & reader1.Item(3) & Space(40 - Len(reader1.Item(3))) & reader1.Item(15)
                    Loop
                    reader1.Close()
                ElseIf cmdlevel > 0 Then
                    If cmds(0) = "ip" Then
                        Dim com As New OleDbCommand("SELECT * From tblsublabcmds WHERE command = 'ip' and commandprompt = ? and ref = " & dev_used_ind & " order by tblsublabcmds.command  ", con)
                        com.Parameters.AddWithValue("?", prompt)
                        Dim reader As OleDbDataReader = com.ExecuteReader()
                        reader.Read()
                        _commandFound = True
                        ' Column 0 is the row index that the child table's ref column refers to.
                        tblind(0) = reader.Item(0)
                        reader.Close()
                        checkthe_commandforhelp_inseclevel_withoutspace()
                    End If
                End If
            ElseIf supcmdslen = 1 Then
                _commandFound = True
                Dim com As New OleDbCommand("SELECT * From tblsublabcmds WHERE command like ? and commandprompt = ? and ref = " & dev_used_ind & " order by tblsublabcmds.command ", con)
                com.Parameters.AddWithValue("?", cmdtyped)
                com.Parameters.AddWithValue("?", prompt)
                reader1 = com.ExecuteReader()
                ' The single match supplies the completed word scmds(0) and the index tblind(0)
                ' that every child query filters on.
                reader1.Read()
                scmds(0) = reader1.Item(3)
                tblind(0) = reader1.Item(0)
                ' Column 13 acts as a flag. When it is true and later words exist (cmdlevel > 0),
                ' _commandFound is cleared and the second level decides. Otherwise the else-if
                ' holds only when cmdlevel is 0 or less, and at 0 the match is listed. A false
                ' flag with cmdlevel > 0 lists nothing and leaves _commandFound True.
                If CBool(reader1.Item(13) = True And cmdlevel > 0) Then
                    _commandFound = False
                    ' Closed before descending, so the next query on con does not run while this
                    ' reader is open.
                    reader1.Close()
                    checkthe_commandforhelp_inseclevel_withoutspace()
                ElseIf Not CBool(reader1.Item(13) = False And cmdlevel > 0) Then
                    If cmdlevel = 0 Then
                        _commandFound = True
                        _supportCommands = _supportCommands & vbCrLf & reader1.Item(3) & Space(40 - Len(reader1.Item(3))) & reader1.Item(15)
                        reader1.Close()
                    End If
                End If
                reader1.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Searches tblsublabcmds1 for children of row tblind(0) on device dev_used_ind whose command
    ''' starts with cmds(1); for example, "add" becomes the pattern "add%". Column 1 is the name, 9
    ''' the description, 7 the descend flag and 0 the row index. No match tries placeholder rows.
    ''' Several are listed at cmdlevel 1. One is stored in scmds(1) and tblind(1).
    ''' </summary>
    Private Sub checkthe_commandforhelp_inseclevel_withoutspace()
        Dim cmdsstr As String = cmds(1) & "%"
        ' tblind(0) and dev_used_ind are written into the SQL text; only the prefix pattern is a
        ' parameter.
        Dim com2 As New OleDbCommand("SELECT * From tblsublabcmds1 WHERE tblsublabcmds1.command like ? and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " ) order by tblsublabcmds1.command ", con)
        com2.Parameters.AddWithValue("?", cmdsstr)
        Dim reader2 As OleDbDataReader = com2.ExecuteReader()
        Dim supcmdslen As Integer
        Do While reader2.Read
            supcmdslen = supcmdslen + 1
        Loop
        reader2.Close()
        If supcmdslen = 0 Then
            ' No child name matched, so the typed word is checked against the "<" rows instead.
            anglebrac_checkin_seclevel_forwithoutspace()
        ElseIf supcmdslen >= 2 Then
            If cmdlevel = 1 Then
                _commandFound = True
                Dim com As New OleDbCommand("SELECT * From tblsublabcmds1 WHERE tblsublabcmds1.command like ? and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " ) order by tblsublabcmds1.command ", con)
                com.Parameters.AddWithValue("?", cmdsstr)
                reader2 = com.ExecuteReader()
                Do While reader2.Read
                    _supportCommands = _supportCommands & vbCrLf & reader2.Item(1) & Space(40 - Len(reader2.Item(1))) & reader2.Item(9)
                Loop
                reader2.Close()
            ElseIf cmdlevel > 1 Then
            End If
        ElseIf supcmdslen = 1 Then
            _commandFound = True
            Dim com As New OleDbCommand("SELECT * From tblsublabcmds1 WHERE tblsublabcmds1.command like ? and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " ) order by tblsublabcmds1.command ", con)
            com.Parameters.AddWithValue("?", cmdsstr)
            reader2 = com.ExecuteReader()
            reader2.Read()
            scmds(1) = reader2.Item(1)
            tblind(1) = reader2.Item(0)
            ' Same decision as the first level, using column 7: descend to the third level when
            ' cmdlevel > 1, and list the match only when cmdlevel is exactly 1.
            If CBool(reader2.Item(7) = True And cmdlevel > 1) Then
                _commandFound = False
                reader2.Close()
                checkthe_commandforhelp_inthirdlevel_withoutspace()
            ElseIf Not CBool(reader2.Item(7) = False And cmdlevel > 1) Then
                If cmdlevel = 1 Then
                    _commandFound = True
                    _supportCommands = _supportCommands & vbCrLf & reader2.Item(1) & Space(40 - Len(reader2.Item(1))) & reader2.Item(9)
                    reader2.Close()
                End If
            End If
            reader2.Close()
        End If
    End Sub
    ''' <summary>
    ''' Scans the children of tblind(0) whose command begins with "&lt;", in command order, and asks
    ''' syntaxtblecheck whether cmds(1) fits each one. _commandFound starts False and turns True
    ''' only when a row is accepted. The first accepted row ends the scan. It is listed at cmdlevel
    ''' 1, or, when column 7 is true and cmdlevel &gt; 1, its index goes to tblind(1) and the third
    ''' level is searched.
    ''' </summary>
    Private Sub anglebrac_checkin_seclevel_forwithoutspace()
        Dim tempstr As String
        Dim angcmdstr1, angcmdstr2 As String
        tempstr = "<%"
        _commandFound = False
        Dim com3 As New OleDbCommand("SELECT * From tblsublabcmds1 WHERE command like '" & tempstr & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " ) order by tblsublabcmds1.command ", con)
        Dim reader3 As OleDbDataReader = com3.ExecuteReader()
        Do While reader3.Read()
            angcmdstr1 = reader3.Item(1)
            angcmdstr2 = cmds(1)
            If syntaxtblecheck(angcmdstr1, angcmdstr2) Then
                _commandFound = True
                If CBool(reader3.Item(7) = True And cmdlevel > 1) Then
                    tblind(1) = reader3.Item(0)
                    _commandFound = False
                    ' Closing before the nested search frees con; Exit Do then leaves the loop so
                    ' the closed reader is not read again.
                    reader3.Close()
                    checkthe_commandforhelp_inthirdlevel_withoutspace()
                    Exit Do
                End If
                If cmdlevel = 1 Then
                    _supportCommands = _supportCommands & vbCrLf & reader3.Item(1) & Space(40 - Len(reader3.Item(1))) & reader3.Item(9)
                End If
                If CBool(reader3.Item(7) = False And cmdlevel > 1) Then
                End If
                ' Any accepted row stops the scan, whether or not it was listed, so later
                ' placeholder rows are never tried.
                Exit Do
            Else
            End If
        Loop
        reader3.Close()
    End Sub
    ''' <summary>
    ''' Repeats the scheme one level down. Rows of tblsublabcmds2 under tblind(1), itself a child of
    ''' tblind(0) on this device, are matched against the prefix cmds(2) &amp; "%". Several matches
    ''' are listed at cmdlevel 2. A single match fills scmds(2) and tblind(2) and may descend. No
    ''' match falls back to the "&lt;" rows.
    ''' </summary>
    Private Sub checkthe_commandforhelp_inthirdlevel_withoutspace()
        Dim cmdsstr As String = cmds(2) & "%"
        ' The query text is built once and reused for the counting pass and the reading pass, so
        ' both apply the same filter.
        Dim qry As String = "SELECT * From tblsublabcmds2 WHERE tblsublabcmds2.command like ? and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )) order by tblsublabcmds2.command "
        Dim com3 As New OleDbCommand(qry, con)
        com3.Parameters.AddWithValue("?", cmdsstr)
        Dim reader3 As OleDbDataReader = com3.ExecuteReader()
        Dim supcmdslen As Integer
        Do While reader3.Read()
            supcmdslen = supcmdslen + 1
        Loop
        reader3.Close()
        If supcmdslen = 0 Then
            anglebrac_checkin_thirdlevel_forwithoutspace()
        ElseIf supcmdslen >= 2 Then
            If cmdlevel = 2 Then
                _commandFound = True
                Dim com As New OleDbCommand(qry, con)
                com.Parameters.AddWithValue("?", cmdsstr)
                reader3 = com.ExecuteReader()
                Do While reader3.Read()
                    _supportCommands = _supportCommands & vbCrLf & reader3.Item(1) & Space(40 - Len(reader3.Item(1))) & reader3.Item(9)
                Loop
                reader3.Close()
            ElseIf cmdlevel > 2 Then
            End If
        ElseIf supcmdslen = 1 Then
            _commandFound = True
            Dim com As New OleDbCommand(qry, con)
            com.Parameters.AddWithValue("?", cmdsstr)
            reader3 = com.ExecuteReader()
            reader3.Read()
            scmds(2) = reader3.Item(1)
            tblind(2) = reader3.Item(0)
            ' Descend when column 7 is true and cmdlevel > 2; list the match only when cmdlevel is
            ' exactly 2.
            If CBool(reader3.Item(7) = True And cmdlevel > 2) Then
                _commandFound = False
                reader3.Close()
                checkthe_commandforhelp_infourthlevel_withoutspace()
            ElseIf Not CBool(reader3.Item(7) = False And cmdlevel > 2) Then
                If cmdlevel = 2 Then
                    _commandFound = True
                    _supportCommands = _supportCommands & vbCrLf & reader3.Item(1) & Space(40 - Len(reader3.Item(1))) & reader3.Item(9)
                    reader3.Close()
                End If
            End If
            reader3.Close()
        End If
    End Sub
    ''' <summary>
    ''' Fallback for the third word. The first row under tblind(1) beginning with "&lt;" that
    ''' syntaxtblecheck accepts for cmds(2) is listed at cmdlevel 2. If that row is flagged in
    ''' column 7 and cmdlevel &gt; 2, it is instead stored in tblind(2) before the fourth-level
    ''' search. _commandFound stays False when no row is accepted.
    ''' </summary>
    Private Sub anglebrac_checkin_thirdlevel_forwithoutspace()
        Dim tempstr As String
        Dim angcmdstr1, angcmdstr2 As String
        tempstr = "<%"
        _commandFound = False
        Dim com3 As New OleDbCommand("SELECT * From tblsublabcmds2 WHERE tblsublabcmds2.command like '" & tempstr & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " )) order by tblsublabcmds2.command ", con)
        Dim reader3 As OleDbDataReader = com3.ExecuteReader()
        Do While reader3.Read()
            angcmdstr1 = reader3.Item(1)
            angcmdstr2 = cmds(2)
            If syntaxtblecheck(angcmdstr1, angcmdstr2) Then
                _commandFound = True
                If CBool(reader3.Item(7) = True And cmdlevel > 2) Then
                    tblind(2) = reader3.Item(0)
                    _commandFound = False
                    reader3.Close()
                    checkthe_commandforhelp_infourthlevel_withoutspace()
                    Exit Do
                End If
                If cmdlevel = 2 Then
                    _supportCommands = _supportCommands & vbCrLf & reader3.Item(1) & Space(40 - Len(reader3.Item(1))) & reader3.Item(9)
                End If
                If CBool(reader3.Item(7) = False And cmdlevel > 2) Then
                End If
                Exit Do
            Else
            End If
        Loop
        reader3.Close()
    End Sub
    ''' <summary>
    ''' Fourth-level search in tblsublabcmds3 under tblind(2), nested through tblind(1) and
    ''' tblind(0), so all three must already be set by the earlier levels. Several matches are
    ''' listed at cmdlevel 3. A single match fills scmds(3) and tblind(3), and when flagged with
    ''' cmdlevel &gt; 3 it passes on to checkthe_commandforhelp_infifthlevel_withoutspace.
    ''' </summary>
    Private Sub checkthe_commandforhelp_infourthlevel_withoutspace()
        Dim cmdsstr As String = cmds(3) & "%"
        Dim qry As String = "SELECT * From tblsublabcmds3 WHERE tblsublabcmds3.command like ? and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " ))) order by tblsublabcmds3.command "
        Dim com3 As New OleDbCommand(qry, con)
        com3.Parameters.AddWithValue("?", cmdsstr)
        Dim reader3 As OleDbDataReader = com3.ExecuteReader()
        Dim supcmdslen As Integer
        Do While reader3.Read()
            supcmdslen = supcmdslen + 1
        Loop
        reader3.Close()
        If supcmdslen = 0 Then
            anglebrac_checkin_fourthlevel_forwithoutspace()
        ElseIf supcmdslen >= 2 Then
            If cmdlevel = 3 Then
                _commandFound = True
                Dim com As New OleDbCommand(qry, con)
                com.Parameters.AddWithValue("?", cmdsstr)
                reader3 = com.ExecuteReader()
                Do While reader3.Read()
                    _supportCommands = _supportCommands & vbCrLf & reader3.Item(1) & Space(40 - Len(reader3.Item(1))) & reader3.Item(9)
                Loop
                reader3.Close()
            ElseIf cmdlevel > 3 Then
            End If
        ElseIf supcmdslen = 1 Then
            _commandFound = True
            Dim com As New OleDbCommand(qry, con)
            com.Parameters.AddWithValue("?", cmdsstr)
            reader3 = com.ExecuteReader()
            reader3.Read()
            scmds(3) = reader3.Item(1)
            tblind(3) = reader3.Item(0)
            ' Column 7 again decides: descend when true and cmdlevel > 3, list only at cmdlevel 3.
            If CBool(reader3.Item(7) = True And cmdlevel > 3) Then
                _commandFound = False
                reader3.Close()
                checkthe_commandforhelp_infifthlevel_withoutspace()
            ElseIf Not CBool(reader3.Item(7) = False And cmdlevel > 3) Then
                If cmdlevel = 3 Then
                    _commandFound = True
                    _supportCommands = _supportCommands & vbCrLf & reader3.Item(1) & Space(40 - Len(reader3.Item(1))) & reader3.Item(9)
                    reader3.Close()
                End If
            End If
            reader3.Close()
        End If
    End Sub
    ''' <summary>
    ''' Fallback for cmds(3) among the tblsublabcmds3 rows under tblind(2) that begin with "&lt;".
    ''' The first row syntaxtblecheck accepts is listed at cmdlevel 3, or, when flagged and cmdlevel
    ''' &gt; 3, is stored in tblind(3) before the fifth-level search.
    ''' </summary>
    Private Sub anglebrac_checkin_fourthlevel_forwithoutspace()
        Dim tempstr As String
        Dim angcmdstr1, angcmdstr2 As String
        tempstr = "<%"
        _commandFound = False
        Dim com3 As New OleDbCommand("SELECT * From tblsublabcmds3 WHERE tblsublabcmds3.command like '" & tempstr & "' and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & tblind(2) & "' and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & tblind(1) & "' and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & tblind(0) & "' and tblsublabcmds.ref = " & dev_used_ind & " ))) order by tblsublabcmds3.command ", con)
        Dim reader3 As OleDbDataReader = com3.ExecuteReader()
        Do While reader3.Read()
            angcmdstr1 = reader3.Item(1)
            angcmdstr2 = cmds(3)
            If syntaxtblecheck(angcmdstr1, angcmdstr2) Then
                _commandFound = True
                If CBool(reader3.Item(7) = True And cmdlevel > 3) Then
                    tblind(3) = reader3.Item(0)
                    _commandFound = False
                    reader3.Close()
                    checkthe_commandforhelp_infifthlevel_withoutspace()
                    Exit Do
                End If
                If cmdlevel = 3 Then
                    _supportCommands = _supportCommands & vbCrLf & reader3.Item(1) & Space(40 - Len(reader3.Item(1))) & reader3.Item(9)
                End If
                If CBool(reader3.Item(7) = False And cmdlevel > 3) Then
                End If
                Exit Do
            Else
            End If
        Loop
        reader3.Close()
    End Sub
End Class
