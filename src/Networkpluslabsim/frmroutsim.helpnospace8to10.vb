' Answers context help for a typed command line at depths eight to ten (words cmds(7) to cmds(9)),
' and loads an exported lab configuration when the export button is clicked. The level-nine and
' level-ten prefix lookups query tables tblsublabcmds8 and tblsublabcmds9, restricted to rows that
' hang under the already chosen row indices in tblind for device dev_used_ind. A prefix with no
' match falls back to the placeholder rows whose command starts with "<". A unique match records
' its index and descends, and several matches are listed as alternatives. All methods share cmds,
' tblind, scmds, cmdlevel, con, _commandFound and _supportCommands, and tblind(0) to tblind(n-1)
' must be filled before level n is queried.
Option Explicit On
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resolves the eighth word cmds(7) against placeholder rows of tblsublabcmds7 under the chosen
    ''' path tblind(0) to tblind(6). Only the first row, in command order, that syntaxtblecheck
    ''' accepts is used. If none is accepted, _commandFound stays False.
    ''' </summary>
    Private Sub anglebrac_checkin_eighthlevel_forwithoutspace()
        Dim anglebracafterspacecmd As String
        Dim st5 As String
        Dim listentry1 As String
        Dim coma8 As OleDb.OleDbCommand
        Dim rea8 As OleDb.OleDbDataReader
        Dim nlc As String

        ' With the % wildcard of OleDb LIKE, "<%" selects only commands that begin with "<".
        anglebracafterspacecmd = "<%"
        ' Cleared first so that a word no row accepts leaves _commandFound False for the caller.
        _commandFound = False
        ' Each nested IN limits a level's ref to the one index already chosen at the level above,
        ' and the innermost subquery anchors the chain to dev_used_ind. These LIKE patterns have
        ' no wildcard, so each is matched against that exact index string.
        st5 = "SELECT * From tblsublabcmds7 WHERE tblsublabcmds7.command like '" & anglebracafterspacecmd & "' " &
           "and ref in(SELECT tblsublabcmds6.tbl_index From tblsublabcmds6 WHERE tblsublabcmds6.tbl_index like '" & CStr(tblind(6)) & "' " &
           "and ref in(SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & CStr(tblind(5)) & "' " &
           "and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & CStr(tblind(4)) & "'  " &
           "and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & CStr(tblind(3)) & "' " &
           "and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & CStr(tblind(2)) & "' " &
           "and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & CStr(tblind(1)) & "' " &
           "and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & CStr(tblind(0)) & "' and tblsublabcmds.ref = " & dev_used_ind & " ))))))) order by tblsublabcmds7.command"

        coma8 = New OleDb.OleDbCommand(st5, con)
        rea8 = coma8.ExecuteReader()
        While rea8.Read()
            ' Column 1 holds the command text that is checked here and printed in the help list.
            nlc = rea8.Item(1)
            listentry1 = cmds(7)
            If syntaxtblecheck(nlc, listentry1) Then
                _commandFound = True
                ' The walk goes deeper only if column 7 is True and the typed line has more words
                ' than this level. _commandFound is cleared so the deeper level alone decides it,
                ' and this reader is closed before the next level queries con.
                If rea8.Item(7) = True And cmdlevel > 7 Then
                    tblind(7) = rea8.Item(0)
                    _commandFound = False
                    rea8.Close()
                    checkthe_commandforhelp_inninethlevel_withoutspace()
                End If
                ' A match is listed only when the line ends at this level. Padding pushes column
                ' 9's text to column 41: a 12-character command gets Space(28), so command text
                ' must stay within 40 characters.
                If cmdlevel = 7 Then
                    _supportCommands = _supportCommands & vbCrLf & rea8.Item(1) & Space(40 - Len(rea8.Item(1))) & rea8.Item(9)
                End If
                ' Stops after the first accepted row, and later rows are ignored.
                Exit While
            End If
        End While
        rea8.Close()


    End Sub
    ''' <summary>
    ''' Prefix-matches the ninth word cmds(8) in tblsublabcmds8 under tblind(0) to tblind(7), then
    ''' branches on the match count. None falls back to placeholder rows, several are listed when
    ''' the line ends here, and exactly one is recorded and may lead on to level ten.
    ''' </summary>
    Private Sub checkthe_commandforhelp_inninethlevel_withoutspace()
        Dim anglebracafterspacecmd As String
        Dim st6 As String
        Dim coma8 As OleDb.OleDbCommand
        Dim rea8 As OleDb.OleDbDataReader
        Dim ct As Integer
        ' The trailing % makes this a prefix match, so "sh" matches every command at this level
        ' that starts with "sh".
        anglebracafterspacecmd = cmds(8) & "%"
        ' The typed word is bound through the ? placeholder while the indices are concatenated.
        ' OleDb binds ? by position, so "@command" only labels the value.
        st6 = "SELECT * From tblsublabcmds8 WHERE tblsublabcmds8.command like ? " &
