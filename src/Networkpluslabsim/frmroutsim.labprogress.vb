' Drives the lab-progress display of the router simulator form, using the shared OLE DB connection
' con. On each activation the form reloads the diagram if one is set, then
' proctocheckfor_labcompletion reads the lab's attempt and completion flags, resets or restores
' the per-device step indicators, and on completion fills the progress bar and saves the result.
' The indicators are three parallel control arrays: txtincsteps holds bars whose Tag is
' "device#index", txtlabsteps holds count text whose Tag is the device's step total, and
' lblincsteps holds labels. Shared state such as gintlabind, gintlabcomplete, gblnlabsuccess and
' intlabattemptedcnt decides which branch runs on each activation.
Imports System.Data.OleDb
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every activation, so the progress check repeats each time the user returns to the
    ''' form. The diagram is reloaded first so the step display matches the current lab.
    ''' </summary>
    Private Sub frmroutsim_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If ndgmpath <> "" Then
            proctoloadnetdgm()
        End If
        If blnisfrunning = False Then
            Me.BringToFront()
        End If
        proctoset_txtcontents()
        proctocheckfor_labcompletion()
    End Sub
    Private Sub proctocheckfor_labcompletion()
        Dim cmdlabres As OleDbCommand
        ' Collapses and hides the progress area when no lab is selected (gintlabind = 0), so the
        ' code below only changes the display for a selected lab.
        enabledisablecontrols()
        If gintlabind <> 0 Then
            ' If no answer row of this lab has labsuccess set, nothing has been achieved yet. The
            ' indicators are rebuilt from their defaults and row 5 of the layout is opened to 75
            ' pixels to show them.
            If checkfor_labsuccess() = False Then
                proctoset_defvalues_labprogresstext()
                TableLayoutPanel1.RowStyles(5).SizeType = SizeType.Absolute
                TableLayoutPanel1.RowStyles(5).Height = 75
                Panel1.BorderStyle = BorderStyle.FixedSingle
                lbllabsteps.Visible = True
                butreset.Visible = True
                butnext.Visible = True
                proctoset_txtcontents()
            End If
        End If
        ' The follow-up checks run only when check_labattempted_completed returned False, meaning
        ' it did not itself restore and save a completed lab.
        If check_labattempted_completed() = False Then
            ' gblnlabsuccess is cleared once it is used, so the success update runs once per
            ' raised flag.
            If gblnlabsuccess = True Then
                procto_increment_labprogresstext_forlabsuccess1()
                gblnlabsuccess = False
            End If
            If gintlabind <> 0 Then
                If checkfor_labcompletion() Then
                    ' gintlabcomplete must equal 1, as well as checkfor_labcompletion returning
                    ' True, before the lab is recorded as complete.
                    If gintlabcomplete = 1 Then
                        ProgressBar1.Value = ProgressBar1.Maximum
                        procto_increment_labprogresstext_forcompletion()
                        ' Sets lab_reset to no on every Lab_Exercises row, since this statement
                        ' applies no labind filter.
                        cmdlabres = New OleDbCommand("update Lab_Exercises set lab_reset=no", con)
                        cmdlabres.ExecuteNonQuery()
                        save_labcompleted()
                        ' The console buffers and the attempt counter are cleared after saving, so
                        ' a later attempt starts without the previous commands.
                        strconsoleres1 = ""
                        strtmpuserconsolecommands = ""
                        intlabattemptedcnt = 0
                        txtconsole.Focus()
                    End If
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the answer source type ("gui" or "console") from column 4 of the lab's first
    ''' Lab_Answers row. It then counts rows in the matching answers table whose column 5 is true.
    ''' The indicators are blanked and reloaded through fetch_labsteps only when that count is 0, so
    ''' progress already recorded is left in place.
    ''' </summary>
    Private Sub proctoset_defvalues_labprogresstext()
        Dim i As Integer
        Dim cmdans As OleDbCommand
        Dim reader As OleDbDataReader
        Dim strfilename, strtmp As String
        Dim intcnt As Integer
        strfilename = ""
        strtmp = ""
        intcnt = 0
        cmdans = New OleDbCommand("select * from Lab_Answers where labind=" & gintlabind, con)
        reader = cmdans.ExecuteReader
        ' With no Lab_Answers row, strfilename stays empty and the method does nothing further.
        If reader.HasRows Then
            reader.Read()
            strfilename = reader(4)
        End If
        reader.Close()
        If strfilename <> "" Then
            If strfilename = "gui" Then
                strtmp = "select * from Lab_GUIAnswers where labind=" & gintlabind
            ElseIf strfilename = "console" Then
                strtmp = "select * from LabConsole_Answers where labind=" & gintlabind
            End If
            cmdans = New OleDbCommand(strtmp, con)
            reader = cmdans.ExecuteReader
            While reader.Read
                Dim bln As Boolean
                bln = reader(5)
                If bln = True Then
                    intcnt = intcnt + 1
                End If
            End While
            reader.Close()
            If intcnt = 0 Then
                If txtincsteps Is Nothing = False Then
                    ' The loop runs from 0 to UBound - 1, so the element at the upper bound is not
                    ' touched. txtlabsteps and lblincsteps are indexed with the same i and must be
                    ' at least as long.
                    For i = 0 To UBound(txtincsteps) - 1
                        txtincsteps(i).BackColor = Color.White
                        txtincsteps(i).Width = 10
                        txtincsteps(i).Height = 16
                        txtlabsteps(i).Text = ""
                        txtlabsteps(i).Size = New Size(10, 20)
                        txtlabsteps(i).Visible = False
                        txtincsteps(i).Visible = False
                        lblincsteps(i).Visible = False
                    Next
                End If
                fetch_labsteps()
            End If
        End If
    End Sub
    ''' <summary>
    ''' For each device listed in Lab_Answers, finds the indicators tagged "device#index" and draws
    ''' the one at that index as fully done. The width is 5 pixels plus 3 per step: a step total of
    ''' 4 in txtlabsteps(ind).Tag gives 5 + 12 = 17 pixels and the text "4/4". There is no Exit For,
    ''' so every indicator tagged with the device is updated.
    ''' </summary>
    Private Sub procto_increment_labprogresstext_forcompletion()
        Dim cmdlabext As OleDbCommand
        Dim arrtagvalues() As String
        Dim ind, cnt As Integer
        Dim reader As OleDbDataReader
        Dim strdevname As String
        cmdlabext = New OleDbCommand("select * from Lab_Answers where labind=" & gintlabind, con)
        reader = cmdlabext.ExecuteReader()
        Do While reader.Read()
            strdevname = reader(1)
            For i = 0 To UBound(txtincsteps) - 1
                arrtagvalues = Split(txtincsteps(i).Tag, "#")
                If arrtagvalues(0) = strdevname Then
                    ' The index comes from the tag, not from i, so the tag decides which
                    ' txtlabsteps entry supplies the step total.
                    ind = arrtagvalues(1)
                    cnt = txtlabsteps(ind).Tag
                    Dim size As Integer
                    size = cnt * 3
                    txtincsteps(ind).Width = 5
                    txtincsteps(ind).Width = txtincsteps(ind).Width + size
                    txtincsteps(ind).Height = 16
                    txtincsteps(ind).BackColor = Color.LightGreen

                    cnt = txtlabsteps(ind).Tag
                    txtlabsteps(ind).Text = cnt & "/" & cnt
                End If
            Next
        Loop
        reader.Close()

    End Sub
    ''' <summary>
    ''' Restores partial progress. For each device in Lab_Answers, it finds the first indicator
    ''' tagged with that device and queries the gui or console answers table for that device. Each
    ''' row whose column 5 is true adds 3 pixels to the bar's current width and writes the running
    ''' count. For example, 2 true steps out of 5 on a bar reset to 10 pixels end at 16 pixels with
    ''' the text "2/5". Because the width grows from its current value, the indicators must be reset
    ''' first, as enablecontrolsforlabcompleted does.
    ''' </summary>
    Private Sub procto_increment_labprogresstext_forlabsuccess()
        Dim cmdlabext, cmdts As OleDbCommand
        Dim arrtagvalues() As String
        Dim ind, intcnt As Integer
        Dim reader, reader1 As OleDbDataReader
        Dim strtmp, strdevname, strfilename As String
        strtmp = ""
        cmdlabext = New OleDbCommand("select * from Lab_Answers where labind=" & gintlabind, con)
        reader = cmdlabext.ExecuteReader()
        Do While reader.Read()
            ' The count restarts for each device row, so each indicator shows only its own
            ' device's completed steps.
            intcnt = 0
            strdevname = reader(1)
            strfilename = reader(4)
            For i = 0 To UBound(txtincsteps) - 1
                arrtagvalues = Split(txtincsteps(i).Tag, "#")
                If arrtagvalues(0) = strdevname Then
                    ind = arrtagvalues(1)
                    Dim cnt As Integer = txtlabsteps(ind).Tag
                    If strfilename = "gui" Then
                        strtmp = "select * from Lab_GUIAnswers where devname=? and labind=" & gintlabind
                    ElseIf strfilename = "console" Then
                        strtmp = "select * from LabConsole_Answers where devname=? and labind=" & gintlabind
                    End If
                    cmdts = New OleDbCommand(strtmp, con)
                    ' OLE DB binds ? placeholders by position, so the @devname name is not used
                    ' for matching.
                    cmdts.Parameters.AddWithValue("@devname", strdevname)
                    reader1 = cmdts.ExecuteReader
                    While reader1.Read()
                        Dim bln As Boolean
                        bln = reader1(5)
                        If bln = True Then
                            intcnt = intcnt + 1
                            txtincsteps(ind).Height = 16
                            txtincsteps(ind).BackColor = Color.LightGreen
                            txtincsteps(ind).Width = txtincsteps(ind).Width + 3
                            txtlabsteps(ind).Text = intcnt & "/" & cnt
                        End If
                    End While
                    reader1.Close()
                    ' Only the first indicator matching the device is updated.
                    Exit For
                End If
            Next i
        Loop
        reader.Close()
    End Sub
    Private Sub proctoset_txtcontents()
        ' When startpmt is true, the console is cleared and the intro prompt is inserted at
        ' position 0 through SelectedText. Next is enabled so the user can continue.
        If startpmt = True Then
            filldevin_combobox()
            txtconsole.Text = ""
            txtconsole.SelectionStart = 0
            txtconsole.SelectedText = "The lab simulator is a software-based" + vbNewLine + _
                "tool provided for learning purpose." + vbNewLine + vbNewLine + "      Press ""Enter"" to start"
            If butnext.Enabled = False Then
                butnext.Enabled = True
            End If
            setdefvaluesforroutsim2()
        End If
    End Sub
    ''' <summary>
    ''' Reads last_attempted and lab_completed for the lab. They come from lab_conf when a named
    ''' non-default profile is active, and from Lab_Exercises otherwise. The function returns True
    ''' only when it has redrawn a completed lab itself. When no row is found, both flags stay False
    ''' and it returns False.
    ''' </summary>
    Private Function check_labattempted_completed() As Boolean
        Dim cmdlabsta As OleDbCommand
        Dim reader As OleDbDataReader
        Dim strtmp As String
        Dim blnval, blncom As Boolean
        strtmp = ""
        If gstrlabprofile = "" Then
            strtmp = "select * from Lab_Exercises where labind=" & gintlabind
        ElseIf gstrlabprofile = "DefaultProfile" Then
            strtmp = "select * from Lab_Exercises where labind=" & gintlabind
        ElseIf gstrlabprofile <> "" Then
            Dim iprofind As Integer
            iprofind = fetch_profindex()
            strtmp = "select * from lab_conf where labind=" & gintlabind & " and profind=" & iprofind
        End If
        cmdlabsta = New OleDbCommand(strtmp, con)
        reader = cmdlabsta.ExecuteReader
        If reader.HasRows Then
            reader.Read()
            blnval = reader("last_attempted")
            blncom = reader("lab_completed")
        End If
        reader.Close()
        ' When both flags are set, the lab was finished earlier: the indicators are reset and
        ' drawn as complete. gintlabcomplete is zeroed so the caller's completion branch does not
        ' save again.
        If blnval = True And blncom = True Then
            enablecontrolsforlabcompleted()
            ProgressBar1.Value = ProgressBar1.Maximum
            procto_increment_labprogresstext_forcompletion()
            gblnlabsuccess = False
            gintlabcomplete = 0
            txtconsole.Focus()
            proctoset_txtcontents()
            Return True
        ElseIf blnval = True And blncom = False And intlabattemptedcnt = 0 Then
            enablecontrolsforlabcompleted()
            ' Pending console commands are appended to strconsoleres1 before progress is restored.
            If strtmpuserconsolecommands <> "" Then
                strconsoleres1 = strconsoleres1 + vbNewLine + strtmpuserconsolecommands
            End If
            procto_increment_labprogresstext_forlabsuccess()
            gblnlabsuccess = False
            ' If the restored progress shows the lab is complete, it is saved here and True is
            ' returned, so the caller skips its own completion check.
            If checkfor_labcompletion() = True Then
                If gintlabcomplete = 1 Then
                    ProgressBar1.Value = ProgressBar1.Maximum
                    procto_increment_labprogresstext_forcompletion()
                    gblnlabsuccess = False
                    save_labcompleted()
                    txtconsole.Focus()
                    Return True
                End If

            End If

        End If
    End Function
    ''' <summary>
    ''' Returns the profind of the lab_profconfig row named by gstrlabprofile, or 0 when no row
    ''' matches.
    ''' </summary>
    Private Function fetch_profindex()
        Dim cmdprof As OleDbCommand
        Dim reader As OleDbDataReader
        Dim ipro As Integer
        cmdprof = New OleDbCommand("select * from lab_profconfig where profname=?", con)
        cmdprof.Parameters.AddWithValue("@profname", gstrlabprofile)
        reader = cmdprof.ExecuteReader
        If reader.HasRows Then
            reader.Read()
            ipro = reader("profind")
        End If
        reader.Close()
        Return ipro
    End Function
    ''' <summary>
    ''' Resets every indicator to a hidden, blank, 10-pixel white bar, shows the steps area, reloads
    ''' the steps through fetch_labsteps and counts the attempt in intlabattemptedcnt. The second
    ''' loop uses the bound of txtlabsteps to index txtincsteps and lblincsteps as well, so the
    ''' three arrays are expected to be the same length.
    ''' </summary>
    Private Sub enablecontrolsforlabcompleted()
        For i = 0 To UBound(txtincsteps) - 1                        'reset the earlier steps taken
            txtincsteps(i).BackColor = Color.White
            txtincsteps(i).Width = 10
            txtincsteps(i).Height = 16
        Next
        For i = 0 To UBound(txtlabsteps) - 1
            txtlabsteps(i).Size = New Size(10, 20)
            txtlabsteps(i).Text = ""
            txtlabsteps(i).Visible = False
            txtincsteps(i).Visible = False
            lblincsteps(i).Visible = False
        Next
        proctoset_txtcontents()
        TableLayoutPanel1.RowStyles(5).SizeType = SizeType.Absolute
        TableLayoutPanel1.RowStyles(5).Height = 75
        Panel1.BorderStyle = BorderStyle.FixedSingle
        lbllabsteps.Visible = True
        fetch_labsteps()
        intlabattemptedcnt = intlabattemptedcnt + 1
    End Sub
    Private Sub enabledisablecontrols()
        Dim i As Integer
        ' With no lab selected, rows 4 and 5 of the layout are set to 0 percent so the progress
        ' area takes no space. The indicator arrays are touched only when txtincsteps exists.
        If gintlabind = 0 Then
            lbllabsteps.Visible = False
            TableLayoutPanel1.RowStyles(4).SizeType = SizeType.Percent
            TableLayoutPanel1.RowStyles(4).Height = 0
            TableLayoutPanel1.RowStyles(5).SizeType = SizeType.Percent
            TableLayoutPanel1.RowStyles(5).Height = 0
            strconsoleres1 = ""
            butreset.Visible = False
            If txtincsteps Is Nothing = False Then
                For i = 0 To UBound(txtincsteps) - 1
                    txtincsteps(i).Visible = False
                Next
                For i = 0 To UBound(txtlabsteps) - 1
                    txtlabsteps(i).Visible = False
                Next
                For i = 0 To UBound(lblincsteps) - 1
                    lblincsteps(i).Visible = False
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when at least one Lab_Answers row of the current lab has labsuccess set to yes.
    ''' The query already filters on labsuccess, so every returned row is counted.
    ''' </summary>
    Private Function checkfor_labsuccess() As Boolean
        Dim cmdts As OleDbCommand
        Dim reader As OleDbDataReader
        Dim intcnt As Integer
        intcnt = 0
        cmdts = New OleDbCommand("select labsuccess from Lab_Answers where labind=" & gintlabind & " and labsuccess=yes", con)
        reader = cmdts.ExecuteReader()
        While reader.Read()
            Dim bln As Boolean
            bln = reader(0)
            If bln = True Then
                intcnt = intcnt + 1
            End If
        End While
        reader.Close()
        If intcnt > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
