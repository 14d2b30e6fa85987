' Runs an access point settings window with two pages, Setup and Wireless, that share one Save and
' Cancel bar. On load and on Cancel, disp_accpointsetup and disp_accpointwireless read this
' device's rows, matched on hostname = deviceused, through the OleDb connection con, and fill the
' controls. Save writes the page in view back through save_accpointstaticipconf,
' save_accpointdhcpconf or save_accpointwirelessconf. Every SQL call goes through CreateCommand
' with positional parameters, and the text "UA" is written for any setting left blank and turned
' back into an empty box when read. Key-press and leave handlers keep the DHCP number boxes in
' range, and the radio and combo handlers lock or hide the fields that the chosen mode does not
' use.
Imports System.Data.OleDb

Partial Public Class frmaccesspoint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves focus to the user-count box once three characters are typed and the value fits an
    ''' octet. For example, "192" moves on while "300" is rejected. Shorter entries such as "10" are
    ''' never checked here. Clearing the box raises this event again, but with length 0 it does
    ''' nothing.
    ''' </summary>
    Private Sub txtdhcpstartip1_TextChanged(sender As Object, e As EventArgs) Handles txtdhcpstartip1.TextChanged
        If Len(txtdhcpstartip1.Text) >= 3 Then
            If ((Val(txtdhcpstartip1.Text) >= 0) And (Val(txtdhcpstartip1.Text) <= 255)) Then
                txtmaxdhcpusers.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtdhcpstartip1.Text = ""
                txtdhcpstartip1.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Backspace and "." are let through. Val reads only up to the second dot, so "1.2.3"
    ''' counts as 1.2.
    ''' </summary>
    Private Sub txtmaxdhcpusers_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmaxdhcpusers.KeyPress
        Dim validtextbox As String
        'restricts the text input as non-negative number
        validtextbox = "0123456789" & ChrW(Keys.Back) & "."
        ' Setting Handled drops every other key before it reaches the box, so letters and minus
        ' signs cannot be typed.
        If Not validtextbox.Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Runs when focus leaves the box. An empty box passes; Val later saves it as 0, and
    ''' disp_accpointsetup shows a saved 0 as blank.
    ''' </summary>
    Private Sub txtmaxdhcpusers_Leave(sender As Object, e As EventArgs) Handles txtmaxdhcpusers.Leave
        If Not txtmaxdhcpusers.Text = "" Then
            ' Val reads the leading number, so "25" is allowed while "0" or "255" are out of
            ' range. Focus is sent back so the user stays in the box.
            If Not (Val(txtmaxdhcpusers.Text) >= 1 And Val(txtmaxdhcpusers.Text) <= 254) Then
                MsgBox("Number of DHCP users value is out of range,value must be between 1-254")
                txtmaxdhcpusers.Text = ""
                txtmaxdhcpusers.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same key filter as the user-count box.
    ''' </summary>
    Private Sub txtclientlease_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtclientlease.KeyPress
        Dim validtextbox As String
        'restricts the text input as non-negative number
        validtextbox = "0123456789" & ChrW(Keys.Back) & "."
        If Not validtextbox.Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtclientlease_Leave(sender As Object, e As EventArgs) Handles txtclientlease.Leave
        ' There is no empty check here. Val("") is 0, which lies inside 0-1000, so a blank lease
        ' passes and is saved as 0.
        If Not (Val(txtclientlease.Text) >= 0 And Val(txtclientlease.Text) <= 1000) Then
            MsgBox("DHCP lease time value is out of range [0-1000]")
            txtclientlease.Text = ""
            txtclientlease.Focus()
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both when a radio button is checked and when it is unchecked, so each
    ''' handler of the pair acts only on its own check. This one locks the DHCP start, user count,
    ''' lease and the DNS boxes of the auto-configuration panel.
    ''' </summary>
    Private Sub rdodhcpdisable_CheckedChanged(sender As Object, e As EventArgs) Handles rdodhcpdisable.CheckedChanged
        If rdodhcpdisable.Checked = True Then
            txtdhcpstartip1.ReadOnly = True
            txtclientlease.ReadOnly = True
            txtmaxdhcpusers.ReadOnly = True
            Dns1Octet1Box.ReadOnly = True
            Dns1Octet2Box.ReadOnly = True
            Dns1Octet3Box.ReadOnly = True
            Dns1Octet4Box.ReadOnly = True
            Dns2Octet1Box.ReadOnly = True
            Dns2Octet2Box.ReadOnly = True
            Dns2Octet3Box.ReadOnly = True
            Dns2Octet4Box.ReadOnly = True
            Dns3Octet1Box.ReadOnly = True
            txtdns3i2.ReadOnly = True
            txtdns3i3.ReadOnly = True
            txtdns3i4.ReadOnly = True
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the handler above: it unlocks the same fields when the server is enabled.
    ''' </summary>
    Private Sub rdodhcpenable_CheckedChanged(sender As Object, e As EventArgs) Handles rdodhcpenable.CheckedChanged
        If rdodhcpenable.Checked = True Then
            txtdhcpstartip1.ReadOnly = False
            txtclientlease.ReadOnly = False
            txtmaxdhcpusers.ReadOnly = False
            Dns1Octet1Box.ReadOnly = False
            Dns1Octet2Box.ReadOnly = False
            Dns1Octet3Box.ReadOnly = False
            Dns1Octet4Box.ReadOnly = False
            Dns2Octet1Box.ReadOnly = False
            Dns2Octet2Box.ReadOnly = False
            Dns2Octet3Box.ReadOnly = False
            Dns2Octet4Box.ReadOnly = False
            Dns3Octet1Box.ReadOnly = False
            txtdns3i2.ReadOnly = False
            txtdns3i3.ReadOnly = False
            txtdns3i4.ReadOnly = False
        End If
    End Sub
    ''' <summary>
    ''' OleDb binds "?" markers by position, not by name, so values must be passed in the order
    ''' their markers appear in sql. For example, the update in save_accpointstaticipconf passes
    ''' deviceused last for its trailing where hostname=?. A Nothing value is bound as an empty
    ''' string. The command runs on con, which must be open when it executes.
    ''' </summary>
    Private Function CreateCommand(ByVal sql As String, ByVal ParamArray values() As Object) As OleDbCommand
        Dim cmd As New OleDbCommand(sql, con)
        For Each value As Object In values
            cmd.Parameters.AddWithValue("?", If(value, ""))
        Next
        Return cmd
    End Function
    Private Sub save_accpointstaticipconf()
        Dim dr As OleDbDataReader
        Dim qrystring As String
        Dim router_name, localsubmask, localip, dhcpstartip, gateway, interfacestr, staticdns1, staticdns2 As String
        Dim dhcpmaxusers, dhcplease As Integer
        Dim dhcpmacadd, routermacadd, hostnamestr, domainnamestr As String
        Dim result As String
        qrystring = ""
        localsubmask = ""
        gateway = ""
        interfacestr = "FastEthernet0"
        ' Assigning Nothing to an Integer stores 0. With DHCP off, max_dhcpusers is therefore
        ' saved as 0, which disp_accpointsetup reads as the server being off.
        dhcpmaxusers = Nothing

        If Not txtroutername.Text = "" Then
            router_name = txtroutername.Text
        Else
            router_name = "UA"
        End If
        If Not txthostname.Text = "" Then
            hostnamestr = txthostname.Text
        Else
            hostnamestr = "UA"
        End If
        If Not txtdomainname.Text = "" Then
            domainnamestr = txtdomainname.Text
        Else
            domainnamestr = "UA"
        End If

        If rdodhcpenable.Checked = True Then
            If Not txtdhcpstartip1.Text = "" Then
                dhcpstartip = lbldhcpstartip1.Text & txtdhcpstartip1.Text
            Else
                dhcpstartip = "UA"
            End If
            dhcpmaxusers = Val(txtmaxdhcpusers.Text)
            dhcplease = Val(txtclientlease.Text)
            ' A fixed prefix plus four random characters from CreateMacAddr, such as
            ' "00A0.c914.b3e7"; dhcpmacadd takes this same value.
            routermacadd = "00A0.c914."
            routermacadd = routermacadd & CreateMacAddr()
            dhcpmacadd = routermacadd
            If Not txtsetupstatic1dns1.Text = "" And Not txtsetupstatic2dns1.Text = "" And Not txtsetupstatic3dns1.Text = "" And Not txtsetupstatic4dns1.Text = "" Then
                staticdns1 = txtsetupstatic1dns1.Text & "." & txtsetupstatic2dns1.Text & "." & txtsetupstatic3dns1.Text & "." & txtsetupstatic4dns1.Text
            Else
                staticdns1 = "UA"
            End If
            If Not txtstatic1dns2.Text = "" And Not txtstatic2dns2.Text = "" And Not txtstatic3dns2.Text = "" And Not txtstatic4dns2.Text = "" Then
                staticdns2 = txtstatic1dns2.Text & "." & txtstatic2dns2.Text & "." & txtstatic3dns2.Text & "." & txtstatic4dns2.Text
            Else
                staticdns2 = "UA"
            End If
        Else
            dhcpstartip = "UA"
            staticdns1 = "UA"
            staticdns2 = "UA"
            dhcpmacadd = "UA"
            routermacadd = "UA"
        End If

        ' A complete local address draws a new router MAC, so with DHCP on, router_macadd ends up
        ' differing from dhcpmacadd. With DHCP off and no local address, both stay "UA".
        If Not txtsetuplocalip1.Text = "" And Not txtsetuplocalip2.Text = "" And Not txtsetuplocalip3.Text = "" And Not txtsetuplocalip4.Text = "" Then
            localip = txtsetuplocalip1.Text & "." & txtsetuplocalip2.Text & "." & txtsetuplocalip3.Text & "." & txtsetuplocalip4.Text
            routermacadd = "00A0.c914."
            routermacadd = routermacadd & CreateMacAddr()
        Else
            localip = "UA"
        End If
        If Not txtsetupsubmask1.Text = "" And Not txtsetupsubmask2.Text = "" And Not txtsetupsubmask3.Text = "" And Not txtsetupsubmask4.Text = "" Then
            localsubmask = txtsetupsubmask1.Text & "." & txtsetupsubmask2.Text & "." & txtsetupsubmask3.Text & "." & txtsetupsubmask4.Text
        Else
            localsubmask = "UA"
        End If
        If Not txtsetupgateway1.Text = "" And Not txtsetupgateway2.Text = "" And Not txtsetupgateway3.Text = "" And Not txtsetupgateway4.Text = "" Then
            gateway = txtsetupgateway1.Text & "." & txtsetupgateway2.Text & "." & txtsetupgateway3.Text & "." & txtsetupgateway4.Text
        Else
            gateway = "UA"
        End If
        Dim qry As OleDbCommand
        ' The reader is used only to tell whether a row already exists for deviceused.
        qry = CreateCommand("select * from accpoint_setup_staticip where hostname=? ", deviceused)
        dr = qry.ExecuteReader
        If dr.HasRows Then
            ' Values follow the marker order of the update, with deviceused last for the where
            ' clause.
            qrystring = "update accpoint_setup_staticip set localip_add=?,local_subnetmask=?,def_gateway=?, dhcp_startadd=?,max_dhcpusers=?,client_leasetime=?,staticdns1=?,staticdns2=?,interfacetype=?,dhcpmacadd=?,router_macadd=?,router_name=?,host_name=?,domain_name=? where hostname=? "
            result = CreateCommand(qrystring, localip, localsubmask, gateway, dhcpstartip, dhcpmaxusers, dhcplease, staticdns1, staticdns2, interfacestr, dhcpmacadd, routermacadd, router_name, hostnamestr, domainnamestr, deviceused).ExecuteNonQuery
        Else
            ' In the insert, deviceused is ninth to match hostname in the column list, so this
            ' value order differs from the update's.
            qrystring = "insert into accpoint_setup_staticip(localip_add,local_subnetmask,def_gateway,dhcp_startadd,max_dhcpusers,client_leasetime,staticdns1,staticdns2,hostname,interfacetype,dhcpmacadd,router_macadd,router_name,host_name,domain_name) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            result = CreateCommand(qrystring, localip, localsubmask, gateway, dhcpstartip, dhcpmaxusers, dhcplease, staticdns1, staticdns2, deviceused, interfacestr, dhcpmacadd, routermacadd, router_name, hostnamestr, domainnamestr).ExecuteNonQuery
        End If
        dr.Close()
    End Sub
    ''' <summary>
    ''' Builds the DHCP configuration values from the other set of boxes and saves them to
    ''' accpoint_setup_autoconfdhcp the same way: update when this device has a row, insert
    ''' otherwise.
    ''' </summary>
    Private Sub save_accpointdhcpconf()
        Dim dr As OleDbDataReader
        Dim qrystring As String
        Dim router_name, localsubmask, localip, dhcpstartip, interfacestr, staticdns1, staticdns2 As String
        Dim dhcpmaxusers, dhcplease As Integer
        Dim dhcpmacadd, routermacadd, hostnamestr, domainnamestr As String
        Dim result1 As String
        interfacestr = "FastEthernet0"
        dhcpmaxusers = Nothing

        If Not txtroutername.Text = "" Then
            router_name = txtroutername.Text
        Else
            router_name = "UA"
        End If
        If Not txthostname.Text = "" Then
            hostnamestr = txthostname.Text
        Else
            hostnamestr = "UA"
        End If
        If Not txtdomainname.Text = "" Then
            domainnamestr = txtdomainname.Text
        Else
            domainnamestr = "UA"
        End If
        ' Without a complete local IP, router_macadd is "UA", and the subnet mask below is also
        ' "UA" even if one was chosen.
        If Not txtlocalip1.Text = "" And Not txtlocalip2.Text = "" And Not txtlocalip3.Text = "" And Not txtlocalip4.Text = "" Then
            localip = txtlocalip1.Text & "." & txtlocalip2.Text & "." & txtlocalip3.Text & "." & txtlocalip4.Text
            routermacadd = "00A0.c914."
            routermacadd = routermacadd & CreateMacAddr()
        Else
            localip = "UA"
            routermacadd = "UA"
        End If
        ' The mask is taken whole from the combo's text rather than from four boxes.
        If Not cmblocalsubmask.Text = "" And Not localip = "UA" Then
            localsubmask = cmblocalsubmask.Text
        Else
            localsubmask = "UA"
        End If

        If rdodhcpenable.Checked = True Then
            If Not txtdhcpstartip1.Text = "" Then
                dhcpstartip = lbldhcpstartip1.Text & txtdhcpstartip1.Text
            Else
                dhcpstartip = "UA"
            End If
            dhcpmaxusers = Val(txtmaxdhcpusers.Text)
            dhcplease = Val(txtclientlease.Text)
            ' Here the DHCP MAC is drawn on its own, separate from the router MAC.
            dhcpmacadd = "00A0.c914."
            dhcpmacadd = dhcpmacadd & CreateMacAddr()
            If Not Dns1Octet1Box.Text = "" And Not Dns1Octet2Box.Text = "" And Not Dns1Octet3Box.Text = "" And Not Dns1Octet4Box.Text = "" Then
                staticdns1 = Dns1Octet1Box.Text & "." & Dns1Octet2Box.Text & "." & Dns1Octet3Box.Text & "." & Dns1Octet4Box.Text
            Else
                staticdns1 = "UA"
            End If
            If Not Dns2Octet1Box.Text = "" And Not Dns2Octet2Box.Text = "" And Not Dns2Octet3Box.Text = "" And Not Dns2Octet4Box.Text = "" Then
                staticdns2 = Dns2Octet1Box.Text & "." & Dns2Octet2Box.Text & "." & Dns2Octet3Box.Text & "." & Dns2Octet4Box.Text
            Else
                staticdns2 = "UA"
            End If
        Else
            dhcpstartip = "UA"
            staticdns1 = "UA"
            staticdns2 = "UA"
            dhcpmacadd = "UA"
        End If
        Dim qry As OleDbCommand
        qry = CreateCommand("select * from accpoint_setup_autoconfdhcp where hostname=?", deviceused)
        dr = qry.ExecuteReader
        If dr.HasRows Then
            ' The update sets no MAC columns, so dhcpmacadd and router_macadd keep what the first
            ' insert stored for this device.
            qrystring = "update accpoint_setup_autoconfdhcp set localip_add=?,local_subnetmask=?,dhcp_startadd=?,max_dhcpusers=?,client_leasetime=?,staticdns1=?,staticdns2=?,interfacetype=?,router_name=?,host_name=?,domain_name=? where hostname=? "
            result1 = CreateCommand(qrystring, localip, localsubmask, dhcpstartip, dhcpmaxusers, dhcplease, staticdns1, staticdns2, interfacestr, router_name, hostnamestr, domainnamestr, deviceused).ExecuteNonQuery
        Else
            qrystring = "insert into accpoint_setup_autoconfdhcp(localip_add,local_subnetmask,dhcp_startadd,max_dhcpusers,client_leasetime,staticdns1,staticdns2,hostname,interfacetype,dhcpmacadd,router_macadd,router_name,host_name,domain_name) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            result1 = CreateCommand(qrystring, localip, localsubmask, dhcpstartip, dhcpmaxusers, dhcplease, staticdns1, staticdns2, deviceused, interfacestr, dhcpmacadd, routermacadd, router_name, hostnamestr, domainnamestr).ExecuteNonQuery
        End If
        dr.Close()
    End Sub
    ''' <summary>
    ''' Opens on the Setup page with the settings saved for this access point.
    ''' </summary>
    Private Sub frmaccesspoint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both pages are filled here on load rather than when first shown, so switching pages
        ' later does not reload them.
        Call butsetup_Click(butsetup, EventArgs.Empty)
        Call disp_accpointsetup()
        Call disp_accpointwireless()
    End Sub
    ''' <summary>
    ''' Lets the simulator open device windows again and gives its console back.
    ''' </summary>
    Private Sub frmaccesspoint_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        blnisfrunning = False
        Call proctoenable_simconsole()
    End Sub
    Private Sub butsetup_Click(sender As Object, e As EventArgs) Handles butsetup.Click
        lbltext.Text = "Setup"
        wirelesstablepanellayout.Visible = False
        basicsetuptablepanellayout.Visible = True
        ' The page in view takes the rows of both pages.
        TableLayoutPanel1.RowStyles(2) = New RowStyle(SizeType.Percent, 53.78378!)
        ' The hidden page's row gets an absolute height of 0 so it takes no space;
        ' butwireless_Click swaps the two values.
        TableLayoutPanel1.RowStyles(3) = New RowStyle(SizeType.Absolute, 0)
        ' Panel5 is shown only with the Wireless page, and the DHCP client table button only with
        ' Setup.
        Panel5.Visible = False
        butdhcpclienttable.Visible = True
    End Sub
    Private Sub butwireless_Click(sender As Object, e As EventArgs) Handles butwireless.Click
        lbltext.Text = "Wireless"
        basicsetuptablepanellayout.Visible = False
        wirelesstablepanellayout.Visible = True
        TableLayoutPanel1.RowStyles(2) = New RowStyle(SizeType.Absolute, 0)
        TableLayoutPanel1.RowStyles(3) = New RowStyle(SizeType.Percent, 53.78378!)
        Panel5.Visible = True
        butdhcpclienttable.Visible = False
        ' Each visit to the Wireless page starts on its first panel.
        Call disp_wirelesssubpage(panelbasicwireset)
    End Sub
    Private Sub WirelessStepOneButton_Click(sender As Object, e As EventArgs) Handles WirelessStepOneButton.Click
        Call disp_wirelesssubpage(panelbasicwireset)
    End Sub
    Private Sub WirelessStepTwoButton_Click(sender As Object, e As EventArgs) Handles WirelessStepTwoButton.Click
        Call disp_wirelesssubpage(panwiresecmode)
    End Sub
    Private Sub WirelessStepThreeButton_Click(sender As Object, e As EventArgs) Handles WirelessStepThreeButton.Click
        Call disp_wirelesssubpage(panelwirelessmacfilter1)
    End Sub
    ''' <summary>
    ''' Shows one of the three wireless panels, at the top of the page, and hides the others.
    ''' </summary>
    Private Sub disp_wirelesssubpage(ByVal pnlsub As Panel)
        ' Is compares references, so only the panel passed in stays visible. Moving it to (0, 0)
        ' puts each panel in the same spot.
        panelbasicwireset.Visible = (pnlsub Is panelbasicwireset)
        panwiresecmode.Visible = (pnlsub Is panwiresecmode)
        panelwirelessmacfilter1.Visible = (pnlsub Is panelwirelessmacfilter1)
        pnlsub.Location = New Point(0, 0)
    End Sub
    ''' <summary>
    ''' One bar serves both pages: it saves the page in view. The setup is kept in the table of
    ''' the connection type chosen, and the other type's row of this access point is dropped.
    ''' </summary>
    Private Sub butwirelesssave_Click(sender As Object, e As EventArgs) Handles butwirelesssave.Click
        ' The visible page decides what gets saved. The Setup choice compares cmbbasicsetup's text
        ' with "Static IP", and any other text saves the DHCP configuration.
        If basicsetuptablepanellayout.Visible = True Then
            If cmbbasicsetup.Text = "Static IP" Then
                Call save_accpointstaticipconf()
                ' The other table's row is removed after saving, so the next load finds only the
                ' chosen type's row for this device.
                CreateCommand("delete from accpoint_setup_autoconfdhcp where hostname=?", deviceused).ExecuteNonQuery()
            Else
                Call save_accpointdhcpconf()
                CreateCommand("delete from accpoint_setup_staticip where hostname=?", deviceused).ExecuteNonQuery()
            End If
        Else
            Call save_accpointwirelessconf()
        End If
    End Sub
    ''' <summary>
    ''' Puts back what was last saved, on both pages.
    ''' </summary>
    Private Sub butwirelesscancel_Click(sender As Object, e As EventArgs) Handles butwirelesscancel.Click
        Call disp_accpointsetup()
        Call disp_accpointwireless()
    End Sub
    ''' <summary>
    ''' Fills the Setup page from accpoint_setup_staticip or accpoint_setup_autoconfdhcp; with no
    ''' row the page is blank, with DHCP configuration and the DHCP server disabled.
    ''' </summary>
    Private Sub disp_accpointsetup()
        Dim dr As OleDbDataReader
        Dim pnl As Panel
        Dim ctl As Control
        Dim blnstatic As Boolean

        ' Only TextBoxes sitting directly in these three panels are cleared; controls inside
        ' nested containers keep their text.
        For Each pnl In New Panel() {panelstaticip, panelrouterip, panelautodhcpip}
            For Each ctl In pnl.Controls
                If TypeOf ctl Is TextBox Then ctl.Text = ""
            Next
        Next
        cmblocalsubmask.SelectedIndex = -1
        ' The static table is read first, so if both tables hold a row for this device, the static
        ' one is shown.
        dr = CreateCommand("select * from accpoint_setup_staticip where hostname=?", deviceused).ExecuteReader
        blnstatic = dr.HasRows
        If blnstatic = False Then
            dr.Close()
            dr = CreateCommand("select * from accpoint_setup_autoconfdhcp where hostname=?", deviceused).ExecuteReader
        End If
        If dr.Read() Then
            If blnstatic = True Then
                Call disp_ipaddinboxes(dr("localip_add"), {txtsetuplocalip1, txtsetuplocalip2, txtsetuplocalip3, txtsetuplocalip4})
                Call disp_ipaddinboxes(dr("local_subnetmask"), {txtsetupsubmask1, txtsetupsubmask2, txtsetupsubmask3, txtsetupsubmask4})
                Call disp_ipaddinboxes(dr("def_gateway"), {txtsetupgateway1, txtsetupgateway2, txtsetupgateway3, txtsetupgateway4})
                Call disp_ipaddinboxes(dr("staticdns1"), {txtsetupstatic1dns1, txtsetupstatic2dns1, txtsetupstatic3dns1, txtsetupstatic4dns1})
                Call disp_ipaddinboxes(dr("staticdns2"), {txtstatic1dns2, txtstatic2dns2, txtstatic3dns2, txtstatic4dns2})
            Else
                Call disp_ipaddinboxes(dr("localip_add"), {txtlocalip1, txtlocalip2, txtlocalip3, txtlocalip4})
                ' FindStringExact returns -1 when the saved mask, such as "UA", is not in the
                ' list, which leaves no mask selected.
                cmblocalsubmask.SelectedIndex = cmblocalsubmask.FindStringExact(dr("local_subnetmask"))
                Call disp_ipaddinboxes(dr("staticdns1"), {Dns1Octet1Box, Dns1Octet2Box, Dns1Octet3Box, Dns1Octet4Box})
                Call disp_ipaddinboxes(dr("staticdns2"), {Dns2Octet1Box, Dns2Octet2Box, Dns2Octet3Box, Dns2Octet4Box})
            End If
            ' The DHCP server was on when a start address or a user count was saved.
            rdodhcpenable.Checked = (dr("dhcp_startadd") <> "UA" Or dr("max_dhcpusers") <> 0)
            rdodhcpdisable.Checked = Not rdodhcpenable.Checked
            If dr("dhcp_startadd") <> "UA" Then txtdhcpstartip1.Text = Mid(dr("dhcp_startadd"), Len(lbldhcpstartip1.Text) + 1)
            If rdodhcpenable.Checked = True Then
                ' A saved count of 0 shows as an empty box; the lease is shown as saved, including
                ' 0.
                txtmaxdhcpusers.Text = IIf(dr("max_dhcpusers") = 0, "", dr("max_dhcpusers"))
                txtclientlease.Text = dr("client_leasetime")
            End If
            ' "UA" is turned back into an empty box, so saving without changes writes "UA" again.
            txtroutername.Text = IIf(dr("router_name") = "UA", "", dr("router_name"))
            txthostname.Text = IIf(dr("host_name") = "UA", "", dr("host_name"))
            txtdomainname.Text = IIf(dr("domain_name") = "UA", "", dr("domain_name"))
        Else
            rdodhcpdisable.Checked = True
        End If
        dr.Close()
        ' Index 1 is picked when the static table had the row, and 0 otherwise, including when no
        ' row exists.
        cmbbasicsetup.SelectedIndex = IIf(blnstatic, 1, 0)
        ' Setting Checked to the value it already has raises no CheckedChanged, so both handlers
        ' are called directly to apply the read-only state of whichever button is now checked.
        Call rdodhcpenable_CheckedChanged(rdodhcpenable, EventArgs.Empty)
        Call rdodhcpdisable_CheckedChanged(rdodhcpdisable, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Saves the Wireless page of this access point to accpoint_wireless, "UA" for what is unset.
    ''' </summary>
    Private Sub save_accpointwirelessconf()
        Dim wireconf, ssid, channel, secmode, seckey, macmode As String

        ' Only two values are stored: "Manual" when that button is checked and "UA" otherwise;
        ' disp_accpointwireless tests for "Manual".
        wireconf = IIf(rdowiremanual.Checked, "Manual", "UA")
        ssid = IIf(txtssidname.Text = "", "UA", txtssidname.Text)
        channel = IIf(cmbwirelesschannel.Text = "", "UA", cmbwirelesschannel.Text)
        secmode = IIf(cmbsecmode.Text = "", "UA", cmbsecmode.Text)
        ' A key is kept only for a security mode that uses one.
        seckey = IIf(cmbsecmode.SelectedIndex > 0 And txtweppassword.Text <> "", txtweppassword.Text, "UA")
        ' Gives "UA" when neither permit nor prevent is checked, and disp_accpointwireless then
        ' checks neither.
        macmode = fetch_macfiltermode("UA")
        ' The old row is deleted and a fresh one inserted, so a save leaves one accpoint_wireless
        ' row per device. The two flags are stored as the Checked state of the enable buttons, and
        ' netw_mode is stored as typed, blank included.
        CreateCommand("delete from accpoint_wireless where hostname=?", deviceused).ExecuteNonQuery()
        CreateCommand("insert into accpoint_wireless(hostname,wireless_conf,netw_mode,ssid,channel,ssid_broadcast,sec_mode,sec_key,macfilter_enabled,macfilter_mode) values (?,?,?,?,?,?,?,?,?,?)",
                      deviceused, wireconf, txtwirenetwmode.Text, ssid, channel, rdossidenable.Checked, secmode, seckey, rdowiremacenable.Checked, macmode).ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Fills the Wireless page from accpoint_wireless. With no row the radio buttons are clear,
    ''' security and the MAC filter disabled.
    ''' </summary>
    Private Sub disp_accpointwireless()
        Dim dr As OleDbDataReader
        dr = CreateCommand("select * from accpoint_wireless where hostname=?", deviceused).ExecuteReader
        If dr.Read() Then
            rdowiremanual.Checked = (dr("wireless_conf") = "Manual")
            txtwirenetwmode.Text = dr("netw_mode")
            txtssidname.Text = IIf(dr("ssid") = "UA", "", dr("ssid"))
            ' An unsaved channel ("UA") is not in the list, so FindStringExact gives -1 and no
            ' channel is selected.
            cmbwirelesschannel.SelectedIndex = cmbwirelesschannel.FindStringExact(dr("channel"))
            rdossidenable.Checked = dr("ssid_broadcast")
            rdossiddisable.Checked = Not dr("ssid_broadcast")
            ' Math.Max turns a not-found -1 into 0, the first mode, which
            ' cmbsecmode_SelectedIndexChanged treats as taking no key.
            cmbsecmode.SelectedIndex = Math.Max(cmbsecmode.FindStringExact(dr("sec_mode")), 0)
            txtweppassword.Text = IIf(dr("sec_key") = "UA", "", dr("sec_key"))
            rdowiremacenable.Checked = dr("macfilter_enabled")
            rdowiremacdisable.Checked = Not dr("macfilter_enabled")
            ' A saved mode of "UA" checks neither button.
            rdomacpermit.Checked = (dr("macfilter_mode") = "p")
            rdomacprevent.Checked = (dr("macfilter_mode") = "d")
        Else
            rdowiremanual.Checked = False
            txtssidname.Text = ""
            cmbwirelesschannel.SelectedIndex = -1
            rdossidenable.Checked = False
            rdossiddisable.Checked = False
            cmbsecmode.SelectedIndex = 0
            txtweppassword.Text = ""
            rdowiremacdisable.Checked = True
            rdomacpermit.Checked = False
            rdomacprevent.Checked = False
        End If
        dr.Close()
        ' These handlers are called directly because assigning an unchanged value raises no event,
        ' so the key box and MAC filter options always match what was loaded.
        Call cmbsecmode_SelectedIndexChanged(cmbsecmode, EventArgs.Empty)
        Call rdowiremacenable_CheckedChanged(rdowiremacenable, EventArgs.Empty)
        Call rdowiremacdisable_CheckedChanged(rdowiremacdisable, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' WEP and WPA2 take a key; with security disabled the key is hidden.
    ''' </summary>
    Private Sub cmbsecmode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbsecmode.SelectedIndexChanged
        lblweppassword.Visible = (cmbsecmode.SelectedIndex > 0)
        txtweppassword.Visible = (cmbsecmode.SelectedIndex > 0)
    End Sub
    ''' <summary>
    ''' As with the DHCP pair, each handler acts only when its own button becomes checked.
    ''' </summary>
    Private Sub rdowiremacenable_CheckedChanged(sender As Object, e As EventArgs) Handles rdowiremacenable.CheckedChanged
        If rdowiremacenable.Checked = True Then
            Call disp_macfilteroptions(True)
        End If
    End Sub
    Private Sub rdowiremacdisable_CheckedChanged(sender As Object, e As EventArgs) Handles rdowiremacdisable.CheckedChanged
        If rdowiremacdisable.Checked = True Then
            Call disp_macfilteroptions(False)
        End If
    End Sub
    ''' <summary>
    ''' Shows or hides the permit and prevent choices and the edit-list button together.
    ''' </summary>
    Private Sub disp_macfilteroptions(ByVal blnshow As Boolean)
        lblmacprevent.Visible = blnshow
        rdomacprevent.Visible = blnshow
        lblmacprevent1.Visible = blnshow
        lblmacpermit.Visible = blnshow
        rdomacpermit.Visible = blnshow
        lblmacpermit1.Visible = blnshow
        buteditmacfilter.Visible = blnshow
    End Sub
    ''' <summary>
    ''' The MAC filter mode chosen: "p" permit, "d" prevent, strnone when neither is checked.
    ''' </summary>
    Private Function fetch_macfiltermode(ByVal strnone As String) As String
        ' Permit is tested first, so it wins if both are checked.
        If rdomacpermit.Checked = True Then Return "p"
        If rdomacprevent.Checked = True Then Return "d"
        Return strnone
    End Function
    ''' <summary>
    ''' Opens the MAC filter list; its rows are saved with the mode chosen here (p permit only the
    ''' listed PCs, d prevent them).
    ''' </summary>
    Private Sub buteditmacfilter_Click(sender As Object, e As EventArgs) Handles buteditmacfilter.Click
        ' With neither mode checked, this passes "" rather than the "UA" used when saving. The
        ' mode is stored in wmacpdeny before the list form is created.
        wmacpdeny = fetch_macfiltermode("")
        gblnnetdgmclose = True
        Dim objfrm As New frmmacaddfilterlist
        ' Show opens the list without blocking, so this method returns at once and each click
        ' opens another window.
        objfrm.Show()
    End Sub
    Private Sub butdhcpclienttable_Click(sender As Object, e As EventArgs) Handles butdhcpclienttable.Click
        ' Likewise opens a new, non-blocking DHCP client table window on each click.
        Dim objfrm As New frmdhcpclienttable
        objfrm.Show()
    End Sub
    ''' <summary>
    ''' Returns four characters alternating letter and digit, such as "b3e7". Callers append them to
    ''' "00A0.c914." to form the last group of a MAC address.
    ''' </summary>
    Function CreateMacAddr() As String
        Dim routermacaddr As String
        Dim i As Integer
        routermacaddr = ""
        ' Randomize reseeds from the system timer, so successive calls give different sequences.
        Randomize()
        For i = 0 To 1
            routermacaddr = routermacaddr & AtoF() & zerotoNine()
        Next
        Return routermacaddr
    End Function
    Function AtoF() As String
        ' The Rnd fraction is scaled, Mod 6 keeps a remainder under 6, and adding 97 counts that
        ' remainder from "a".
        Return Chr(97 + Rnd() * 862150000 Mod 6)
    End Function
    Function zerotoNine() As String
        ' Same scheme with Mod 10, counted from code 48, "0".
        Return Chr(48 + Rnd() * 862150000 Mod 10)
    End Function
End Class
