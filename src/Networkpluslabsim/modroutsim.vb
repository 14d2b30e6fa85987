' The lab simulator's global module: the shared database connection, the application paths and
' the state that the simulator's windows share. Its procedures stand in the modroutsim.*.vb files.
Partial Public Module modroutsim
    Public con As OleDbConnection

    ' Window state
    Public blnisfrunning As Boolean         ' a device or tool window is open
    Public mnulabmanual As Boolean          ' the lab manual (frmlabs) is open
    Public from_exlabs As Boolean           ' the simulator (frmroutsim) is open
    Public frm_load_labs As Boolean         ' a lab was loaded from the manual
    Public gblnnetdgmclose As Boolean       ' the MAC filter list is open over the access point window
    Public gblnopenexp As Boolean           ' the current network is a user export in user_conf
    Public wmacpdeny As String              ' MAC filter mode for the list: "p" permit, "d" prevent

    ' Labs
    Public gintlabind As Integer            ' current lab (Lab_Exercises.labind), 0 = none
    Public gintlabcomplete As Integer
    Public gblnlabsuccess As Boolean
    Public gstrlabtype As String            ' CG, DT1, DT2, DT3, HS or CP
    Public lab_name As String
    Public strparentnode As String
    Public gstrsuser As String
    Public StrPid As String

    ' Lab and configuration files
    Public expfilepath As String
    Public prev_expfilepath As String
    Public current_configfile As String
    Public ndgmpath As String
    Public net_des As String

    ' Table names: the _def tables at start, the live ones after a load
    Public rvblestble, rdevtble, riptbl, osdevtble, osiptbl, eidevtble, eiiptbl As String
    Public bgpdevtbl, bgpiptbl, tbl_nat_dev, tbl_nat_inout, frdevtble, friptble, frmaptble As String

    ' Console
    Public device As String                 ' hostname shown in the prompt
    Public deviceused As String             ' device key: its column in the variables table
    Public prevdev, prevdevused As String
    Public dev_used_ind As Integer          ' device type: 1 router, 2 switch, 3 workstation
    Public device_cat As String
    Public prompt As String
    Public prompt1 As String
    Public query_rec As String
    Public response As String = "nill"
    Public buffer1 As String
    Public cmds() As String
    Public scmds(10) As String
    Public cmdlevel As Integer
    Public cmdfnd, cmdstatus, incompcmd, ambcmd As Boolean
    Public cmdhis() As String
    Public showcmd, moredisp As Boolean
    Public showdisp() As String
    Public screens As Integer
    Public outputdisp, ctrlz, dev_select, helpdisp, cont_help1 As Boolean
    Public cmd_help, cmd_left As String
    Public startpmt As Boolean
    Public linepass, linepasscheck, userpasscheck As Boolean
    Public pass As String
    Public passchr() As String
    Public pas, passwdlen As Integer
    Public passdisplay, telnetpass As Boolean
    Public serveruname, serverpass, suspass As Boolean
    Public suname, spass As String
    Public rcommand As String
    Public ifacetype As String = "nill"
    Public interface_type As String = ""
    Public int_port As String = ""
    Public prot_used As String = ""
    Public loopback_int_num As String
    Public ping_success As Boolean
    Public tel_id, intvlan_num As Integer
    Public virt_link_pair() As String
    Public ipaddarr() As String
    Public redist_prot() As String

    ' The application folder, without a trailing separator.
    Public Function App_path() As String
        Return My.Application.Info.DirectoryPath
    End Function

    ' The folder of the decrypted lab manual; frmlabs makes and removes it.
    Public Function app_path1() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\NetplusLabsim"
    End Function

    ' The folder that holds the user's Profile.txt.
    Public Function App_path_profile() As String
        Return App_path()
    End Function

    Public Sub procto_accdatabase()
        con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & App_path() & "\netsim.mdb")
        con.Open()
    End Sub

    ' Collapses each run of spaces to one.
    Public Function Trim_spaces(ByVal str As String) As String
        Do While InStr(str, "  ") > 0
            str = Replace(str, "  ", " ")
        Loop
        Return str
    End Function
End Module
