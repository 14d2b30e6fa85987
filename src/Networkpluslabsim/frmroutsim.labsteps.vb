' Builds and updates the lab progress strip of the router simulator form, and checks lab
' completion against answer tables in an OLE DB database. At load, create_labprogresstextboxes
' makes ten hidden sets of controls in Panel1. fetch_labsteps or fetch_labsteps1 then fills one
' set for each device of the current lab (gintlabind). Each set keeps its step total in the step
' label's Tag and a "device#index" key in the textbox Tag. checkfor_labcompletion calls the
' console or GUI checker for deviceused, which marks answers in the database and redraws that
' device's "done/total" text and bar, then compares success counts across devices. The Load and
' FormClosing handlers set up and reset the shared globals these routines read.
Imports System.Data.OleDb
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    'Function to fetch the lab steps information for each of the lab. 
    Private Sub fetch_labsteps()
        Dim strcommand As String = ""
        Dim intnumsteps, intincsteps As Integer
        Dim strlabtype, strdevname As String
        Dim dbsteps, dbmcommandsteps, dbmguicommandsteps As OleDbDataReader
        Dim intcompsteps As Integer = 0
        Dim tag As Integer = 0
        Dim cmdsteps As OleDbCommand

        ' Each Lab_Answers row of the current lab is one device, and its place in the read order
        ' becomes the index of the progress controls it gets. Only indexes 0 to 9 hold controls,
        ' so only the first ten devices have a set.
        cmdsteps = New OleDbCommand("select devname,labtype from Lab_Answers where " & _
                                  "labind=" & gintlabind, con)
        dbsteps = cmdsteps.ExecuteReader()
        Do While dbsteps.Read()
            intnumsteps = 0
            strdevname = dbsteps(0)
            strlabtype = dbsteps(1)
            functoret_numberofsteps_foradevice(strdevname, strlabtype)  'Function call to return the number of steps in the lab for a device.

            ' The lab type chooses the table to count: each Lab_GUIAnswers row, or each
            ' LabConsole_Answers command row, for this device is one step.
            if strlabtype = "gui" then
                strcommand = "select * from Lab_GUIAnswers where " & _
                "devname=? and labind=" & gintlabind
            ElseIf strlabtype = "console" Then
                strcommand = "select command from LabConsole_Answers where " & _
              "devname=? and labind=" & gintlabind
            End If
            Dim cmdguisteps As OleDbCommand = New OleDbCommand(strcommand, con)
            ' OLE DB binds ? placeholders by position, so this single parameter fills devname.
            cmdguisteps.Parameters.AddWithValue("?", strdevname)
            dbmguicommandsteps = cmdguisteps.ExecuteReader()
            Do While dbmguicommandsteps.Read()
                intnumsteps += 1
            Loop
            dbmguicommandsteps.Close()

            ' Progress starts at zero done, so a device with 4 answer rows shows "0/4". The total
            ' also goes into Tag so the checkers can rebuild this text later.
            txtlabsteps(intcompsteps).Text = "0/" & intnumsteps
            lblincsteps(intcompsteps).Visible = True
            lblincsteps(intcompsteps).Text = strdevname & ":"
            ' The "device#index" key is what proctocheck_eachguicommands and
            ' update_lab_consoleanswers_table split on "#" to find a device's controls. The index
            ' equals the array position because tag and intcompsteps always advance together.
            txtincsteps(tag).Tag = strdevname & "#" & tag
            txtlabsteps(intcompsteps).Tag = intnumsteps

            ' The first set starts 2 pixels right of lbllabsteps. Each later set starts 10 pixels
            ' right of the previous step label, so the strip grows left to right in read order.
            If tag = 0 Then
                lblincsteps(tag).Left = lbllabsteps.Width + lbllabsteps.Left + 2
                lblincsteps(tag).Top = 16
                txtlabsteps(tag).Top = 16
                txtlabsteps(tag).Left = lblincsteps(tag).Left + lblincsteps(tag).Width + 2
                txtincsteps(tag).Top = 28
                txtincsteps(tag).Left = txtlabsteps(tag).Left
            Else
                txtlabsteps(tag).Top = 16
                lblincsteps(tag).Top = 16
                lblincsteps(tag).Left = txtlabsteps(tag - 1).Left + txtlabsteps(tag - 1).Width + 10
                txtlabsteps(tag).Left = lblincsteps(tag).Left + lblincsteps(tag).Width + 2
                txtincsteps(tag).Top = 28
                txtincsteps(tag).Left = txtlabsteps(tag).Left
            End If
            txtlabsteps(intcompsteps).Visible = True
            intcompsteps += 1
            tag += 1
        Loop
        dbsteps.Close()
    End Sub

    'Function to fetch the lab steps information for each of the lab. 
    Private Sub fetch_labsteps1()
        Dim strcommand As String = ""
        Dim intnumsteps, intincsteps As Integer
        Dim strlabtype, strdevname As String
        Dim stringtoput As String = ""
        Dim dbsteps, dbmcommandsteps, dbmguicommandsteps As OleDbDataReader
        Dim intcompsteps As Integer = 0
        Dim tag As Integer = 0
        Dim cmdsteps As OleDbCommand

        ' This routine fills the same controls as fetch_labsteps, but the step label lists every
        ' step number instead of a count, and the first set starts at fixed column 134.
        cmdsteps = New OleDbCommand("select devname,labtype from Lab_Answers where " & _
                                  "labind=" & gintlabind, con)
        dbsteps = cmdsteps.ExecuteReader()
        Do While dbsteps.Read()
            intnumsteps = 0
            stringtoput = ""
            strdevname = dbsteps(0)
            strlabtype = dbsteps(1)
            functoret_numberofsteps_foradevice(strdevname, strlabtype)  'Function call to return the number of steps in the lab for a device.

            If strlabtype = "gui" Then
                strcommand = "select * from Lab_GUIAnswers where " & _
                "devname=? and labind=" & gintlabind
            ElseIf strlabtype = "console" Then
                strcommand = "select command from LabConsole_Answers where " & _
                "devname=? and labind=" & gintlabind
            End If
            Dim cmdguisteps As OleDbCommand = New OleDbCommand(strcommand, con)
            cmdguisteps.Parameters.AddWithValue("?", strdevname)
            dbmguicommandsteps = cmdguisteps.ExecuteReader()
            ' The label text is rewritten on each row, so after the loop it holds the whole run of
            ' numbers, each followed by five spaces: three rows give "1     2     3     ". With
            ' zero rows the label text is not touched.
            Do While dbmguicommandsteps.Read()
                intnumsteps += 1
                If intnumsteps = 1 Then
                    stringtoput = intnumsteps & Space(5)
                Else
                    stringtoput &= intnumsteps & Space(5)
                End If
                txtlabsteps(intcompsteps).Text = stringtoput
                Dim intwidth As Integer = txtlabsteps(intcompsteps).Width
            Loop
            dbmguicommandsteps.Close()

            lblincsteps(intcompsteps).Visible = True
            lblincsteps(intcompsteps).Text = strdevname & ":"
            ' This routine also makes the progress textbox visible.
            txtincsteps(tag).Visible = True
            txtincsteps(tag).Tag = strdevname & "#" & tag
            If tag = 0 Then
                lblincsteps(tag).Left = 134
                lblincsteps(tag).Top = 5
                txtlabsteps(tag).Top = 3
                txtlabsteps(tag).Left = lblincsteps(tag).Left + lblincsteps(tag).Width + 2
                txtincsteps(tag).Top = 28
                txtincsteps(tag).Left = txtlabsteps(tag).Left
            Else
                txtlabsteps(tag).Top = 3
                lblincsteps(tag).Top = 5
                ' A later set starts 2 pixels right of the previous step label.
                lblincsteps(tag).Left = txtlabsteps(tag - 1).Left + txtlabsteps(tag - 1).Width + 2
                txtlabsteps(tag).Left = lblincsteps(tag).Left + lblincsteps(tag).Width + 2
                txtincsteps(tag).Top = 28
                ' This sum (previous label end + 2 + this device label width + 2) is the same
                ' value as txtlabsteps(tag).Left, so the textbox sits under this set's step label.
                txtincsteps(tag).Left = txtlabsteps(tag - 1).Left + txtlabsteps(tag - 1).Width + 2 + lblincsteps(tag).Width + 2
            End If
            txtlabsteps(intcompsteps).Visible = True
            intcompsteps += 1
            tag += 1
        Loop

        dbsteps.Close()
    End Sub

    'Function which returns the number of steps in the lab for a device based on the lab type.
    Private Function functoret_numberofsteps_foradevice(strtmpdevname As String,
                                                strlabtype As String) As Integer

        ' Returns the number of rows in the device's answer table for the given lab type, or 0
        ' when there are none.
        Dim strcommand As String = ""
        Dim dbsteps As OleDbDataReader
        Dim intnumsteps As Integer
        'This part of the code is to get the number of steps i.e GUI things to be done for the lab

        If strlabtype = "gui" Then
            strcommand = "select * from Lab_GUIAnswers where " & _
            "devname=? and labind=" & gintlabind
        ElseIf strlabtype = "console" Then
            strcommand = "select command from LabConsole_Answers where " & _
          "devname=? and labind=" & gintlabind
        End If
        Dim cmdsteps As OleDbCommand = New OleDbCommand(strcommand, con)
        ' If() turns a Nothing device name into an empty string before it is bound.
        cmdsteps.Parameters.AddWithValue("?", If(strtmpdevname, ""))
        dbsteps = cmdsteps.ExecuteReader()
        Do While dbsteps.Read()
            intnumsteps += 1
        Loop
        dbsteps.Close()
        Return intnumsteps
    End Function

    'Procedure to check 
    Private Function checkfor_labcompletion() As Boolean

        ' The matching checker first updates the answer tables for deviceused, and only then are
        ' the lab-wide Lab_Answers counts read. The count of labsuccess rows below therefore sees
        ' any update the console checker has just written.
        Dim returnboolean As Boolean = False
        Dim cmdlabcomp As OleDbCommand
        Dim dblabcomp As OleDbDataReader
        Dim strlabtypetocheck As String = ""

        cmdlabcomp = New OleDbCommand("select * from Lab_Answers where labind=" & gintlabind & " and devname=?", con)
        cmdlabcomp.Parameters.AddWithValue("?", If(deviceused, ""))
        dblabcomp = cmdlabcomp.ExecuteReader()

        If dblabcomp.HasRows Then
            dblabcomp.Read()
            ' Column index 4 of the first matching row is taken as the lab type. With no row it
            ' stays empty, and neither checker runs.
            strlabtypetocheck = dblabcomp(4)
        End If
        dblabcomp.Close()

        If strlabtypetocheck = "console" Then
            proctocheck_consolecommands()
        ElseIf strlabtypetocheck = "gui" Then
            proctocheck_eachguicommands()
        End If

        Dim cmdlname As OleDbCommand
        Dim dblname As OleDbDataReader
        Dim intnumofcommands, intcommandsdonebyuser As Integer

        cmdlname = New OleDbCommand("select count(*) from Lab_Answers where labind=" & gintlabind, con)
        dblname = cmdlname.ExecuteReader()

        If dblname.HasRows Then
            dblname.Read()
            intnumofcommands = dblname(0)
        End If
        dblname.Close()

        ' labsuccess=yes compares with the Access Yes value, so a device counts as done only after
        ' its flag has been set.
        cmdlname = New OleDbCommand("select count(*) from Lab_Answers where labind=" & gintlabind & " and labsuccess=yes", con)
        dblname = cmdlname.ExecuteReader()

        If dblname.HasRows Then
            dblname.Read()
            intcommandsdonebyuser = dblname(0)
        End If
        dblname.Close()

        ' The lab is complete only when at least one device succeeded and all did. For example, 3
        ' rows with 3 successes returns True, 3 with 2 returns False, and a lab with no rows
        ' returns False because both counts are 0. Each True result adds one to gintlabcomplete,
        ' including repeated calls after completion.
        If intcommandsdonebyuser <> 0 Then
            If intnumofcommands = intcommandsdonebyuser Then
                returnboolean = True
                gintlabcomplete += 1
            End If
        End If
        Return returnboolean

    End Function

    'Procedure to check for the completeness of GUI portion
    Private Sub proctocheck_eachguicommands()
        Dim dbguicommand As OleDbDataReader
        Dim cmdgui As OleDbCommand
        Dim strsplitr() As String
        Dim tag As Integer
        Dim ctr, numofguisteps, guicomplstepscount, totalguicommands As Integer

        ' The loop stops at UBound-1 because create_labprogresstextboxes leaves an empty last
        ' slot; with ten sets this covers indexes 0 to 9.
        totalguicommands = UBound(txtincsteps) - 1
        For ctr = 0 To totalguicommands
            strsplitr = Split(txtincsteps(ctr).Tag, "#")
            ' A tag without "#", such as that of an unfilled set, splits into a single part and is
            ' skipped.
            If UBound(strsplitr) > 0 Then
                tag = strsplitr(1)
                If strsplitr(0) = deviceused Then
                    ' The device's bar is reset to a white 5-pixel box before recounting, so its
                    ' final width depends only on the rows counted below.
                    txtincsteps(ctr).BackColor = Color.White
                    txtincsteps(ctr).Width = 5
                    txtincsteps(ctr).Height = 16
                    Exit For
                End If
            End If
        Next

        cmdgui = New OleDbCommand("select * from Lab_GUIAnswers where labind=" & gintlabind & " and devname=?", con)
        cmdgui.Parameters.AddWithValue("?", If(deviceused, ""))
        dbguicommand = cmdgui.ExecuteReader
        Do While dbguicommand.Read()
            ' Only rows whose column index 5 is true redraw the bar, and each such row adds 3
            ' pixels. With two such rows the box ends 5+3+3 = 11 pixels wide.
            If dbguicommand(5) Then
                totalguicommands = UBound(txtincsteps) - 1
                For ctr = 0 To totalguicommands
                    strsplitr = Split(txtincsteps(ctr).Tag, "#")
                    If strsplitr(0) = deviceused Then
                        tag = strsplitr(1)
                        numofguisteps = txtlabsteps(ctr).Tag
                        Exit For
                    End If
                Next
                ' The done count comes from a separate query of labsuccess=yes rows. numofguisteps
                ' is the total that the fetch routine stored in the step label's Tag.
                guicomplstepscount = functoret_numberofsteps_forgui()
                txtlabsteps(tag).Text = guicomplstepscount & "/" & numofguisteps
                txtincsteps(tag).Width = txtincsteps(tag).Width + 3
                txtincsteps(tag).Height = 16
                txtincsteps(tag).BackColor = Color.LightGreen
            End If
        Loop
        dbguicommand.Close()
    End Sub

    Private Sub displaymessage_forlabcompletion()
    End Sub

    'Procdure to compare the strings typed by the user with the ones stored in the database.
    Private Sub proctocheck_consolecommands()
        Dim cmdconsole As OleDbCommand
        Dim dbconsole As OleDbDataReader
        Dim dbcommand As String
        Dim strsplitr() As String
        Dim tag As Integer
        Dim strtmpuppercmdtoverify As String
        Dim blncommplet As Boolean
        Dim strconsolecmdstypedbyuser As String
        Dim introwcount, intstepscount, intverifycount, intnumofresults As Integer
        Dim dblabcomp As OleDbDataReader
        Dim blnlabsuccessyorn As Boolean


        ' intstepscount counts the stored commands and intverifycount counts those found in the
        ' user's console text. The lab-level success update below runs only when the two are
        ' equal.
        intstepscount = 0
        intverifycount = 0

        cmdconsole = New OleDbCommand("select * from LabConsole_Answers where labind=" & gintlabind & " and devname=?", con)
        cmdconsole.Parameters.AddWithValue("?", If(deviceused, ""))
        dbconsole = cmdconsole.ExecuteReader()

        Do While dbconsole.Read()
            blncommplet = False
            dbcommand = dbconsole(1)                                            'holds the command stored in the table.
            strconsolecmdstypedbyuser = dbcommand
            strtmpuppercmdtoverify = dbconsole(2)                               'Holds the corresponding uppercase vrsn of the command stored in the table.
            ' For example, a prompt P, an uppercase form U and a command c give "PUc", which is
            ' compared, ignoring case, with each trimmed typed line.
            dbcommand = CStr(dbconsole(3)) & strtmpuppercmdtoverify & dbcommand 'Holds the prompt + the uppercase command + command, to make one string to compare with user entered commands.
            strsplitr = Split(strconsoleres1, vbCrLf)                           'Split the user input stringed by enter based on enter key (\r\n) and store in an array.
            ' Looping only to UBound-1 skips the text after the last CRLF, so only lines ended
            ' with Enter are checked. With "a", CRLF, "b", CRLF, "c", only a and b are compared.
            intnumofresults = UBound(strsplitr) - 1                      'Get the number of lines typed by the user.
            For introwcount = 0 To intnumofresults
                strtmpuppercmdtoverify = strsplitr(introwcount)
                strtmpuppercmdtoverify = Trim(strtmpuppercmdtoverify)
                If UCase(dbcommand) = UCase(strtmpuppercmdtoverify) Then
                    blncommplet = True
                    ' The bare command, without the prompt, is passed so the update can find the
                    ' row by its command column. Exit For stops at the first matching line, so
                    ' each stored row is counted at most once.
                    update_lab_consoleanswers_table(strconsolecmdstypedbyuser)  'Function call to update the lab answers to true if user has provided, if the values are already updated then leave the function.
                    intverifycount += 1
                    Exit For
                End If
            Next
            intstepscount += 1
        Loop
        dbconsole.Close()

        ' Equal counts mean every stored command for the device was found in the typed text.
        If blncommplet = True And intstepscount = intverifycount Then 'Check if all the commands stored in the table has been checked to proccedd to check for lab succes or failure
            'If by chance the user does not type the last cmd which successfully completes the lab. 
            cmdconsole = New OleDbCommand("select labsuccess from Lab_Answers where labind=" & gintlabind & " and devname=? and labtype='console'", con)
            cmdconsole.Parameters.AddWithValue("?", If(deviceused, ""))
            dbconsole = cmdconsole.ExecuteReader()
            If dbconsole.HasRows Then
                dbconsole.Read()
                blnlabsuccessyorn = dbconsole(0)
            End If
            dbconsole.Close()
            ' labsuccess is written only when it is not yet set, so gblnlabsuccess is raised on
            ' the first successful check rather than on every later one.
            If blnlabsuccessyorn = False Then
                gblnlabsuccess = True
                Dim cmdupdatelabansw As OleDbCommand = New OleDbCommand("update Lab_Answers set labsuccess=yes where labind=" & gintlabind & " and devname=? and labtype='console'", con)
                cmdupdatelabansw.Parameters.AddWithValue("?", If(deviceused, ""))
                cmdupdatelabansw.ExecuteNonQuery()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks one console command as answered for deviceused. Only on its first marking does it
    ''' redraw that device's progress text and bar, so retyping a command neither updates the row
    ''' again nor widens the bar.
    ''' </summary>
    Private Sub update_lab_consoleanswers_table(strcmdtyped As String)
        Dim strtmpquery As String
        Dim intnumsteps, intincsteps, intcompsteps, tag As Integer
        Dim cmdlabconsolanswers As OleDbCommand
        Dim dblabconsolansw As OleDbDataReader
        Dim blnuseransw As Boolean
        Dim strsplitr() As String

        strtmpquery = "select * from LabConsole_Answers where command=? and labind=" & gintlabind _
          & " and devname=?"
        cmdlabconsolanswers = New OleDbCommand(strtmpquery, con)
        ' Parameters are added in the order of the ? marks: the command first, then the device
        ' name.
        cmdlabconsolanswers.Parameters.AddWithValue("?", If(strcmdtyped, ""))
        cmdlabconsolanswers.Parameters.AddWithValue("?", If(deviceused, ""))
        dblabconsolansw = cmdlabconsolanswers.ExecuteReader()
        dblabconsolansw.Read()
        ' Column index 5 of the matched row decides whether the update and redraw run.
        blnuseransw = dblabconsolansw(5)
        dblabconsolansw.Close()
        If blnuseransw = False Then
            strtmpquery = "update LabConsole_Answers set userans=yes where command=? and labind=" & gintlabind _
                & " and devname=?"
            Dim cmdlabconsolupdateansw As OleDbCommand = New OleDbCommand(strtmpquery, con)
            cmdlabconsolupdateansw.Parameters.AddWithValue("?", If(strcmdtyped, ""))
            cmdlabconsolupdateansw.Parameters.AddWithValue("?", If(deviceused, ""))
            cmdlabconsolupdateansw.ExecuteNonQuery()

            'The code below is to update the labstepscount.
            For tag = 0 To UBound(txtincsteps) - 1
                strsplitr = Split(txtincsteps(tag).Tag, "#")
                If strsplitr(0) = deviceused Then
                    ' The number after "#" is the control array position written by the fetch
                    ' routine, so it selects both the step label and the textbox to update.
                    intincsteps = strsplitr(1)      'Contains the textbox index to update the lab steps.
                    intnumsteps = txtlabsteps(tag).Tag  'Contains the total number of steps for the lab.
                    Exit For
                End If
            Next
            ' For example, after the second of four commands is answered there are 2 userans=yes
            ' rows and the label reads "2/4". The bar grows 3 pixels for each newly answered
            ' command.
            intcompsteps = functoret_numberofsteps()
            txtlabsteps(intincsteps).Text = intcompsteps & "/" & intnumsteps
            txtincsteps(intincsteps).Width = txtincsteps(intincsteps).Width + 3
            txtincsteps(intincsteps).Height = 16
            txtincsteps(intincsteps).BackColor = Color.LightGreen
        End If
    End Sub

    'Function which returns the count of GUI steps completed by the user.
    Private Function functoret_numberofsteps_forgui() As Integer
        Dim dbguicommands As OleDbDataReader
        Dim intstepscount As Integer
        ' Counts Lab_GUIAnswers rows for deviceused in the current lab that have labsuccess set.
        ' This is the done part of the GUI progress text.
        Dim cmdguicommands As OleDbCommand = New OleDbCommand("select * from Lab_GUIAnswers where labsuccess = yes " & _
                                                        "and labind=" & gintlabind & " and devname=?", con)
        cmdguicommands.Parameters.AddWithValue("?", If(deviceused, ""))
        dbguicommands = cmdguicommands.ExecuteReader()
        Do While dbguicommands.Read()
            intstepscount += 1
        Loop
        dbguicommands.Close()
        Return intstepscount
    End Function

    ''' <summary>
    ''' Counts console commands for deviceused in the current lab whose userans flag is set, giving
    ''' the done part of the console progress text.
    ''' </summary>
    Private Function functoret_numberofsteps() As Integer
        Dim dbconsolecommands As OleDbDataReader
        Dim intstepscount As Integer
        Dim cmdconsolecommands As OleDbCommand = New OleDbCommand("select * from LabConsole_Answers where userans=yes " & _
                                                        "and labind=" & gintlabind & " and devname=?", con)
        cmdconsolecommands.Parameters.AddWithValue("?", If(deviceused, ""))
        dbconsolecommands = cmdconsolecommands.ExecuteReader()
        Do While dbconsolecommands.Read()
            intstepscount += 1
        Loop
        dbconsolecommands.Close()
        Return intstepscount
    End Function

    'Function to get the routername to update the command to configure router name.
    Private Function functo_rethostname() As String
        ' Reads the HostName row of the table named by rvblestble and scans its device columns for
        ' a value equal to device. It returns that value, or Nothing when no column matches.
        Dim resdb As OleDbDataReader
        Dim cmd As OleDbCommand
        Dim intfieldcount, intcount As Integer
        cmd = New OleDbCommand("select * from " & rvblestble & " where Config_Variable = 'HostName'", con)
        resdb = cmd.ExecuteReader()
        Dim hostnm As String
        resdb.Read()
        intfieldcount = resdb.FieldCount
        ' In routervariables every column after the first is a device. In other tables devices sit
        ' in even columns from 2, so with 7 fields columns 2, 4 and 6 are checked.
        If rvblestble = "routervariables" Then
            For intcount = 1 To intfieldcount - 1
                If resdb(intcount) = device Then
                    hostnm = resdb(intcount)
                    Exit For
                End If
            Next
        Else
            For intcount = 2 To intfieldcount - 1 Step 2
                If resdb(intcount) = device Then
                    hostnm = resdb(intcount)
                    Exit For
                End If
            Next
        End If
        resdb.Close()
        Return hostnm
    End Function

    'Procedure to close the popup error message window.
    Private Sub frmroutsim_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim blncancel As Boolean

        ' Settings and completed labs are saved before the close decision, so they are written
        ' even when the close is cancelled below.
        If mnulabmanual = True Then
            saveform_settingstoregistry()
        End If
        Call save_labcompleted()

        frm_load_labs = False
        from_exlabs = False
        blncancel = e.Cancel
        ' Only a user close is checked. When blnisfrunning is set the close is cancelled with a
        ' message; other close reasons keep whatever e.Cancel already held.
        If e.CloseReason = CloseReason.UserClosing Then
            If blnisfrunning = False Then
                blncancel = False
                ' Outside manual mode the lab globals are reset and the main form is shown again
                ' as this form closes.
                If mnulabmanual = False Then
                    procto_make_control_invisible()
                    frmnetsimmain.Show()
                End If
            Else
                MsgBox("Please close all the opened forms before exiting the main window")
                blncancel = True
            End If
        End If
        e.Cancel = blncancel

    End Sub

    ''' <summary>
    ''' Resets the shared lab-session globals (lab indexes, counters, success flag and captured
    ''' console text) to their starting values; it changes no control.
    ''' </summary>
    Private Sub procto_make_control_invisible()
        prev_expfilepath = ""
        gblnopenexp = False
        intlabattemptedcnt = 0
        gintlabcomplete = 0
        gintlabind = 0
        gintprevlabind = 0
        gblnlabsuccess = False
        strconsoleres1 = ""
    End Sub

    'Procedure to save the lab to open it directly from where it has last opened.
    Private Sub save_lastattemptedlab()
        ' All labs are cleared first and then the current one is set, so only the current lab's
        ' rows end up marked. Reversing the two statements would clear the new mark.
        Dim cmdupdatelastattempted As OleDbCommand = New OleDbCommand("update Lab_Exercises set last_attempted=No", con)
        cmdupdatelastattempted.ExecuteNonQuery()
        cmdupdatelastattempted = New OleDbCommand("update Lab_Exercises set last_attempted=yes where labind=" & gintlabind, con)
        cmdupdatelastattempted.ExecuteNonQuery()
    End Sub


    ''' <summary>
    ''' Prepares the form: restores settings, loads background tables, writes the start message into
    ''' txtconsole, fills the device list, resets lab globals and hides the lab controls. It creates
    ''' the progress control sets last; the fetch and check routines index into them, so they must
    ''' exist before those routines run.
    ''' </summary>
    Private Sub frmroutsim_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call proctorestore_formsettings()
        Call proctosetdeftblnametovariable()
        Call disp_datetime()
        Call disp_defnetdes() 'Function to disp the netdesc
        ndgmpath = App_path() & "\certsim.jpg"
        expfilepath = "\certsim.exp"
        prev_expfilepath = expfilepath
        appbegin = True
        Call add_bgtableinfo()  'Function call to add the background information like devicetypes and the interfaces for those in a table
        Call set_defaultcondtotable()
        Call insertpcmacaddr()
        prompt = ":"
        prompt1 = device & ":"
        txtconsole.SelectionStart = 0
        txtconsole.SelectedText = "The lab simulator is a software-based tool provided for learning purpose." & vbCrLf & vbCrLf & "      Press ""Enter"" to start"
        txtconsole.Focus()
        startpmt = True
        gblnopenexp = False
        Call set_truefalse_variables()
        ProgressBar1.Visible = False
        ' SendKeys sends End to the focused console, moving the caret after the start message.
        SendKeys.Send("{END}")
        txtconsole.Focus()
        Call proctoloadnetdgm()
        filldevin_combobox()
        from_exlabs = True
        strconsoleres1 = ""
        strtmpuserconsolecommands = ""
        gintprevlabind = 0
        intlabattemptedcnt = 0

        ' The form is maximized only outside manual mode and only from the Normal state; a
        ' Minimized state is left alone.
        If mnulabmanual = False Then
            If WindowState = FormWindowState.Normal Then
                WindowState = FormWindowState.Maximized
            End If
        End If

        Call procto_visinviscontrols()
        Call create_labprogresstextboxes()

    End Sub

    ''' <summary>
    ''' Hides the lab navigation controls, collapses TableLayoutPanel1 rows 4 and 5 to zero percent
    ''' height, clears the console capture globals and sets lab_reset to no on every Lab_Exercises
    ''' row.
    ''' </summary>
    Private Sub procto_visinviscontrols()
        lbllabsteps.Visible = False
        butreset.Visible = False
        butnext.Visible = False
        TableLayoutPanel1.RowStyles(4).SizeType = SizeType.Percent
        TableLayoutPanel1.RowStyles(4).Height = 0
        TableLayoutPanel1.RowStyles(5).SizeType = SizeType.Percent
        TableLayoutPanel1.RowStyles(5).Height = 0
        Panel1.BorderStyle = BorderStyle.None
        strconsoleres1 = ""
        strtmpuserconsolecommands = ""
        intlabattemptedcnt = 0
        gintprevlabind = 0
        Dim cmdresetlab As OleDbCommand = New OleDbCommand("update Lab_Exercises set lab_reset=no", con)
        cmdresetlab.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Creates ten hidden sets of step label, progress textbox and device label in Panel1, named
    ''' with numbers 1 to 10.
    ''' </summary>
    Private Sub create_labprogresstextboxes()
        Dim ctr As Integer = 0

        ' Each array starts with one slot and gains one after each set is filled. After the loop
        ' UBound is 10 and index 10 is empty, which is why callers loop only to UBound-1.
        ReDim txtlabsteps(0)
        ReDim txtincsteps(0)
        ReDim lblincsteps(0)
        For ctr = 0 To 9
            txtlabsteps(ctr) = New Label
            txtincsteps(ctr) = New TextBox
            lblincsteps(ctr) = New Label
            txtlabsteps(ctr).Name = "txtlabsteps" & ctr + 1
            txtincsteps(ctr).Name = "txtincsteps" & ctr + 1
            lblincsteps(ctr).Name = "lblincsteps" & ctr + 1

            lblincsteps(ctr).AutoSize = True
            txtlabsteps(ctr).Size = New Size(10, 20)
            txtincsteps(ctr).Size = New Size(10, 16)
            txtincsteps(ctr).BorderStyle = BorderStyle.Fixed3D
            lblincsteps(ctr).Font = New Font("Arial", 10, FontStyle.Regular)
            txtlabsteps(ctr).Font = New Font("Arial", 9, FontStyle.Regular)
            txtincsteps(ctr).Font = New Font("Arial", 10, FontStyle.Regular)
            txtlabsteps(ctr).AutoSize = True
            txtlabsteps(ctr).BorderStyle = BorderStyle.FixedSingle
            txtlabsteps(ctr).UseCompatibleTextRendering = True


            ' This layout matches fetch_labsteps1 and is recalculated there once device names and
            ' step text have set the label widths.
            If ctr = 0 Then
                lblincsteps(ctr).Left = 134
                lblincsteps(ctr).Top = 5
                txtlabsteps(ctr).Top = 3
                txtlabsteps(ctr).Left = lblincsteps(ctr).Left + lblincsteps(ctr).Width + 2
                txtincsteps(ctr).Top = 28
                txtincsteps(ctr).Left = txtlabsteps(ctr).Left
            Else
                txtlabsteps(ctr).Top = 3
                lblincsteps(ctr).Top = 5
                lblincsteps(ctr).Left = txtlabsteps(ctr - 1).Left + txtlabsteps(ctr - 1).Width + 2
                txtlabsteps(ctr).Left = lblincsteps(ctr).Left + lblincsteps(ctr).Width + 2
                txtincsteps(ctr).Top = 28
                txtincsteps(ctr).Left = txtlabsteps(ctr - 1).Left + txtlabsteps(ctr - 1).Width + 2 + lblincsteps(ctr).Width + 2
            End If

            ' All sets start hidden; a fetch routine shows only the sets it fills for the lab's
            ' devices.
            txtlabsteps(ctr).Visible = False
            txtincsteps(ctr).Visible = False
            lblincsteps(ctr).Visible = False
            Panel1.Controls.Add(txtlabsteps(ctr))
            Panel1.Controls.Add(txtincsteps(ctr))
            Panel1.Controls.Add(lblincsteps(ctr))
            ReDim Preserve txtincsteps(UBound(txtincsteps) + 1)
            ReDim Preserve txtlabsteps(UBound(txtlabsteps) + 1)
            ReDim Preserve lblincsteps(UBound(lblincsteps) + 1)
        Next
    End Sub

    ''' <summary>
    ''' Fills cboDevicelist with the device names in the HostName row, using the same column layout
    ''' as functo_rethostname.
    ''' </summary>
    Private Sub filldevin_combobox()
        Dim resq As OleDbDataReader
        Dim cmd As OleDbCommand
        Dim start As Integer = 0
        Dim incr As Integer = 0
        Dim fieldcon As Integer

        cboDevicelist.Items.Clear()
        cmd = New OleDbCommand("select * from " & rvblestble & " where Config_Variable = 'HostName'", con)
        resq = cmd.ExecuteReader
        resq.Read()
        fieldcon = resq.FieldCount
        If rvblestble = "routervariables" Then
            For incr = 1 To fieldcon - 1
                cboDevicelist.Items.Add(resq(incr))
            Next
        Else
            For incr = 2 To fieldcon - 1 Step 2
                cboDevicelist.Items.Add(resq(incr))
            Next
        End If
        resq.Close()
        ' Selecting index 0 needs at least one device column; with none, this assignment raises an
        ' exception.
        cboDevicelist.SelectedIndex = 0
    End Sub

End Class
