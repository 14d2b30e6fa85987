Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the file of lab lab_name (load_labs.txt) for the lab manual (loadlab_click1): the load
    ''' of a lab's reset (proctoreset_defvalues), which ends with the console banner instead of
    ''' opening another manual, with the lab's step answers cleared as loadlab_click does.
    ''' </summary>
    Public Sub proctoload_labfrommanual()
        update_labanswers_todef()
        Call proctoreset_defvalues()
        If expfilepath <> "" And File.Exists(App_path() & expfilepath) Then
            MsgBox("Lab has been Successfully loaded into the Simulator", vbOKOnly, "Load Lab Success")
        End If
    End Sub

    ''' <summary>
    ''' Loads the saved configuration strfile (lastattempted_configfile1) and the console commands
    ''' typed in that attempt, which the completion check counts again.
    ''' </summary>
    Public Sub proctoload_lastattemptedconfig(ByVal strfile As String)
        If blnisfrunning Then
            ' lastattempted_configfile refuses with its own message; nothing else is reset or said.
            lastattempted_configfile(strfile)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        gintlabcomplete = 0
        gblnlabsuccess = False
        strconsoleres1 = ""
        update_labanswers_todef()
        lastattempted_configfile(strfile)
        load_usertypedcommands(strfile)
        Me.Cursor = Cursors.Default
        MsgBox("Previous Lab Exercise has been Successfully loaded into the Simulator", , "Load Lab Success")
        setdefvaluesforroutsim_afterreset()
        proctocheckfor_labcompletion()
    End Sub
End Class
