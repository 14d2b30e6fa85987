' The device windows: access point (with its MAC filter list and DHCP client table), DHCP server
' and the workstation's IPv4 properties, each opened as the diagram click opens it.
Public Class DevicesTests
    Private Shared Sub TypeIp(ByVal strip As String, ParamArray txtoct() As TextBox)
        Dim stroct() As String = strip.Split("."c)
        For i As Integer = 0 To 3
            txtoct(i).Text = stroct(i)
        Next
    End Sub

    ' Raises the key press a typed character gives; True when the box lets it through.
    Private Shared Function KeyAccepted(ByVal txt As TextBox, ByVal ch As Char) As Boolean
        ' The box's key-press handlers get this same args object, so a Handled flag they set is
        ' read back below as a refusal.
        Dim e As New KeyPressEventArgs(ch)
        Run(txt, "OnKeyPress", e)
        Return Not e.Handled
    End Function

    ' A device's window, as the diagram click opens it.
    Private Shared Function Open(Of T As {Form, New})(ByVal strdev As String) As T
        ' The shared device name, busy flag and table names are set before the window is built and
        ' shown. The tests later check that closing the window clears blnisfrunning.
        deviceused = strdev : blnisfrunning = True : riptbl = "route_ip" : rdevtble = "rout_dev"
        Dim frm As New T
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub AccessPointStaticSetupIsSavedCancelledAndReopened()
        TestDb.Fresh()
        Dim frm = Open(Of frmaccesspoint)("AP1")
        Assert.Equal("Automatic Configuration - DHCP", frm.cmbbasicsetup.Text)
        ' Index 1 is the static choice; after reopening, the combo reads "Static IP".
        frm.cmbbasicsetup.SelectedIndex = 1
        TypeIp("200.1.1.2", frm.txtsetuplocalip1, frm.txtsetuplocalip2, frm.txtsetuplocalip3, frm.txtsetuplocalip4)
        TypeIp("255.255.255.0", frm.txtsetupsubmask1, frm.txtsetupsubmask2, frm.txtsetupsubmask3, frm.txtsetupsubmask4)
        TypeIp("200.1.1.1", frm.txtsetupgateway1, frm.txtsetupgateway2, frm.txtsetupgateway3, frm.txtsetupgateway4)
        frm.rdodhcpenable.Checked = True
        frm.txtdhcpstartip1.Text = "100"
        frm.txtmaxdhcpusers.Text = "50"
        frm.txtclientlease.Text = "0"
        frm.txtroutername.Text = "office"
        ' Save stores the name "office"; Cancel after an edit brings back that saved value.
        frm.butwirelesssave.PerformClick()
        frm.txtroutername.Text = "changed"
        frm.butwirelesscancel.PerformClick()
        Assert.Equal("office", frm.txtroutername.Text)
        frm.Close()
        ' Closing the access point window clears the busy flag that Open set.
        Assert.False(blnisfrunning)

        ' A new window loads the static row saved above, including the gateway and DHCP fields.
        frm = Open(Of frmaccesspoint)("AP1")
        Assert.Equal("Static IP", frm.cmbbasicsetup.Text)
        Assert.Equal({"200", "1", "1", "1"}, {frm.txtsetupgateway1.Text, frm.txtsetupgateway2.Text, frm.txtsetupgateway3.Text, frm.txtsetupgateway4.Text})
        Assert.True(frm.rdodhcpenable.Checked)
        Assert.Equal({"100", "50", "0"}, {frm.txtdhcpstartip1.Text, frm.txtmaxdhcpusers.Text, frm.txtclientlease.Text})
        ' Saving as DHCP configuration replaces the static row.
        frm.cmbbasicsetup.SelectedIndex = 0
        ' DHCP mode has its own local-address boxes (txtlocalip*), separate from the static ones
        ' (txtsetuplocalip*).
        TypeIp("192.168.1.1", frm.txtlocalip1, frm.txtlocalip2, frm.txtlocalip3, frm.txtlocalip4)
        frm.butwirelesssave.PerformClick()
        ' Saving in DHCP mode removes the static row, so only the DHCP table holds the device.
        Assert.Empty(Query("select * from accpoint_setup_staticip"))
        Assert.Equal("192.168.1.1", Query("select localip_add from accpoint_setup_autoconfdhcp where hostname='AP1'").Single()(0))
        frm.Close()
    End Sub

    <Fact>
    Public Sub AccessPointAddressBoxesTakeDigitsAndRefuseOctetsOver255()
        TestDb.Fresh()
        Dim frm = Open(Of frmaccesspoint)("AP1")
        Using closer As New ModalCloser
            ' Only the digit passes: 'a' and '.' are both refused, so octets cannot be split
            ' inside one box.
            Assert.Equal({False, False, True}, "a.1".Select(Function(c) KeyAccepted(frm.txtsetupgateway1, c)))
            ' 300 is over 255, so the box clears itself and shows the first message.
            frm.txtsetupgateway1.Text = "300"
            Assert.Equal("", frm.txtsetupgateway1.Text)
            frm.rdodhcpenable.Checked = True
            ' The DHCP user count is checked when focus leaves the box, so focus goes there first
            ' and then moves on. 255 is outside 1-254, which gives the second message and empties
            ' the box.
            frm.txtmaxdhcpusers.Focus()
            frm.txtmaxdhcpusers.Text = "255"
            frm.txtclientlease.Focus()
            Assert.Equal("", frm.txtmaxdhcpusers.Text)
            ' The closer records messages in the order they appeared: octet first, then user
            ' count.
            Assert.Equal({"Invalid ip address,please enter the value between 0-255", "Number of DHCP users value is out of range,value must be between 1-254"}, closer.Messages)
        End Using
        frm.Close()
    End Sub

    <Fact>
    Public Sub AccessPointWirelessPagesSaveAndReopen()
        TestDb.Fresh()
        Dim frm = Open(Of frmaccesspoint)("AP1")
        frm.butwireless.PerformClick()
        ' The Wireless button swaps the visible panel, hiding the basic setup page.
        Assert.True(frm.wirelesstablepanellayout.Visible And Not frm.basicsetuptablepanellayout.Visible)
        frm.rdowiremanual.Checked = True
        frm.txtssidname.Text = "labnet"
        ' Index 0 reads "1- 2.412GHz"; index 5, chosen next, reads "6- 2.437GHz" after reopening.
        frm.cmbwirelesschannel.SelectedIndex = 0
        Assert.Equal("1- 2.412GHz", frm.cmbwirelesschannel.Text)
        frm.cmbwirelesschannel.SelectedIndex = 5
        frm.rdossidenable.Checked = True
        frm.WirelessStepTwoButton.PerformClick()
        Assert.True(frm.panwiresecmode.Visible And Not frm.panelbasicwireset.Visible)
        ' The password box stays hidden until a security mode needs it; index 2 ("WPA2 - PSK")
        ' shows it.
        Assert.False(frm.txtweppassword.Visible)
        frm.cmbsecmode.SelectedIndex = 2
        Assert.True(frm.txtweppassword.Visible)
        frm.txtweppassword.Text = "secret12"
        frm.WirelessStepThreeButton.PerformClick()
        ' The filter-list button appears only once MAC filtering is enabled.
        Assert.False(frm.buteditmacfilter.Visible)
        frm.rdowiremacenable.Checked = True
        Assert.True(frm.buteditmacfilter.Visible)
        frm.rdomacprevent.Checked = True
        frm.butwirelesssave.PerformClick()
        frm.Close()

        frm = Open(Of frmaccesspoint)("AP1")
        ' Every choice made across the three wireless steps comes back from the database in a new
        ' window.
        Assert.Equal({"labnet", "6- 2.437GHz", "WPA2 - PSK", "secret12"}, {frm.txtssidname.Text, frm.cmbwirelesschannel.Text, frm.cmbsecmode.Text, frm.txtweppassword.Text})
        Assert.True(frm.rdowiremanual.Checked And frm.rdossidenable.Checked And frm.rdowiremacenable.Checked And frm.rdomacprevent.Checked)
        frm.Close()
    End Sub

    <Fact>
    Public Sub MacFilterListRoundTrip()
        TestDb.Fresh()
        Dim frm = Open(Of frmaccesspoint)("AP1")
        frm.butwireless.PerformClick()
        frm.WirelessStepThreeButton.PerformClick()
        frm.rdowiremacenable.Checked = True
        frm.rdomacpermit.Checked = True
        ' The first pass fills boxes 1 and 3. The second pass checks they reload from the saved
        ' list with box 2 still empty, then saves again.
        For pass As Integer = 1 To 2
            frm.buteditmacfilter.PerformClick()
            Dim lst As frmmacaddfilterlist = OpenForm(Of frmmacaddfilterlist)()
            If pass = 2 Then Assert.Equal({"00A0.c914.1111", "", "00A0.c914.3333"}, {lst.Panel1.Controls("txtmac1").Text, lst.Panel1.Controls("txtmac2").Text, lst.Panel1.Controls("txtmac3").Text})
            lst.Panel1.Controls("txtmac1").Text = "00A0.c914.1111"
            lst.Panel1.Controls("txtmac3").Text = "00A0.c914.3333"
            lst.butsave.PerformClick()
        Next
        Dim rows = Query("select clientmacaddr,permit,deny from accpoint_macfilter where devname='AP1'")
        ' The permit radio chosen above gives permit True and deny False on the first row.
        Assert.Equal(10, rows.Count)
        Assert.Equal({"00A0.c914.1111", True, False}, rows(0))
        ' Cancel leaves the saved list.
        frm.buteditmacfilter.PerformClick()
        Dim lst2 As frmmacaddfilterlist = OpenForm(Of frmmacaddfilterlist)()
        ' Box 1 is cleared, but Cancel must not write, so the saved first address stays.
        lst2.Panel1.Controls("txtmac1").Text = ""
        lst2.butcancel.PerformClick()
        Assert.Equal("00A0.c914.1111", Query("select clientmacaddr from accpoint_macfilter").First()(0))
        frm.Close()
    End Sub

    <Fact>
    Public Sub DhcpClientTableShowsTheAutomaticClients()
        TestDb.Fresh()
        ' Only WS1 has ipautomatic set, so only it should appear among the DHCP clients.
        Exec("insert into pcipv4prop(hostname,ipadd,macaddr,ipautomatic) values ('WS1','192.168.1.100','00A0.c914.f5c5',1)")
        Exec("insert into pcipv4prop(hostname,ipadd,macaddr,ipautomatic) values ('WS2','10.0.0.5','00A0.c914.b0a5',0)")
        Dim frm = Open(Of frmaccesspoint)("AP1")
        frm.butdhcpclienttable.PerformClick()
        Dim tbl As frmdhcpclienttable = OpenForm(Of frmdhcpclienttable)()
        ' The grid's blank new-entry row is left out of the count.
        Assert.Equal(1, tbl.datagrddhcpclienttable.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
        Assert.Equal("192.168.1.100", tbl.datagrddhcpclienttable.Rows(0).Cells(1).Value)
        ' Button1 closes the table window.
        tbl.Button1.PerformClick()
        Assert.Empty(Application.OpenForms.OfType(Of frmdhcpclienttable)())
        frm.Close()
    End Sub

    <Fact>
    Public Sub DhcpServerSettingsAndLoginAreSavedAndReopened()
        TestDb.Fresh()
        Dim frm = Open(Of frmdhcpserver)("Server1")
        TypeIp("192.168.1.2", frm.txtservipadd1, frm.txtservipadd2, frm.txtservipadd3, frm.txtservipadd4)
        TypeIp("192.168.1.100", frm.txtstartipadd1, frm.txtstartipadd2, frm.txtstartipadd3, frm.txtstartipadd4)
        TypeIp("192.168.1.150", frm.txtendipadd1, frm.txtendipadd2, frm.txtendipadd3, frm.txtendipadd4)
        TypeIp("255.255.255.0", frm.txtsubmask1, frm.txtsubmask2, frm.txtsubmask3, frm.txtsubmask4)
        frm.txtusername.Text = "admin"
        frm.txtpassword.Text = "cisco"
        ' OK saves both tables, disposes the window and clears the busy flag.
        frm.butok.PerformClick()
        Assert.True(frm.IsDisposed)
        Assert.False(blnisfrunning)
        Assert.Equal({"Server1", "192.168.1.2", "UA", "UA", "192.168.1.100", "192.168.1.150", "255.255.255.0", "UA", "UA", "UA"}, Query("select * from dhcpserver_tbl").Single())

        frm = Open(Of frmdhcpserver)("Server1")
        Assert.Equal({"192", "168", "1", "150"}, {frm.txtendipadd1.Text, frm.txtendipadd2.Text, frm.txtendipadd3.Text, frm.txtendipadd4.Text})
        Assert.Equal({"admin", "cisco"}, {frm.txtusername.Text, frm.txtpassword.Text})
        ' A changed password replaces the user's; Cancel keeps the tables as they were.
        frm.txtpassword.Text = "newpass"
        frm.butok.PerformClick()
        frm = Open(Of frmdhcpserver)("Server1")
        frm.txtstartipadd4.Text = "120"
        frm.butcancel.PerformClick()
        Assert.Equal("192.168.1.100", Query("select start_ipadd from dhcpserver_tbl").Single()(0))
        Assert.Equal({"admin", "newpass", "Server1"}, Query("select * from dhcp_userlogin").Single())
    End Sub

    <Fact>
    Public Sub DhcpServerRefusesAnOctetOver255()
        TestDb.Fresh()
        Dim frm = Open(Of frmdhcpserver)("Server1")
        ' Typing raises no box here: the out-of-range fourth octet is only reported when OK is
        ' pressed.
        TypeIp("192.168.1.256", frm.txtstartipadd1, frm.txtstartipadd2, frm.txtstartipadd3, frm.txtstartipadd4)
        Assert.Equal({"Invalid ip address,please enter the value between 0-255"}, ModalCloser.Shown(AddressOf frm.butok.PerformClick))
        Assert.False(frm.IsDisposed)
        ' On the refusal the window stays open on the tab holding the bad value, and nothing is
        ' written.
        Assert.Same(frm.TabPage2, frm.TabControl1.SelectedTab)
        Assert.Empty(Query("select * from dhcpserver_tbl"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Ipv4PropertiesSaveAStaticAddressToThePcAndItsInterface()
        TestDb.Fresh()
        ' WS1 gets device number 2, and its ethernet0 row in route_ip uses ref 2. The address
        ' saved below goes into that row.
        Exec("insert into rout_dev(dev_no,dev_name) values (2,'WS1')")
        Exec("insert into route_ip(int_name,ref,rip_index) values ('ethernet0',2,2)")
        Dim frm = Open(Of frmipv4properties)("WS1")
        ' The window opens with automatic addressing and the address boxes disabled.
        Assert.True(frm.rdoipautomatic.Checked And Not frm.txtipadd1.Enabled)
        frm.rdoipstatic.Checked = True
        ' Choosing a static address also forces static DNS and enables the boxes.
        Assert.True(frm.rdodnsstatic.Checked And frm.txtipadd1.Enabled)
        TypeIp("192.168.1.10", frm.txtipadd1, frm.txtipadd2, frm.txtipadd3, frm.txtipadd4)
        TypeIp("255.255.255.0", frm.txtsubmask1, frm.txtsubmask2, frm.txtsubmask3, frm.txtsubmask4)
        TypeIp("192.168.1.1", frm.txtdefgate1, frm.txtdefgate2, frm.txtdefgate3, frm.txtdefgate4)
        frm.butok.PerformClick()
        Assert.Equal({"WS1", "192.168.1.10", "UA", False, "255.255.255.0", "192.168.1.1", False, "UA", "UA"}, Query("select * from pcipv4prop").Single())
        Assert.Equal({"192.168.1.10", "255.255.255.0"}, Query("select ip,mask from route_ip where ref=2").Single())

        frm = Open(Of frmipv4properties)("WS1")
        Assert.True(frm.rdoipstatic.Checked)
        Assert.Equal("10", frm.txtipadd4.Text)
        ' Switching back to automatic and pressing Cancel leaves the stored ipautomatic False.
        frm.rdoipautomatic.Checked = True
        frm.butcancel.PerformClick()
        Assert.Equal(False, Query("select ipautomatic from pcipv4prop").Single()(0))
    End Sub

    ' Clicking a device's box in the simulator's diagram (certsim.exp) opens its window; while it
    ' is open no other opens, and closing it gives the console back.
    <Fact>
    Public Sub DiagramClickOpensTheDeviceWindows()
        TestDb.Fresh()
        ' Cleared so a flag left set by another test does not block the diagram clicks.
        blnisfrunning = False
        Dim sim = OpenFromMenu(Of frmroutsim)("mnunetsim")
        Dim click = Sub(x As Integer, y As Integer) ClickDiagram(sim, x, y)
        ' This point opens the access point window; while it is open the console is read-only.
        click(340, 145)
        Dim ap As frmaccesspoint = OpenForm(Of frmaccesspoint)()
        Assert.True(sim.txtconsole.ReadOnly)
        ' The server's point does nothing while another device window is open.
        click(420, 45)
        Assert.Empty(Application.OpenForms.OfType(Of frmdhcpserver)())
        ap.Close()
        Assert.False(sim.txtconsole.ReadOnly)
        click(420, 45)
        OpenForm(Of frmdhcpserver)().Close()
        ' The workstation's point records WS1 as the device in use before opening its properties
        ' window.
        click(160, 145)
        Assert.Equal("WS1", deviceused)
        OpenForm(Of frmipv4properties)().Close()
        Assert.False(blnisfrunning)
        sim.Dispose()
    End Sub

    ' ipconfig on the workstation (the console's proctodisp_ipconfigall) shows what its IPv4
    ' properties window saved, and for a workstation never set what the window opens with (the
    ' address obtained automatically); with the address obtained automatically, ipconfig /renew
    ' takes the first address of the range the DHCP server window saved.
    <Fact>
    Public Sub IpconfigShowsTheSavedPropertiesAndRenewTakesTheServersRange()
        TestDb.Fresh()
        ' Closing without OK saves nothing, yet ipconfig still reports DHCP enabled, as the window
        ' opens with.
        Open(Of frmipv4properties)("WS1").Close()
        Assert.Contains("DHCP Enabled. . . . . . . . . . . : Yes", proctodisp_ipconfigall())
        Dim frm = Open(Of frmipv4properties)("WS1")
        frm.rdoipstatic.Checked = True
        TypeIp("192.168.1.10", frm.txtipadd1, frm.txtipadd2, frm.txtipadd3, frm.txtipadd4)
        TypeIp("255.255.255.0", frm.txtsubmask1, frm.txtsubmask2, frm.txtsubmask3, frm.txtsubmask4)
        ' OK stores the static address, and ipconfig reflects it straight away.
        frm.butok.PerformClick()
        Assert.Contains("IP Address. . . . . . . . . . . . : 192.168.1.10", proctodisp_ipconfigall())

        Dim srv = Open(Of frmdhcpserver)("Server1")
        TypeIp("192.168.1.100", srv.txtstartipadd1, srv.txtstartipadd2, srv.txtstartipadd3, srv.txtstartipadd4)
        TypeIp("192.168.1.150", srv.txtendipadd1, srv.txtendipadd2, srv.txtendipadd3, srv.txtendipadd4)
        TypeIp("255.255.255.0", srv.txtsubmask1, srv.txtsubmask2, srv.txtsubmask3, srv.txtsubmask4)
        srv.butok.PerformClick()
        frm = Open(Of frmipv4properties)("WS1")
        frm.rdoipautomatic.Checked = True
        ' Saving with automatic addressing sets up renew to take the server's range.
        frm.butok.PerformClick()
        Assert.Contains("IP Address. . . . . . . . . . . . : 192.168.1.100", proctodisp_ipconfigrenew())
        Assert.Equal("192.168.1.100", Query("select ipadd from pcipv4prop where hostname='WS1'").Single()(0))
    End Sub
End Class