"and ref in(SELECT tblsublabcmds7.tbl_index From tblsublabcmds7 WHERE tblsublabcmds7.tbl_index like '" & CStr(tblind(7)) & "' " &
"and ref in(SELECT tblsublabcmds6.tbl_index From tblsublabcmds6 WHERE tblsublabcmds6.tbl_index like '" & CStr(tblind(6)) & "' " &
"and ref in(SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & CStr(tblind(5)) & "' " &
   "and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & CStr(tblind(4)) & "'  " &
           "and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & CStr(tblind(3)) & "' " &
           "and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & CStr(tblind(2)) & "' " &
           "and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & CStr(tblind(1)) & "' " &
           "and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & CStr(tblind(0)) & "' and tblsublabcmds.ref = " & dev_used_ind & " )))))))) order by tblsublabcmds8.command "


        coma8 = New OleDb.OleDbCommand(st6, con)
        coma8.Parameters.AddWithValue("@command", anglebracafterspacecmd)
        rea8 = coma8.ExecuteReader()
        ' This first pass only counts the matches. The forward-only reader cannot be rewound, so
        ' each listing branch below runs the same query again.
        While rea8.Read()
            ct = ct + 1
        End While
        rea8.Close()


        ' No command starts with the word, so it is tried as a value for a placeholder argument
        ' instead.
        If ct = 0 Then
            anglebrac_checkin_ninethlevel_forwithoutspace()

        ElseIf ct >= 2 Then

            ' An ambiguous prefix lists every candidate only when the line ends at this level.
            ' Otherwise nothing is recorded and _commandFound is left as it was.
            If cmdlevel = 8 Then
                _commandFound = True
                coma8 = New OleDb.OleDbCommand(st6, con)
                coma8.Parameters.AddWithValue("@command", anglebracafterspacecmd)
                rea8 = coma8.ExecuteReader()
                While rea8.Read()
                    _supportCommands = _supportCommands & vbCrLf & rea8.Item(1) & Space(40 - Len(rea8.Item(1))) & rea8.Item(9)
                End While
                rea8.Close()
            End If

        ElseIf ct = 1 Then
            ' For a unique match, its text and row index are saved in scmds(8) and tblind(8) even
            ' when no help is printed, because the level-ten query needs tblind(8).
            _commandFound = True
            coma8 = New OleDb.OleDbCommand(st6, con)
            coma8.Parameters.AddWithValue("@command", anglebracafterspacecmd)
            rea8 = coma8.ExecuteReader()
            ' Read is not checked, because the count above found exactly one row for the same
            ' query.
            rea8.Read()
            scmds(8) = rea8.Item(1)
            tblind(8) = rea8.Item(0)
            ' The walk descends only when column 7 is True and more words follow. When the line
            ' ends at level 8, the single command is listed instead.
            If rea8.Item(7) = True And cmdlevel > 8 Then
                _commandFound = False
                rea8.Close()
                checkthe_commandforhelp_intenthlevel_withoutspace()
            ElseIf cmdlevel = 8 Then
                _commandFound = True
                _supportCommands = _supportCommands & vbCrLf & rea8.Item(1) & Space(40 - Len(rea8.Item(1))) & rea8.Item(9)
                rea8.Close()
            End If
            rea8.Close()

        End If


    End Sub
    ''' <summary>
    ''' Does the same placeholder lookup as the level-eight method, one level deeper. It matches
    ''' cmds(8) against tblsublabcmds8 rows that begin with "&lt;" under tblind(0) to tblind(7), and
    ''' continues to level ten through tblind(8).
    ''' </summary>
    Private Sub anglebrac_checkin_ninethlevel_forwithoutspace()
        Dim anglebracafterspacecmd As String
        Dim st5 As String
        Dim listentry1 As String
        Dim coma8 As OleDb.OleDbCommand
        Dim rea8 As OleDb.OleDbDataReader
        Dim nlc As String

        anglebracafterspacecmd = "<%"
        _commandFound = False
        ' This chain has one more nested IN than the level-eight query, so it closes with eight
        ' parentheses.
        st5 = "SELECT * From tblsublabcmds8 WHERE tblsublabcmds8.command like '" & anglebracafterspacecmd & "' " &
                          "and ref in (SELECT tbl_index From tblsublabcmds7 WHERE tblsublabcmds7.tbl_index like '" & CStr(tblind(7)) & "' " &
                          "and ref in ( SELECT tblsublabcmds6.tbl_index From tblsublabcmds6 WHERE tblsublabcmds6.tbl_index like '" & CStr(tblind(6)) & "' " &
                          "and ref in(SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & CStr(tblind(5)) & "' " &
                          "and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & CStr(tblind(4)) & "'  " &
                          "and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & CStr(tblind(3)) & "' " &
                          "and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & CStr(tblind(2)) & "' " &
                          "and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & CStr(tblind(1)) & "' " &
                          "and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & CStr(tblind(0)) & "' and tblsublabcmds.ref = " & dev_used_ind & "  )))))))) order by tblsublabcmds8.command "

        coma8 = New OleDb.OleDbCommand(st5, con)
        rea8 = coma8.ExecuteReader()
        While rea8.Read()
            nlc = rea8.Item(1)
            listentry1 = cmds(8)
            If syntaxtblecheck(nlc, listentry1) Then
                _commandFound = True
                ' tblind(8) is stored only when descending. When the line ends here, the matched
                ' row's index is not kept.
                If rea8.Item(7) = True And cmdlevel > 8 Then
                    tblind(8) = rea8.Item(0)
                    _commandFound = False
                    rea8.Close()
                    checkthe_commandforhelp_intenthlevel_withoutspace()
                End If
                If cmdlevel = 8 Then
                    _supportCommands = _supportCommands & vbCrLf & rea8.Item(1) & Space(40 - Len(rea8.Item(1))) & rea8.Item(9)
                End If
                Exit While
            End If
        End While
        rea8.Close()

    End Sub
    ''' <summary>
    ''' Prefix lookup for cmds(9) in tblsublabcmds9 under tblind(0) to tblind(8), using the same
    ''' count-then-requery scheme. This is the deepest level, so a single match never descends and
    ''' tblind(9) and scmds(9) are left untouched.
    ''' </summary>
    Private Sub checkthe_commandforhelp_intenthlevel_withoutspace()
        Dim anglebracafterspacecmd As String
        Dim st6 As String
        Dim coma8 As OleDb.OleDbCommand
        Dim rea8 As OleDb.OleDbDataReader
        Dim ct As Integer
        anglebracafterspacecmd = cmds(9) & "%"
        st6 = "SELECT * From tblsublabcmds9 WHERE tblsublabcmds9.command like ? " &
