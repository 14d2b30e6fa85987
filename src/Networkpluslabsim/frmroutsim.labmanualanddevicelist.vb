' Opens the lab manual at a bookmark, reloads a saved lab file into the simulator and switches the
' console to the device picked in the device list. The lab load clears the current tables and
' answers first. It then runs a fixed chain of readers over the same full path, builds the derived
' tables from what was read, resets the console flags and loads the network diagram. The shared
' values `strparentnode`, `expfilepath`, `prev_expfilepath` and `dev_sel` carry state between
' these methods and the rest of the form.
Imports System.Data.OleDb
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    Private Sub view_labmanual1(ByVal labbookmarkname As String)
        Dim objfrm As New frmlabs
        objfrm.Show()
        Dim node As New TreeNode
        ' Only the top-level nodes of the exercise tree are compared with `strparentnode`, and the
        ' first exact text match becomes the selection; if nothing matches, the selection is left
        ' unchanged.
        For Each node In objfrm.trlabexercise.Nodes
            If node.Text = strparentnode Then
                objfrm.trlabexercise.SelectedNode = node
                Exit For
            End If
        Next
        objfrm.adobereader.setNamedDest(labbookmarkname)
        objfrm.proctochange_forecolorof_particularnode1()
        mnulabmanual = True
    End Sub
    ''' <summary>
    ''' An empty `lab_path` or a file missing under the application folder only restores the default
    ''' cursor and shows a failure message, so no simulator state is touched.
    ''' </summary>
    Sub proctoload_lastattemptedlab(ByVal lab_path As String, ByVal labbookmarkname As String)
        If lab_path <> "" Then
            Me.Cursor = Cursors.WaitCursor
            expfilepath = lab_path
            If expfilepath = "" Then
                expfilepath = prev_expfilepath
            End If
            ' `lab_path` is taken as relative and joined to `App_path()`, while `expfilepath`
            ' keeps the relative form.
            lab_path = App_path() & lab_path
            If IO.File.Exists(lab_path) = True Then
                current_configfile = lab_path
                ' The current tables and answers are cleared and reset before anything is read, so
                ' data from the earlier lab cannot mix with the new one.
                assigndeftableto_variables()
                delete_tableentries()
                update_labanswers_todef()
                gintlabcomplete = 0
                gblnlabsuccess = False
                ReDim ipaddarr(0)
                ReDim redist_prot(0)
                insertdatato_routervartable()
                delcolumn()
                ' Each reader gets the same full path, and their order matters to the steps after
                ' them.
                openfile(lab_path)
                fetch_netdesfromfile(lab_path)
                subint_fromfile(lab_path)
                switchmacaddr_fromfile(lab_path)
                devcoordinates_fromfile(lab_path)
                devconntype_fromfile(lab_path)
                pcipv4prop_fomfile(lab_path)
                pcipv4wirelessprop_fromfile(lab_path)
                accpointautoconfdhcp_fromfile(lab_path)
                accpointstaticip_fromfile(lab_path)
                accpointwirelessconf_fromfile(lab_path)
                dhcpserverparameters_fromfile(lab_path)
                dhcpuserlogin_fromfile(lab_path)
                accpointmacfilter_fromfile(lab_path)
                bgptableinfo_fromfile(lab_path)
                fetch_netdgmpathfromlabpath(lab_path)
                ' These steps build derived tables from the device, interface and address data
                ' loaded above, so they must run after the readers.
                fetchthedevusedandind()
                updateintstatefor_pc()
                populate_arptable()
                rempcswitchfrom_inttbl()
                procto_loadethiplist_table()
                add_sw_riplist()
                outputdisp = False
                buffer1 = ""
                response = "nill"
                moredisp = False
                ' `prev_expfilepath` is updated only after a successful load.
                prev_expfilepath = expfilepath
                MsgBox("Previous Lab Exercise has been Successfully loaded into the Simulator", , "Load Lab Success")
                proctoloadnetdgm()
                txtconsole.Focus()
                txtconsole.ReadOnly = False
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
                MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure")
            End If
        Else
            Me.Cursor = Cursors.Default
            MsgBox("Not able to find the Lab Path", MsgBoxStyle.Critical, "Load Lab Failure")
        End If
    End Sub
    Private Sub cboDevicelist_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboDevicelist.KeyPress
        ' Every key press is swallowed, so a device can only be chosen from the list, never typed.
        e.Handled = True
    End Sub
    Private Sub cboDevicelist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDevicelist.SelectedIndexChanged
        Dim strdevname As String
        strdevname = cboDevicelist.Text
        ' If `functorethostname` returns an empty name, the selection is ignored and the console
        ' stays on the current device.
        dev_sel = functorethostname(strdevname)
        If dev_sel <> "" Then
            device = dev_sel
            fetchhostnameforthe_device()
            fetchdeviceindexfromtable()
            ' Replacing the whole console text with itself plus a new line and `prompt1` appends
            ' the new device's prompt while keeping the earlier output.
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = txtconsole.Text & vbCrLf & prompt1
            dev_select = True
            userpasscheck = False
            linepass = False
            outputdisp = False
            buffer1 = ""
            response = "nill"
            moredisp = False
            txtconsole.Focus()
            ' Sending END moves the caret past the new prompt so typing continues from there.
            SendKeys.Send("{END}")
            startpmt = False
        End If
    End Sub
End Class
