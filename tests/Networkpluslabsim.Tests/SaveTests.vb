' Save Config and Load Config of the simulator: the file in user_conf and the tables it restores.
Public Class SaveTests
    Implements IDisposable

    Private ReadOnly frm As frmroutsim

    ' A fresh database and the simulator window, open.
    Public Sub New()
        TestDb.Fresh()
        frm = New frmroutsim
        frm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
    End Sub

    ' Clicks a button of the window while answering its file dialog with strfile, as a user
    ' types the name, and its message boxes; returns the messages shown.
    Private Shared Function ClickWithFile(ByVal button As Button, ByVal strfile As String) As List(Of String)
        Using OnDialog("DialogForm", Sub(dlg)
                                         dlg.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strfile
                                         dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
                                     End Sub)
            Return ModalCloser.Shown(AddressOf button.PerformClick)
        End Using
    End Function

    Private Shared Function Row(ByVal strsql As String) As String
        Return String.Join(",", Query(strsql)(0))
    End Function

    <Fact>
    Public Sub SavedConfigurationLoadsBack()
        Dim strfile As String = Path.Combine(App_path(), "user_conf", "savetest.con")
        File.Delete(strfile)
        ' R1's hostname and address, as the console sets them, and the device windows' tables.
        Exec("update routervariables_def set R1 = ? where Config_Variable = 'HostName'", "Core1")
        Exec("update route_ip_def set ip = ?, mask = ?, int_status = 1 where ref = 1", "10.0.0.1", "255.0.0.0")
        Exec("insert into pcipv4prop (hostname, ipadd, macaddr, ipautomatic, subnetmask, def_gateway, dnsautomatic, dns1, dns2) values (?,?,?,?,?,?,?,?,?)", "WS1", "10.0.0.5", "00A0.c914.f5c5", False, "255.0.0.0", "10.0.0.1", True, "", "")
        Exec("insert into accpoint_setup_staticip values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", "200.1.1.2", "255.255.255.0", "200.1.1.1", "200.1.1.100", 50, 0, "", "", "AP1", "Static IP", "", "", "office", "", "")
        Exec("insert into dhcpserver_tbl values (?,?,?,?,?,?,?,?,?,?)", "Server1", "10.0.0.2", "255.0.0.0", "10.0.0.1", "10.0.0.10", "10.0.0.50", "255.0.0.0", "10.0.0.1", "", "")
        Dim before() As String = {Row("select * from pcipv4prop"), Row("select * from accpoint_setup_staticip"), Row("select * from dhcpserver_tbl")}

        Assert.Equal({"Configuration saved"}, ClickWithFile(frm.cmdsaveconf, strfile))
        Dim strtext As String = File.ReadAllText(strfile)
        Assert.Contains("[R1]" & Environment.NewLine & "HostName:Core1", strtext)
        Assert.Contains("<routing information>" & Environment.NewLine & "<1>" & Environment.NewLine & "<R1>" & Environment.NewLine & "d" & Environment.NewLine & "UA" & Environment.NewLine & "fastethernet0/0" & Environment.NewLine & "10.0.0.1" & Environment.NewLine & "255.0.0.0", strtext)

        Exec("update routervariables_def set R1 = ? where Config_Variable = 'HostName'", "Other")
        Exec("delete from pcipv4prop")
        Exec("update dhcpserver_tbl set start_ipadd = ?", "10.0.0.99")
        Assert.Empty(ClickWithFile(frm.cmdloadconfig, strfile))

        Assert.Equal("routervariables", rvblestble)
        Assert.Equal("Core1", Row("select R1 from routervariables where Config_Variable = 'HostName'"))
        Assert.Equal("10.0.0.1,255.0.0.0,True", Row("select ip, mask, int_status from route_ip where ref = 1"))
        Assert.Equal(before, {Row("select * from pcipv4prop"), Row("select * from accpoint_setup_staticip"), Row("select * from dhcpserver_tbl")})
        ' R1's box in the diagram puts the console on it, under the loaded name.
        ClickDiagram(frm, 60, 45)
        Assert.EndsWith(vbCrLf & "Core1>", frm.txtconsole.Text)

        ' The same network as a lab's file: a .exp in labs\ ends the BGP rows with the switch
        ' MAC section, and its diagram is the picture of the same name.
        Directory.CreateDirectory(Path.Combine(App_path(), "labs"))
        File.WriteAllText(Path.Combine(App_path(), "labs", "savetest.exp"), strtext.Replace("BGPneg-Information", "<switchmacaddress>" & Environment.NewLine & "BGPneg-Information"))
        File.Copy(Path.Combine(App_path(), "certsim.jpg"), Path.Combine(App_path(), "labs", "savetest.jpg"), True)
        Exec("delete from pcipv4prop")
        Using closer As New ModalCloser
            frm.proctoload_lastattemptedlab("\labs\savetest.exp", "")
            frm.proctoload_lastattemptedlab("\labs\nosuch.exp", "")
            Assert.Equal({"Previous Lab Exercise has been Successfully loaded into the Simulator", "Not able to find the Lab Path"}, closer.Messages)
        End Using
        Assert.Equal("Core1", Row("select R1 from routervariables where Config_Variable = 'HostName'"))
        Assert.Equal("10.0.0.1,255.0.0.0,True", Row("select ip, mask, int_status from route_ip where ref = 1"))
        Assert.Equal(before(0), Row("select * from pcipv4prop"))
        Assert.Equal(Path.Combine(App_path(), "labs", "savetest.jpg"), ndgmpath.Replace("\", "/"))
    End Sub

    ' A file cut off in a record: the complete parts load, the cut record and the sections after
    ' it are left out, and the load goes on to the end.
    <Fact>
    Public Sub CutFileLoadsItsCompleteRecords()
        Dim strfile As String = Path.Combine(App_path(), "user_conf", "cut.con")
        File.WriteAllLines(strfile, {"<Router>", "[R1]", "HostName:Cut1", "netpath:" & ndgmpath, "<routing information>", "<1>", "<R1>", "d", "UA", "fastethernet0/0",
                                     "<description>", "cut#Cut", "pcipv4prop", "WS1", "10.0.0.5", "00A0.c914.f5c5", "False", "255.0.0.0", "10.0.0.1", "True", "", "", "EOR", "WS2", "10.0.0.6"})
        Assert.Empty(ClickWithFile(frm.cmdloadconfig, strfile))
        Assert.Equal("Cut1", Row("select R1 from routervariables where Config_Variable = 'HostName'"))
        Assert.Empty(Query("select * from route_ip"))
        Assert.Equal("WS1", Row("select group_concat(hostname) from pcipv4prop"))
        Assert.Equal("cut#Cut", net_des)
    End Sub

    ' A text file that is no configuration loads as a network without devices; a name that is
    ' not there loads nothing, without the file dialog's own message (Mono's box ends the program
    ' at an "i" key).
    <Fact>
    Public Sub NoConfigurationLoadsNoDevicesAndNoFileNothing()
        Dim strfile As String = Path.Combine(App_path(), "user_conf", "notes.con")
        File.WriteAllLines(strfile, {"notes", "more notes"})
        Assert.Empty(ClickWithFile(frm.cmdloadconfig, strfile))
        Assert.Empty(Query("select * from route_ip"))
        Assert.Empty(ClickWithFile(frm.cmdloadconfig, "nosuch"))
    End Sub

    ' Save and Load Config are refused while a device window is open.
    <Fact>
    Public Sub SaveAndLoadWaitForOpenWindows()
        blnisfrunning = True
        Assert.Equal({"Please close all the opened forms"}, ClickWithFile(frm.cmdsaveconf, ""))
        Assert.Equal({"Please close all the opened forms"}, ClickWithFile(frm.cmdloadconfig, Path.Combine(App_path(), "certsim.exp")))
        blnisfrunning = False
    End Sub
End Class
