Imports System.IO
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the file of lab lab_name (load_labs.txt) for the lab manual (loadlab_click1): the load
    ''' sequence of loadlab_click, ending with the console banner instead of opening another manual.
    ''' The path is looked up again because this window's Load has set expfilepath to its default
    ''' network.
    ''' </summary>
    Public Sub proctoload_labfrommanual()
        expfilepath = functoret_labpath()
        Dim lbpath As String = App_path() & expfilepath
        If expfilepath <> "" And File.Exists(lbpath) Then
            Me.Cursor = Cursors.WaitCursor
            gintlabcomplete = 0
            gblnlabsuccess = False
            gblnopenexp = False
            strconsoleres1 = ""
            current_configfile = lbpath
            assigndeftableto_variables()
            delete_tableentries()
            update_labanswers_todef()
            ReDim ipaddarr(0)
            ReDim redist_prot(0)
            insertdatato_routervartable()
            delcolumn()
            openfile(lbpath)
            fetch_netdesfromfile(lbpath)
            subint_fromfile(lbpath)
            switchmacaddr_fromfile(lbpath)
            devcoordinates_fromfile(lbpath)
            devconntype_fromfile(lbpath)
            pcipv4prop_fomfile(lbpath)
            pcipv4wirelessprop_fromfile(lbpath)
            accpointautoconfdhcp_fromfile(lbpath)
            accpointstaticip_fromfile(lbpath)
            accpointwirelessconf_fromfile(lbpath)
            dhcpserverparameters_fromfile(lbpath)
            dhcpuserlogin_fromfile(lbpath)
            accpointmacfilter_fromfile(lbpath)
            bgptableinfo_fromfile(lbpath)
            fetch_netdgmpathfromlabpath(lbpath)
            fetchthedevusedandind()
            updateintstatefor_pc()
            populate_arptable()
            rempcswitchfrom_inttbl()
            fetchdatafrom_ethiplisttable()
            add_sw_riplist()
            Me.Cursor = Cursors.Default
            MsgBox("Lab has been Successfully loaded into the Simulator", vbOKOnly, "Load Lab Success")
            setdefvaluesforroutsim_afterreset()
        Else
            MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure")
        End If
    End Sub

    ''' <summary>
    ''' Loads the saved configuration strfile (lastattempted_configfile1) and the console commands
    ''' typed in that attempt, which the completion check counts again.
    ''' </summary>
    Public Sub proctoload_lastattemptedconfig(ByVal strfile As String)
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
    End Sub
End Class
