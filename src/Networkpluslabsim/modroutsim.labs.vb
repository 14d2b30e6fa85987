' Lab procedures shared by the lab manual (frmlabs), its load dialog (frmviewandloadlab), the
' profile dialog (frmselectprofiles) and the simulator (frmroutsim).
Partial Public Module modroutsim
    ''' <summary>
    ''' Puts the per-step answer flags of every lab back to not done (Lab_Answers.labsuccess,
    ''' LabConsole_Answers.userans, Lab_GUIAnswers.labsuccess), as resetting a lab does for one lab.
    ''' A lab's attempted and completed status stays in Lab_Exercises or lab_conf.
    ''' </summary>
    Public Sub update_labanswers_todef()
        Dim cmdresetans As New OleDbCommand("update Lab_Answers set labsuccess=no", con)
        cmdresetans.ExecuteNonQuery()
        cmdresetans = New OleDbCommand("update LabConsole_Answers set userans=no", con)
        cmdresetans.ExecuteNonQuery()
        cmdresetans = New OleDbCommand("update Lab_GUIAnswers set labsuccess=no", con)
        cmdresetans.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Sets gintlabind to the labs-sim.txt "labindex" that precedes the "labname" line of lab_name.
    ''' </summary>
    Public Sub fetchlabindexfromfile()
        Dim strlblinfofile As String = App_path() & "\labs-sim.txt"
        Dim aryline() As String
        Dim labsid As Integer
        If File.Exists(strlblinfofile) = True Then
            Dim Readinfo As New StreamReader(New FileStream(strlblinfofile, FileMode.Open, FileAccess.Read))
            While Readinfo.Peek <> -1
                aryline = Split(Trim(Readinfo.ReadLine), "=")
                aryline(0) = Trim(aryline(0))
                If aryline(0) = "labindex" Then
                    labsid = aryline(1)
                ElseIf aryline(0) = "labname" Then
                    If Trim(aryline(1)) = lab_name Then
                        Exit While
                    End If
                End If
            End While
            Readinfo.Close()
        End If
        gintlabind = labsid
    End Sub

    ''' <summary>
    ''' Sets gstrlabtype to the type of lab gintlabind (CG, DT1, DT2, DT3, HS or CP) from
    ''' Lab_Exercises, or "" when the lab has no row.
    ''' </summary>
    Public Sub fetchlabtypefromtable()
        Dim cmdlabtype As New OleDbCommand("select labtype from Lab_Exercises where labind=?", con)
        cmdlabtype.Parameters.AddWithValue("@labind", gintlabind)
        Dim dr As OleDbDataReader = cmdlabtype.ExecuteReader
        gstrlabtype = ""
        If dr.HasRows Then
            dr.Read()
            gstrlabtype = dr.Item(0)
        End If
        dr.Close()
    End Sub

    ''' <summary>
    ''' Loads the file of lab lab_name (load_labs.txt) into the open simulator. The lab manual that
    ''' calls it stays the only manual.
    ''' </summary>
    Public Sub loadlab_click1()
        Dim frmsim As frmroutsim = functoret_openroutsim()
        If frmsim IsNot Nothing Then
            frmsim.proctoload_labfrommanual()
        End If
    End Sub

    ''' <summary>
    ''' Loads the configuration saved for the lab's last attempt (strfile in user_conf, from
    ''' functocheck_labattempted) into the open simulator, with the console commands saved beside it.
    ''' </summary>
    Public Sub lastattempted_configfile1(ByVal strfile As String)
        Dim frmsim As frmroutsim = functoret_openroutsim()
        If frmsim IsNot Nothing Then
            frmsim.proctoload_lastattemptedconfig(strfile)
        End If
    End Sub

    ' The simulator window the lab manual opened (frmroutsim is made with New, so it is found
    ' among the open forms rather than through the default instance).
    Friend Function functoret_openroutsim() As frmroutsim
        For Each frm As Form In Application.OpenForms
            If frm.Name = "frmroutsim" Then
                Return frm
            End If
        Next
        Return Nothing
    End Function
End Module