"and ref in(SELECT tblsublabcmds8.tbl_index From tblsublabcmds8 WHERE tblsublabcmds8.tbl_index like '" & CStr(tblind(8)) & "' " &
"and ref in(SELECT tblsublabcmds7.tbl_index From tblsublabcmds7 WHERE tblsublabcmds7.tbl_index like '" & CStr(tblind(7)) & "' " &
"and ref in(SELECT tblsublabcmds6.tbl_index From tblsublabcmds6 WHERE tblsublabcmds6.tbl_index like '" & CStr(tblind(6)) & "' " &
   "and ref in(SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & CStr(tblind(5)) & "' " &
   "and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & CStr(tblind(4)) & "'  " &
           "and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & CStr(tblind(3)) & "' " &
           "and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & CStr(tblind(2)) & "' " &
           "and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & CStr(tblind(1)) & "' " &
           "and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & CStr(tblind(0)) & "' and tblsublabcmds.ref = " & dev_used_ind & " ))))))))) order by tblsublabcmds9.command "

        coma8 = New OleDb.OleDbCommand(st6, con)
        coma8.Parameters.AddWithValue("@command", anglebracafterspacecmd)
        rea8 = coma8.ExecuteReader()
        While rea8.Read()
            ct = ct + 1

        End While
        rea8.Close()


        ' With zero matches, the word is tried against the placeholder rows of tblsublabcmds9.
        If ct = 0 Then
            anglebrac_checkin_tenthlevel_forwithoutspace()

        ElseIf ct >= 2 Then
            ' Several matches are listed only when the line ends at this level.
            If cmdlevel = 9 Then

                _commandFound = True
                coma8 = New OleDb.OleDbCommand(st6, con)
                coma8.Parameters.AddWithValue("@command", anglebracafterspacecmd)
                rea8 = coma8.ExecuteReader()
                While rea8.Read()
                    _supportCommands = _supportCommands & vbCrLf & rea8.Item(1) & Space(40 - Len(rea8.Item(1))) & rea8.Item(9)
                End While
                rea8.Close()
            End If

        ElseIf ct = 1 Then
            ' A unique match counts as found whatever cmdlevel is, but its help line is added only
            ' at level 9.
            _commandFound = True
            If cmdlevel = 9 Then
                coma8 = New OleDb.OleDbCommand(st6, con)
                coma8.Parameters.AddWithValue("@command", anglebracafterspacecmd)
                rea8 = coma8.ExecuteReader()
                rea8.Read()
                _supportCommands = _supportCommands & vbCrLf & rea8.Item(1) & Space(40 - Len(rea8.Item(1))) & rea8.Item(9)
            End If
            rea8.Close()
        End If


    End Sub
    ''' <summary>
    ''' Placeholder lookup at the deepest level: it checks cmds(9) against tblsublabcmds9 rows
    ''' beginning with "&lt;" and never descends further.
    ''' </summary>
    Private Sub anglebrac_checkin_tenthlevel_forwithoutspace()
        Dim anglebracafterspacecmd As String
        Dim st5 As String
        Dim listentry1 As String
        Dim coma8 As OleDb.OleDbCommand
        Dim rea8 As OleDb.OleDbDataReader
        Dim nlc As String

        anglebracafterspacecmd = "<%"
        _commandFound = False
        st5 = "SELECT * From tblsublabcmds9 WHERE tblsublabcmds9.command like '" & anglebracafterspacecmd & "' " &
           "and ref in(SELECT tblsublabcmds8.tbl_index From tblsublabcmds8 WHERE tblsublabcmds8.tbl_index like '" & CStr(tblind(8)) & "' " &
           "and ref in(SELECT tblsublabcmds7.tbl_index From tblsublabcmds7 WHERE tblsublabcmds7.tbl_index like '" & CStr(tblind(7)) & "' " &
           "and ref in(SELECT tblsublabcmds6.tbl_index From tblsublabcmds6 WHERE tblsublabcmds6.tbl_index like '" & CStr(tblind(6)) & "' " &
           "and ref in(SELECT tblsublabcmds5.tbl_index From tblsublabcmds5 WHERE tblsublabcmds5.tbl_index like '" & CStr(tblind(5)) & "' " &
           "and ref in(SELECT tblsublabcmds4.tbl_index From tblsublabcmds4 WHERE tblsublabcmds4.tbl_index like '" & CStr(tblind(4)) & "'  " &
           "and ref in(SELECT tblsublabcmds3.tbl_index From tblsublabcmds3 WHERE tblsublabcmds3.tbl_index like '" & CStr(tblind(3)) & "' " &
           "and ref in(SELECT tblsublabcmds2.tbl_index From tblsublabcmds2 WHERE tblsublabcmds2.tbl_index  like '" & CStr(tblind(2)) & "' " &
           "and ref in(SELECT tblsublabcmds1.tbl_index  From tblsublabcmds1 WHERE tblsublabcmds1.tbl_index like '" & CStr(tblind(1)) & "' " &
           "and ref in(select tblsublabcmds.tbl_index from tblsublabcmds where tblsublabcmds.tbl_index like '" & CStr(tblind(0)) & "' and tblsublabcmds.ref = " & dev_used_ind & " ))))))))) order by tblsublabcmds9.command "

        coma8 = New OleDb.OleDbCommand(st5, con)
        rea8 = coma8.ExecuteReader()
        While rea8.Read()
            nlc = rea8.Item(1)
            listentry1 = cmds(9)
            If syntaxtblecheck(nlc, listentry1) Then
                _commandFound = True
                ' This method only lists the match and records no row index.
                If cmdlevel = 9 Then
                    _supportCommands = _supportCommands & vbCrLf & rea8.Item(1) & Space(40 - Len(rea8.Item(1))) & rea8.Item(9)
                End If
                Exit While
            End If
        End While
        rea8.Close()


    End Sub
    ''' <summary>
    ''' Loads a chosen exported lab configuration, but only while blnisfrunning is False. Otherwise
    ''' it shows a message asking for the other forms to be closed.
    ''' </summary>
    Private Sub cmdexpfile_Click(sender As System.Object, e As System.EventArgs)
        Dim exp_filepath As String = ""
        Dim progress_val As Integer = 10
        Dim ofset As Integer = 0
        Dim exp_filename As String = ""
        Dim labtype As String
        Dim anfrm As Object

        If blnisfrunning = False Then
            lbllabsteps.Visible = False
            For exp As Integer = 0 To (UBound(txtincsteps) - 1)
                txtincsteps(exp).Visible = False
            Next
            For exp As Integer = 0 To (UBound(txtlabsteps) - 1)
                txtlabsteps(exp).Visible = False
            Next
            exp_filepath = fetch_exported_filename()
            ofset = InStrRev(exp_filepath, "user_conf")
            If ofset > 0 Then
                exp_filename = Mid(exp_filepath, ofset)
            End If
            If exp_filename <> "" Then
                exp_filename = Split(exp_filename, "\")(1)
                exp_filename = Trim(exp_filename)
            End If
            ' For these four lab files, when Modsaveconf reports a previously attempted
            ' configuration, that configuration is restored instead of the chosen file and the
            ' handler ends early.
            If exp_filename = "wsconfig7.exp" Or exp_filename = "wsconfig8.exp" Or exp_filename = "wsconfig9.exp" Or exp_filename = "accpoint_config4.exp" Then
                fetchlabindexfrom_labextable(exp_filename)
                labtype = fetch_labmanual_bookmark()
                Dim last_configfile As String = Modsaveconf.functocheck_labattempted()
                If last_configfile <> "" Then
                    Cursor = Cursors.WaitCursor
                    lastattempted_configfile(last_configfile)
                    Try
                        ' Open forms are reached late-bound through Object, and any exception
                        ' raised while hiding frmlabs is ignored so the restore still completes.
                        For Each anfrm In Application.OpenForms
                            If anfrm.Name = "frmlabs" Then
                                anfrm.hide()
                            End If
                        Next
                    Catch ex As Exception

                    End Try
                    setdefvaluesforroutsim1(labtype)

                    If Me.WindowState = FormWindowState.Maximized Then
                        Me.WindowState = FormWindowState.Normal
                    End If
                    Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
            ' Any other file, or one of the four with no earlier attempt, is loaded in full. An
            ' empty path does nothing.
            If exp_filepath <> "" Then
                expfilepath = exp_filepath
                prev_expfilepath = expfilepath
                ' Row 4 of the layout becomes a 14-pixel strip that shows the progress bar while
                ' loading.
                Me.TableLayoutPanel1.RowStyles(4).SizeType = SizeType.Absolute
                Me.TableLayoutPanel1.RowStyles(4).Height = 14

                Me.ProgressBar1.Visible = True
                Me.ProgressBar1.Minimum = 0
                ' Value starts at 10 and rises by 10 after each stage, reaching 210 after the last
                ' one. Value may not exceed Maximum, so only nine more 10-step stages fit before
                ' setting it raises ArgumentOutOfRangeException.
                Me.ProgressBar1.Maximum = 300
                Me.ProgressBar1.Value = progress_val
                current_configfile = exp_filepath

                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val


                ' The stages run in this fixed order, each called with the same path where it
                ' takes one, and progress is reported only after each stage returns.
                assigntblnameto_variable()
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                clearthetable_entries()
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                insertinto_routervariablestable()
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                delcolumn()
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                openfile(exp_filepath)
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                device_id_populate()
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                fetch_netdesfromfile(exp_filepath)
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                subint_fromfile(exp_filepath)
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                switchmacaddr_fromfile(exp_filepath)
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                devcoordinates_fromfile(exp_filepath)
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                devconntype_fromfile(exp_filepath)
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                ' These calls, up to fetch_netdgmpathfromlabpath, share a single progress step.
                pcipv4prop_fomfile(exp_filepath)
                pcipv4wirelessprop_fromfile(exp_filepath)
                accpointautoconfdhcp_fromfile(exp_filepath)
                accpointstaticip_fromfile(exp_filepath)
                accpointwirelessconf_fromfile(exp_filepath)
                dhcpserverparameters_fromfile(exp_filepath)
                dhcpuserlogin_fromfile(exp_filepath)
                accpointmacfilter_fromfile(exp_filepath)

                fetch_netdgmpathfromlabpath(exp_filepath)

                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val


                fetchthedevusedandind()
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                updateintstatefor_pc()
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val


                populate_arptable()
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                rempcswitchfrom_inttbl()
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                procto_loadethiplist_table()
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                add_sw_riplist()
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                Call addbgp_iptableinfo()
                progress_val = progress_val + 10
                Me.ProgressBar1.Value = progress_val

                ' gblnopenexp is set before checkfor_exportedfile runs, so that call already sees
                ' it True.
                gblnopenexp = True
                checkfor_exportedfile(exp_filepath)
                ' The console output state is reset before the diagram loads: the display flags
                ' are cleared, the buffer is emptied and response is set to "nill".
                outputdisp = False
                buffer1 = ""
                response = "nill"
                moredisp = False
                exp_filepath = ""
                proctoloadnetdgm()
                txtconsole.Focus()
                Me.ProgressBar1.Visible = False
                ' Row 4 collapses back to zero percent once the bar is hidden.
                Me.TableLayoutPanel1.RowStyles(4).SizeType = SizeType.Percent
                Me.TableLayoutPanel1.RowStyles(4).Height = 0
            End If
        Else
            MsgBox("Please close all the opened forms")
        End If
    End Sub

End Class
