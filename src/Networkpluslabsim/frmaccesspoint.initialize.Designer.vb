Partial Class frmaccesspoint
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmaccesspoint))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.butstatus = New System.Windows.Forms.Button()
        Me.butadm = New System.Windows.Forms.Button()
        Me.butapplgam = New System.Windows.Forms.Button()
        Me.butaccrest = New System.Windows.Forms.Button()
        Me.butsecurity = New System.Windows.Forms.Button()
        Me.butwireless = New System.Windows.Forms.Button()
        Me.butsetup = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.WirelessStepFourButton = New System.Windows.Forms.Button()
        Me.WirelessStepThreeButton = New System.Windows.Forms.Button()
        Me.WirelessStepTwoButton = New System.Windows.Forms.Button()
        Me.WirelessStepOneButton = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbltext = New System.Windows.Forms.Label()
        Me.wirelesstablepanellayout = New System.Windows.Forms.TableLayoutPanel()
        Me.panelwirelesssecurity = New System.Windows.Forms.Panel()
        Me.panelwirelessmacfilter1 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.rdowiremacenable = New System.Windows.Forms.RadioButton()
        Me.rdowiremacdisable = New System.Windows.Forms.RadioButton()
        Me.lblwiremacfilter = New System.Windows.Forms.Label()
        Me.buteditmacfilter = New System.Windows.Forms.Button()
        Me.lblmacprevent = New System.Windows.Forms.Label()
        Me.lblmacpermit1 = New System.Windows.Forms.Label()
        Me.rdomacprevent = New System.Windows.Forms.RadioButton()
        Me.rdomacpermit = New System.Windows.Forms.RadioButton()
        Me.lblmacpermit = New System.Windows.Forms.Label()
        Me.lblmacprevent1 = New System.Windows.Forms.Label()
        Me.panelbasicwireset = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lblwirelessconf = New System.Windows.Forms.Label()
        Me.rdowiremanual = New System.Windows.Forms.RadioButton()
        Me.rdowifisetup = New System.Windows.Forms.RadioButton()
        Me.rdossiddisable = New System.Windows.Forms.RadioButton()
        Me.rdossidenable = New System.Windows.Forms.RadioButton()
        Me.cmbwirelesschannel = New System.Windows.Forms.ComboBox()
        Me.lblssidbroadcast = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtssidname = New System.Windows.Forms.TextBox()
        Me.lblwirenetwname = New System.Windows.Forms.Label()
        Me.txtwirenetwmode = New System.Windows.Forms.TextBox()
        Me.lblwirelessnetwmode = New System.Windows.Forms.Label()
        Me.panwiresecmode = New System.Windows.Forms.Panel()
        Me.txtweppassword = New System.Windows.Forms.TextBox()
        Me.lblsecmode = New System.Windows.Forms.Label()
        Me.lblweppassword = New System.Windows.Forms.Label()
        Me.cmbsecmode = New System.Windows.Forms.ComboBox()
        Me.panelwirelesstext = New System.Windows.Forms.Panel()
        Me.lblwifisetup = New System.Windows.Forms.Label()
        Me.panelwirelessdescr = New System.Windows.Forms.Panel()
        Me.lblnetmode = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.butwirelesssave = New System.Windows.Forms.Button()
        Me.butdhcpclienttable = New System.Windows.Forms.Button()
        Me.butwirelesscancel = New System.Windows.Forms.Button()
        Me.basicsetuptablepanellayout = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lbldhcpservdescr = New System.Windows.Forms.Label()
        Me.lblrouteip = New System.Windows.Forms.Label()
        Me.pannetsetup = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.lblstaticipexpln = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.panelrouterip = New System.Windows.Forms.Panel()
        Me.lblroutername = New System.Windows.Forms.Label()
        Me.txtroutername = New System.Windows.Forms.TextBox()
        Me.txthostname = New System.Windows.Forms.TextBox()
        Me.lblminutes = New System.Windows.Forms.Label()
        Me.lblhostname = New System.Windows.Forms.Label()
        Me.txtclientlease = New System.Windows.Forms.TextBox()
        Me.lblclientleasetime = New System.Windows.Forms.Label()
        Me.lbldomainname = New System.Windows.Forms.Label()
        Me.txtdomainname = New System.Windows.Forms.TextBox()
        Me.txtmaxdhcpusers = New System.Windows.Forms.TextBox()
        Me.lbllocalipadd = New System.Windows.Forms.Label()
        Me.lblmaxnumdhcpusers = New System.Windows.Forms.Label()
        Me.txtlocalip1 = New System.Windows.Forms.TextBox()
        Me.txtdhcpstartip1 = New System.Windows.Forms.TextBox()
        Me.lbllocalip1 = New System.Windows.Forms.Label()
        Me.lbldhcpstartip1 = New System.Windows.Forms.Label()
        Me.txtlocalip2 = New System.Windows.Forms.TextBox()
        Me.lbldhcpstartip = New System.Windows.Forms.Label()
        Me.lbllocalip2 = New System.Windows.Forms.Label()
        Me.rdodhcpdisable = New System.Windows.Forms.RadioButton()
        Me.txtlocalip3 = New System.Windows.Forms.TextBox()
        Me.rdodhcpenable = New System.Windows.Forms.RadioButton()
        Me.lbllocalip3 = New System.Windows.Forms.Label()
        Me.lbldhcpserv = New System.Windows.Forms.Label()
        Me.txtlocalip4 = New System.Windows.Forms.TextBox()
        Me.cmblocalsubmask = New System.Windows.Forms.ComboBox()
        Me.lbllocalsubnetmask = New System.Windows.Forms.Label()
        Me.cmbbasicsetup = New System.Windows.Forms.ComboBox()
        Me.panelautodhcpip = New System.Windows.Forms.Panel()
        Me.lbld3i3 = New System.Windows.Forms.Label()
        Me.lbld2i3 = New System.Windows.Forms.Label()
        Me.lbld1i3 = New System.Windows.Forms.Label()
        Me.lbld3i2 = New System.Windows.Forms.Label()
        Me.lbld2i2 = New System.Windows.Forms.Label()
        Me.lbld1i2 = New System.Windows.Forms.Label()
        Me.lbld3i1 = New System.Windows.Forms.Label()
        Me.lbld2i1 = New System.Windows.Forms.Label()
        Me.lbld1i1 = New System.Windows.Forms.Label()
        Me.txtdns3i4 = New System.Windows.Forms.TextBox()
        Me.txtdns3i3 = New System.Windows.Forms.TextBox()
        Me.txtdns3i2 = New System.Windows.Forms.TextBox()
        Me.Dns3Octet1Box = New System.Windows.Forms.TextBox()
        Me.Dns2Octet4Box = New System.Windows.Forms.TextBox()
        Me.Dns2Octet3Box = New System.Windows.Forms.TextBox()
        Me.Dns2Octet2Box = New System.Windows.Forms.TextBox()
        Me.Dns2Octet1Box = New System.Windows.Forms.TextBox()
        Me.Dns1Octet4Box = New System.Windows.Forms.TextBox()
        Me.Dns1Octet3Box = New System.Windows.Forms.TextBox()
        Me.Dns1Octet2Box = New System.Windows.Forms.TextBox()
        Me.Dns1Octet1Box = New System.Windows.Forms.TextBox()
        Me.lblstaticdns3 = New System.Windows.Forms.Label()
        Me.lblstaticdns2 = New System.Windows.Forms.Label()
        Me.lblstaticdns1 = New System.Windows.Forms.Label()
        Me.panelstaticip = New System.Windows.Forms.Panel()
        Me.lblstatic3dns3 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblstatic3dns1 = New System.Windows.Forms.Label()
        Me.lblstatic2dns3 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lblstatic2dns1 = New System.Windows.Forms.Label()
        Me.lblstatic1dns3 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblstatic1dns1 = New System.Windows.Forms.Label()
        Me.txtstatic4dns3 = New System.Windows.Forms.TextBox()
        Me.txtstatic3dns3 = New System.Windows.Forms.TextBox()
        Me.txtstatic2dns3 = New System.Windows.Forms.TextBox()
        Me.txtstatic1dns3 = New System.Windows.Forms.TextBox()
        Me.txtstatic4dns2 = New System.Windows.Forms.TextBox()
        Me.txtstatic3dns2 = New System.Windows.Forms.TextBox()
        Me.txtstatic2dns2 = New System.Windows.Forms.TextBox()
        Me.txtstatic1dns2 = New System.Windows.Forms.TextBox()
        Me.txtsetupstatic4dns1 = New System.Windows.Forms.TextBox()
        Me.txtsetupstatic3dns1 = New System.Windows.Forms.TextBox()
        Me.txtsetupstatic2dns1 = New System.Windows.Forms.TextBox()
        Me.txtsetupstatic1dns1 = New System.Windows.Forms.TextBox()
        Me.txtsetupgateway4 = New System.Windows.Forms.TextBox()
        Me.txtsetupgateway3 = New System.Windows.Forms.TextBox()
        Me.txtsetupgateway2 = New System.Windows.Forms.TextBox()
        Me.txtsetupgateway1 = New System.Windows.Forms.TextBox()
        Me.lblsetupgateway3 = New System.Windows.Forms.Label()
        Me.lblsetupgateway2 = New System.Windows.Forms.Label()
        Me.lblsetupgateway1 = New System.Windows.Forms.Label()
        Me.lblsetupsubmask3 = New System.Windows.Forms.Label()
        Me.lblsetupsubmask2 = New System.Windows.Forms.Label()
        Me.lblsetupsubmask1 = New System.Windows.Forms.Label()
        Me.txtsetupsubmask4 = New System.Windows.Forms.TextBox()
        Me.txtsetupsubmask3 = New System.Windows.Forms.TextBox()
        Me.txtsetupsubmask2 = New System.Windows.Forms.TextBox()
        Me.txtsetupsubmask1 = New System.Windows.Forms.TextBox()
        Me.txtsetuplocalip3 = New System.Windows.Forms.TextBox()
        Me.txtsetuplocalip4 = New System.Windows.Forms.TextBox()
        Me.txtsetuplocalip2 = New System.Windows.Forms.TextBox()
        Me.lblsetuplocalip2 = New System.Windows.Forms.Label()
        Me.lblsetuplocalip3 = New System.Windows.Forms.Label()
        Me.lblsetuplocalip1 = New System.Windows.Forms.Label()
        Me.txtsetuplocalip1 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.wirelesstablepanellayout.SuspendLayout()
        Me.panelwirelesssecurity.SuspendLayout()
        Me.panelwirelessmacfilter1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.panelbasicwireset.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.panwiresecmode.SuspendLayout()
        Me.panelwirelesstext.SuspendLayout()
        Me.panelwirelessdescr.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.basicsetuptablepanellayout.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.pannetsetup.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.panelrouterip.SuspendLayout()
        Me.panelautodhcpip.SuspendLayout()
        Me.panelstaticip.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.wirelesstablepanellayout, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel21, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.basicsetuptablepanellayout, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.27027!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.94595!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.78378!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(774, 522)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel6.Controls.Add(Me.Button11)
        Me.Panel6.Controls.Add(Me.Button10)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(768, 32)
        Me.Panel6.TabIndex = 2
        '
        'Button11
        '
        Me.Button11.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.SystemColors.Window
        Me.Button11.Location = New System.Drawing.Point(606, 7)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(124, 23)
        Me.Button11.TabIndex = 2
        Me.Button11.Text = "Firmware Version 1.0"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.SystemColors.Window
        Me.Button10.Location = New System.Drawing.Point(6, -4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(217, 45)
        Me.Button10.TabIndex = 1
        Me.Button10.Text = "LINKSYS"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.01365!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 77.98635!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 192.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel5, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 41)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.31579!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.68421!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(768, 127)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.GrayText
        Me.TableLayoutPanel2.SetColumnSpan(Me.Panel4, 2)
        Me.Panel4.Controls.Add(Me.butstatus)
        Me.Panel4.Controls.Add(Me.butadm)
        Me.Panel4.Controls.Add(Me.butapplgam)
        Me.Panel4.Controls.Add(Me.butaccrest)
        Me.Panel4.Controls.Add(Me.butsecurity)
        Me.Panel4.Controls.Add(Me.butwireless)
        Me.Panel4.Controls.Add(Me.butsetup)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(129, 52)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(636, 40)
        Me.Panel4.TabIndex = 3
        '
        'butstatus
        '
        Me.butstatus.Enabled = False
        Me.butstatus.FlatAppearance.BorderSize = 0
        Me.butstatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butstatus.ForeColor = System.Drawing.SystemColors.Window
        Me.butstatus.Location = New System.Drawing.Point(555, 10)
        Me.butstatus.Name = "butstatus"
        Me.butstatus.Size = New System.Drawing.Size(58, 23)
        Me.butstatus.TabIndex = 6
        Me.butstatus.Text = "Status"
        Me.butstatus.UseVisualStyleBackColor = True
        '
        'butadm
        '
        Me.butadm.Enabled = False
        Me.butadm.FlatAppearance.BorderSize = 0
        Me.butadm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butadm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butadm.ForeColor = System.Drawing.SystemColors.Window
        Me.butadm.Location = New System.Drawing.Point(430, 11)
        Me.butadm.Name = "butadm"
        Me.butadm.Size = New System.Drawing.Size(109, 23)
        Me.butadm.TabIndex = 5
        Me.butadm.Text = "Administration"
        Me.butadm.UseVisualStyleBackColor = True
        '
        'butapplgam
        '
        Me.butapplgam.Enabled = False
        Me.butapplgam.FlatAppearance.BorderSize = 0
        Me.butapplgam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butapplgam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butapplgam.ForeColor = System.Drawing.SystemColors.Window
        Me.butapplgam.Location = New System.Drawing.Point(329, 2)
        Me.butapplgam.Name = "butapplgam"
        Me.butapplgam.Size = New System.Drawing.Size(104, 40)
        Me.butapplgam.TabIndex = 4
        Me.butapplgam.Text = "Applications" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "&& Gaming"
        Me.butapplgam.UseVisualStyleBackColor = True
        '
        'butaccrest
        '
        Me.butaccrest.Enabled = False
        Me.butaccrest.FlatAppearance.BorderSize = 0
        Me.butaccrest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butaccrest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butaccrest.ForeColor = System.Drawing.SystemColors.Window
        Me.butaccrest.Location = New System.Drawing.Point(240, 0)
        Me.butaccrest.Name = "butaccrest"
        Me.butaccrest.Size = New System.Drawing.Size(91, 40)
        Me.butaccrest.TabIndex = 3
        Me.butaccrest.Text = "Access" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Restrictions"
        Me.butaccrest.UseVisualStyleBackColor = True
        '
        'butsecurity
        '
        Me.butsecurity.Enabled = False
        Me.butsecurity.FlatAppearance.BorderSize = 0
        Me.butsecurity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butsecurity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butsecurity.ForeColor = System.Drawing.SystemColors.Window
        Me.butsecurity.Location = New System.Drawing.Point(166, 3)
        Me.butsecurity.Name = "butsecurity"
        Me.butsecurity.Size = New System.Drawing.Size(68, 39)
        Me.butsecurity.TabIndex = 2
        Me.butsecurity.Text = "Security"
        Me.butsecurity.UseVisualStyleBackColor = True
        '
        'butwireless
        '
        Me.butwireless.FlatAppearance.BorderSize = 0
        Me.butwireless.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butwireless.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butwireless.ForeColor = System.Drawing.SystemColors.Window
        Me.butwireless.Location = New System.Drawing.Point(79, 0)
        Me.butwireless.Name = "butwireless"
        Me.butwireless.Size = New System.Drawing.Size(81, 47)
        Me.butwireless.TabIndex = 1
        Me.butwireless.Text = "Wireless"
        Me.butwireless.UseVisualStyleBackColor = True
        '
        'butsetup
        '
        Me.butsetup.FlatAppearance.BorderSize = 0
        Me.butsetup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butsetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butsetup.ForeColor = System.Drawing.SystemColors.Window
        Me.butsetup.Location = New System.Drawing.Point(0, 0)
        Me.butsetup.Name = "butsetup"
        Me.butsetup.Size = New System.Drawing.Size(83, 48)
        Me.butsetup.TabIndex = 0
        Me.butsetup.Text = "Setup "
        Me.butsetup.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TableLayoutPanel2.SetColumnSpan(Me.Panel5, 2)
        Me.Panel5.Controls.Add(Me.WirelessStepFourButton)
        Me.Panel5.Controls.Add(Me.WirelessStepThreeButton)
        Me.Panel5.Controls.Add(Me.WirelessStepTwoButton)
        Me.Panel5.Controls.Add(Me.WirelessStepOneButton)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(129, 98)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(636, 26)
        Me.Panel5.TabIndex = 4
        '
        'WirelessStepFourButton
        '
        Me.WirelessStepFourButton.Enabled = False
        Me.WirelessStepFourButton.FlatAppearance.BorderSize = 0
        Me.WirelessStepFourButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WirelessStepFourButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WirelessStepFourButton.ForeColor = System.Drawing.SystemColors.Window
        Me.WirelessStepFourButton.Location = New System.Drawing.Point(472, -3)
        Me.WirelessStepFourButton.Name = "WirelessStepFourButton"
        Me.WirelessStepFourButton.Size = New System.Drawing.Size(168, 42)
        Me.WirelessStepFourButton.TabIndex = 4
        Me.WirelessStepFourButton.Text = "Advanced Wireless" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         Settings"
        Me.WirelessStepFourButton.UseVisualStyleBackColor = True
        Me.WirelessStepFourButton.Visible = False
        '
        'WirelessStepThreeButton
        '
        Me.WirelessStepThreeButton.FlatAppearance.BorderSize = 0
        Me.WirelessStepThreeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WirelessStepThreeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WirelessStepThreeButton.ForeColor = System.Drawing.SystemColors.Window
        Me.WirelessStepThreeButton.Location = New System.Drawing.Point(319, 4)
        Me.WirelessStepThreeButton.Name = "WirelessStepThreeButton"
        Me.WirelessStepThreeButton.Size = New System.Drawing.Size(164, 23)
        Me.WirelessStepThreeButton.TabIndex = 3
        Me.WirelessStepThreeButton.Text = "Wireless MAC Filter"
        Me.WirelessStepThreeButton.UseVisualStyleBackColor = True
        '
        'WirelessStepTwoButton
        '
        Me.WirelessStepTwoButton.FlatAppearance.BorderSize = 0
        Me.WirelessStepTwoButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WirelessStepTwoButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WirelessStepTwoButton.ForeColor = System.Drawing.SystemColors.Window
        Me.WirelessStepTwoButton.Location = New System.Drawing.Point(179, 4)
        Me.WirelessStepTwoButton.Name = "WirelessStepTwoButton"
        Me.WirelessStepTwoButton.Size = New System.Drawing.Size(137, 23)
        Me.WirelessStepTwoButton.TabIndex = 2
        Me.WirelessStepTwoButton.Text = "Wireless Securiry"
        Me.WirelessStepTwoButton.UseVisualStyleBackColor = True
        '
        'WirelessStepOneButton
        '
        Me.WirelessStepOneButton.FlatAppearance.BorderSize = 0
        Me.WirelessStepOneButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WirelessStepOneButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WirelessStepOneButton.ForeColor = System.Drawing.SystemColors.Window
        Me.WirelessStepOneButton.Location = New System.Drawing.Point(6, 3)
        Me.WirelessStepOneButton.Name = "WirelessStepOneButton"
        Me.WirelessStepOneButton.Size = New System.Drawing.Size(183, 23)
        Me.WirelessStepOneButton.TabIndex = 1
        Me.WirelessStepOneButton.Text = "Basic Setup"
        Me.WirelessStepOneButton.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.GrayText
        Me.Panel3.Controls.Add(Me.Button13)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(578, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(187, 43)
        Me.Panel3.TabIndex = 2
        '
        'Button13
        '
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.SystemColors.Window
        Me.Button13.Location = New System.Drawing.Point(16, 5)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(109, 23)
        Me.Button13.TabIndex = 6
        Me.Button13.Text = "WRT54G2"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel2.Controls.Add(Me.Button12)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(129, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(443, 43)
        Me.Panel2.TabIndex = 1
        '
        'Button12
        '
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.SystemColors.Window
        Me.Button12.Location = New System.Drawing.Point(121, 4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(312, 28)
        Me.Button12.TabIndex = 1
        Me.Button12.Text = "Wireless- G  Broadband Router"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GrayText
        Me.Panel1.Controls.Add(Me.lbltext)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.ForeColor = System.Drawing.SystemColors.Window
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.TableLayoutPanel2.SetRowSpan(Me.Panel1, 3)
        Me.Panel1.Size = New System.Drawing.Size(120, 121)
        Me.Panel1.TabIndex = 0
        '
        'lbltext
        '
        Me.lbltext.AutoSize = True
        Me.lbltext.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltext.Location = New System.Drawing.Point(3, 59)
        Me.lbltext.Name = "lbltext"
        Me.lbltext.Size = New System.Drawing.Size(90, 31)
        Me.lbltext.TabIndex = 0
        Me.lbltext.Text = "Setup"
        '
        'wirelesstablepanellayout
        '
        Me.wirelesstablepanellayout.ColumnCount = 3
        Me.wirelesstablepanellayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.43222!))
        Me.wirelesstablepanellayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.56778!))
        Me.wirelesstablepanellayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 208.0!))
        Me.wirelesstablepanellayout.Controls.Add(Me.panelwirelesssecurity, 1, 0)
        Me.wirelesstablepanellayout.Controls.Add(Me.panelwirelesstext, 0, 0)
        Me.wirelesstablepanellayout.Controls.Add(Me.panelwirelessdescr, 2, 0)
        Me.wirelesstablepanellayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wirelesstablepanellayout.Location = New System.Drawing.Point(3, 373)
        Me.wirelesstablepanellayout.Name = "wirelesstablepanellayout"
        Me.wirelesstablepanellayout.RowCount = 1
        Me.wirelesstablepanellayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.05195!))
        Me.wirelesstablepanellayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 108.0!))
        Me.wirelesstablepanellayout.Size = New System.Drawing.Size(768, 108)
        Me.wirelesstablepanellayout.TabIndex = 5
        '
        'panelwirelesssecurity
        '
        Me.panelwirelesssecurity.AutoScroll = True
        Me.panelwirelesssecurity.BackColor = System.Drawing.SystemColors.Window
        Me.panelwirelesssecurity.Controls.Add(Me.panelwirelessmacfilter1)
        Me.panelwirelesssecurity.Controls.Add(Me.panelbasicwireset)
        Me.panelwirelesssecurity.Controls.Add(Me.panwiresecmode)
        Me.panelwirelesssecurity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelwirelesssecurity.Location = New System.Drawing.Point(156, 3)
        Me.panelwirelesssecurity.Name = "panelwirelesssecurity"
        Me.panelwirelesssecurity.Size = New System.Drawing.Size(400, 102)
        Me.panelwirelesssecurity.TabIndex = 13
        '
        'panelwirelessmacfilter1
        '
        Me.panelwirelessmacfilter1.BackColor = System.Drawing.SystemColors.Window
        Me.panelwirelessmacfilter1.Controls.Add(Me.Panel7)
        Me.panelwirelessmacfilter1.Controls.Add(Me.lblwiremacfilter)
        Me.panelwirelessmacfilter1.Controls.Add(Me.buteditmacfilter)
        Me.panelwirelessmacfilter1.Controls.Add(Me.lblmacprevent)
        Me.panelwirelessmacfilter1.Controls.Add(Me.lblmacpermit1)
        Me.panelwirelessmacfilter1.Controls.Add(Me.rdomacprevent)
        Me.panelwirelessmacfilter1.Controls.Add(Me.rdomacpermit)
        Me.panelwirelessmacfilter1.Controls.Add(Me.lblmacpermit)
        Me.panelwirelessmacfilter1.Controls.Add(Me.lblmacprevent1)
        Me.panelwirelessmacfilter1.Location = New System.Drawing.Point(3, 226)
        Me.panelwirelessmacfilter1.Name = "panelwirelessmacfilter1"
        Me.panelwirelessmacfilter1.Size = New System.Drawing.Size(431, 126)
        Me.panelwirelessmacfilter1.TabIndex = 11
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.rdowiremacenable)
        Me.Panel7.Controls.Add(Me.rdowiremacdisable)
        Me.Panel7.Location = New System.Drawing.Point(114, 9)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(270, 20)
        Me.Panel7.TabIndex = 31
        '
        'rdowiremacenable
        '
        Me.rdowiremacenable.AutoSize = True
        Me.rdowiremacenable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdowiremacenable.Location = New System.Drawing.Point(5, 1)
        Me.rdowiremacenable.Name = "rdowiremacenable"
        Me.rdowiremacenable.Size = New System.Drawing.Size(64, 17)
        Me.rdowiremacenable.TabIndex = 22
        Me.rdowiremacenable.TabStop = True
        Me.rdowiremacenable.Text = "Enable"
        Me.rdowiremacenable.UseVisualStyleBackColor = True
        '
        'rdowiremacdisable
        '
        Me.rdowiremacdisable.AutoSize = True
        Me.rdowiremacdisable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdowiremacdisable.Location = New System.Drawing.Point(93, 1)
        Me.rdowiremacdisable.Name = "rdowiremacdisable"
        Me.rdowiremacdisable.Size = New System.Drawing.Size(67, 17)
        Me.rdowiremacdisable.TabIndex = 23
        Me.rdowiremacdisable.TabStop = True
        Me.rdowiremacdisable.Text = "Disable"
        Me.rdowiremacdisable.UseVisualStyleBackColor = True
        '
        'lblwiremacfilter
        '
        Me.lblwiremacfilter.AutoSize = True
        Me.lblwiremacfilter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwiremacfilter.Location = New System.Drawing.Point(6, 6)
        Me.lblwiremacfilter.Name = "lblwiremacfilter"
        Me.lblwiremacfilter.Size = New System.Drawing.Size(107, 14)
        Me.lblwiremacfilter.TabIndex = 11
        Me.lblwiremacfilter.Text = "Wireless MAC Filter :"
        '
        'buteditmacfilter
        '
        Me.buteditmacfilter.BackColor = System.Drawing.SystemColors.Control
        Me.buteditmacfilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buteditmacfilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.buteditmacfilter.Location = New System.Drawing.Point(10, 90)
        Me.buteditmacfilter.Name = "buteditmacfilter"
        Me.buteditmacfilter.Size = New System.Drawing.Size(150, 30)
        Me.buteditmacfilter.TabIndex = 30
        Me.buteditmacfilter.Text = "Edit MAC Filter List"
        Me.buteditmacfilter.UseVisualStyleBackColor = False
        '
        'lblmacprevent
        '
        Me.lblmacprevent.AutoSize = True
        Me.lblmacprevent.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmacprevent.Location = New System.Drawing.Point(6, 32)
        Me.lblmacprevent.Name = "lblmacprevent"
        Me.lblmacprevent.Size = New System.Drawing.Size(50, 14)
        Me.lblmacprevent.TabIndex = 28
        Me.lblmacprevent.Text = "Prevent :"
        '
        'lblmacpermit1
        '
        Me.lblmacpermit1.AutoSize = True
        Me.lblmacpermit1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmacpermit1.Location = New System.Drawing.Point(203, 59)
        Me.lblmacpermit1.Name = "lblmacpermit1"
        Me.lblmacpermit1.Size = New System.Drawing.Size(225, 14)
        Me.lblmacpermit1.TabIndex = 27
        Me.lblmacpermit1.Text = "PCs listed to accessing the wireless network"
        '
        'rdomacprevent
        '
        Me.rdomacprevent.AutoSize = True
        Me.rdomacprevent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdomacprevent.Location = New System.Drawing.Point(119, 32)
        Me.rdomacprevent.Name = "rdomacprevent"
        Me.rdomacprevent.Size = New System.Drawing.Size(73, 17)
        Me.rdomacprevent.TabIndex = 24
        Me.rdomacprevent.TabStop = True
        Me.rdomacprevent.Text = "Prevent "
        Me.rdomacprevent.UseVisualStyleBackColor = True
        '
        'rdomacpermit
        '
        Me.rdomacpermit.AutoSize = True
        Me.rdomacpermit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdomacpermit.Location = New System.Drawing.Point(119, 57)
        Me.rdomacpermit.Name = "rdomacpermit"
        Me.rdomacpermit.Size = New System.Drawing.Size(91, 17)
        Me.rdomacpermit.TabIndex = 26
        Me.rdomacpermit.TabStop = True
        Me.rdomacpermit.Text = "Permit only "
        Me.rdomacpermit.UseVisualStyleBackColor = True
        '
        'lblmacpermit
        '
        Me.lblmacpermit.AutoSize = True
        Me.lblmacpermit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmacpermit.Location = New System.Drawing.Point(7, 57)
        Me.lblmacpermit.Name = "lblmacpermit"
        Me.lblmacpermit.Size = New System.Drawing.Size(65, 14)
        Me.lblmacpermit.TabIndex = 29
        Me.lblmacpermit.Text = "Permit only :"
        '
        'lblmacprevent1
        '
        Me.lblmacprevent1.AutoSize = True
        Me.lblmacprevent1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmacprevent1.Location = New System.Drawing.Point(189, 35)
        Me.lblmacprevent1.Name = "lblmacprevent1"
        Me.lblmacprevent1.Size = New System.Drawing.Size(195, 14)
        Me.lblmacprevent1.TabIndex = 25
        Me.lblmacprevent1.Text = "PCs listed from accessing the wireless"
        '
        'panelbasicwireset
        '
        Me.panelbasicwireset.BackColor = System.Drawing.SystemColors.Window
        Me.panelbasicwireset.Controls.Add(Me.Panel10)
        Me.panelbasicwireset.Controls.Add(Me.rdossiddisable)
        Me.panelbasicwireset.Controls.Add(Me.rdossidenable)
        Me.panelbasicwireset.Controls.Add(Me.cmbwirelesschannel)
        Me.panelbasicwireset.Controls.Add(Me.lblssidbroadcast)
        Me.panelbasicwireset.Controls.Add(Me.Label1)
        Me.panelbasicwireset.Controls.Add(Me.txtssidname)
        Me.panelbasicwireset.Controls.Add(Me.lblwirenetwname)
        Me.panelbasicwireset.Controls.Add(Me.txtwirenetwmode)
        Me.panelbasicwireset.Controls.Add(Me.lblwirelessnetwmode)
        Me.panelbasicwireset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelbasicwireset.Location = New System.Drawing.Point(0, 0)
        Me.panelbasicwireset.Name = "panelbasicwireset"
        Me.panelbasicwireset.Size = New System.Drawing.Size(434, 352)
        Me.panelbasicwireset.TabIndex = 0
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.lblwirelessconf)
        Me.Panel10.Controls.Add(Me.rdowiremanual)
        Me.Panel10.Controls.Add(Me.rdowifisetup)
        Me.Panel10.Location = New System.Drawing.Point(7, 10)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(354, 26)
        Me.Panel10.TabIndex = 33
        '
        'lblwirelessconf
        '
        Me.lblwirelessconf.AutoSize = True
        Me.lblwirelessconf.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwirelessconf.Location = New System.Drawing.Point(2, 5)
        Me.lblwirelessconf.Name = "lblwirelessconf"
        Me.lblwirelessconf.Size = New System.Drawing.Size(122, 14)
        Me.lblwirelessconf.TabIndex = 11
        Me.lblwirelessconf.Text = "Wireless Configuration :"
        '
        'rdowiremanual
        '
        Me.rdowiremanual.AutoSize = True
        Me.rdowiremanual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdowiremanual.Location = New System.Drawing.Point(133, 2)
        Me.rdowiremanual.Name = "rdowiremanual"
        Me.rdowiremanual.Size = New System.Drawing.Size(66, 17)
        Me.rdowiremanual.TabIndex = 22
        Me.rdowiremanual.TabStop = True
        Me.rdowiremanual.Text = "Manual"
        Me.rdowiremanual.UseVisualStyleBackColor = True
        '
        'rdowifisetup
        '
        Me.rdowifisetup.AutoSize = True
        Me.rdowifisetup.Enabled = False
        Me.rdowifisetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdowifisetup.Location = New System.Drawing.Point(201, 2)
        Me.rdowifisetup.Name = "rdowifisetup"
        Me.rdowifisetup.Size = New System.Drawing.Size(149, 17)
        Me.rdowifisetup.TabIndex = 23
        Me.rdowifisetup.TabStop = True
        Me.rdowifisetup.Text = "Wi-Fi protected Setup"
        Me.rdowifisetup.UseVisualStyleBackColor = True
        '
        'rdossiddisable
        '
        Me.rdossiddisable.AutoSize = True
        Me.rdossiddisable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdossiddisable.Location = New System.Drawing.Point(243, 119)
        Me.rdossiddisable.Name = "rdossiddisable"
        Me.rdossiddisable.Size = New System.Drawing.Size(67, 17)
        Me.rdossiddisable.TabIndex = 32
        Me.rdossiddisable.TabStop = True
        Me.rdossiddisable.Text = "Disable"
        Me.rdossiddisable.UseVisualStyleBackColor = True
        '
        'rdossidenable
        '
        Me.rdossidenable.AutoSize = True
        Me.rdossidenable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdossidenable.Location = New System.Drawing.Point(158, 119)
        Me.rdossidenable.Name = "rdossidenable"
        Me.rdossidenable.Size = New System.Drawing.Size(64, 17)
        Me.rdossidenable.TabIndex = 31
        Me.rdossidenable.TabStop = True
        Me.rdossidenable.Text = "Enable"
        Me.rdossidenable.UseVisualStyleBackColor = True
        '
        'cmbwirelesschannel
        '
        Me.cmbwirelesschannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbwirelesschannel.FormattingEnabled = True
        Me.cmbwirelesschannel.Items.AddRange(New Object() {"1- 2.412GHz", "2- 2.417GHz", "3- 2.422GHz", "4- 2.427GHz", "5- 2.432GHz", "6- 2.437GHz", "7- 2.442GHz", "8- 2.447GHz", "9- 2.452GHz", "10- 2.457GHz", "11- 2.462GHz"})
        Me.cmbwirelesschannel.Location = New System.Drawing.Point(171, 92)
        Me.cmbwirelesschannel.Name = "cmbwirelesschannel"
        Me.cmbwirelesschannel.Size = New System.Drawing.Size(151, 21)
        Me.cmbwirelesschannel.TabIndex = 30
        '
        'lblssidbroadcast
        '
        Me.lblssidbroadcast.AutoSize = True
        Me.lblssidbroadcast.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblssidbroadcast.Location = New System.Drawing.Point(9, 119)
        Me.lblssidbroadcast.Name = "lblssidbroadcast"
        Me.lblssidbroadcast.Size = New System.Drawing.Size(131, 14)
        Me.lblssidbroadcast.TabIndex = 29
        Me.lblssidbroadcast.Text = "Wireless SSID Broadcast:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 14)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Wireless Channel:"
        '
        'txtssidname
        '
        Me.txtssidname.Location = New System.Drawing.Point(170, 68)
        Me.txtssidname.Name = "txtssidname"
        Me.txtssidname.Size = New System.Drawing.Size(153, 20)
        Me.txtssidname.TabIndex = 27
        '
        'lblwirenetwname
        '
        Me.lblwirenetwname.AutoSize = True
        Me.lblwirenetwname.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwirenetwname.Location = New System.Drawing.Point(9, 70)
        Me.lblwirenetwname.Name = "lblwirenetwname"
        Me.lblwirenetwname.Size = New System.Drawing.Size(157, 14)
        Me.lblwirenetwname.TabIndex = 26
        Me.lblwirenetwname.Text = "Wireless Network Name(SSID):"
        '
        'txtwirenetwmode
        '
        Me.txtwirenetwmode.BackColor = System.Drawing.SystemColors.Window
        Me.txtwirenetwmode.Location = New System.Drawing.Point(170, 42)
        Me.txtwirenetwmode.Name = "txtwirenetwmode"
        Me.txtwirenetwmode.ReadOnly = True
        Me.txtwirenetwmode.Size = New System.Drawing.Size(153, 20)
        Me.txtwirenetwmode.TabIndex = 25
        Me.txtwirenetwmode.Text = "G-Only"
        '
        'lblwirelessnetwmode
        '
        Me.lblwirelessnetwmode.AutoSize = True
        Me.lblwirelessnetwmode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwirelessnetwmode.Location = New System.Drawing.Point(9, 44)
        Me.lblwirelessnetwmode.Name = "lblwirelessnetwmode"
        Me.lblwirelessnetwmode.Size = New System.Drawing.Size(128, 14)
        Me.lblwirelessnetwmode.TabIndex = 24
        Me.lblwirelessnetwmode.Text = "Wireless Network Mode :"
        '
        'panwiresecmode
        '
        Me.panwiresecmode.BackColor = System.Drawing.SystemColors.Window
        Me.panwiresecmode.Controls.Add(Me.txtweppassword)
        Me.panwiresecmode.Controls.Add(Me.lblsecmode)
        Me.panwiresecmode.Controls.Add(Me.lblweppassword)
        Me.panwiresecmode.Controls.Add(Me.cmbsecmode)
        Me.panwiresecmode.Location = New System.Drawing.Point(5, 154)
        Me.panwiresecmode.Name = "panwiresecmode"
        Me.panwiresecmode.Size = New System.Drawing.Size(232, 66)
        Me.panwiresecmode.TabIndex = 12
        '
        'txtweppassword
        '
        Me.txtweppassword.Location = New System.Drawing.Point(96, 36)
        Me.txtweppassword.Name = "txtweppassword"
        Me.txtweppassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtweppassword.Size = New System.Drawing.Size(129, 20)
        Me.txtweppassword.TabIndex = 32
        '
        'lblsecmode
        '
        Me.lblsecmode.AutoSize = True
        Me.lblsecmode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsecmode.Location = New System.Drawing.Point(8, 10)
        Me.lblsecmode.Name = "lblsecmode"
        Me.lblsecmode.Size = New System.Drawing.Size(82, 14)
        Me.lblsecmode.TabIndex = 11
        Me.lblsecmode.Text = "Security Mode :"
        '
        'lblweppassword
        '
        Me.lblweppassword.AutoSize = True
        Me.lblweppassword.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblweppassword.Location = New System.Drawing.Point(8, 39)
        Me.lblweppassword.Name = "lblweppassword"
        Me.lblweppassword.Size = New System.Drawing.Size(54, 14)
        Me.lblweppassword.TabIndex = 31
        Me.lblweppassword.Text = "Pasword:"
        '
        'cmbsecmode
        '
        Me.cmbsecmode.FormattingEnabled = True
        Me.cmbsecmode.Items.AddRange(New Object() {"Disabled", "WEP", "WPA2 - PSK"})
        Me.cmbsecmode.Location = New System.Drawing.Point(96, 10)
        Me.cmbsecmode.Name = "cmbsecmode"
        Me.cmbsecmode.Size = New System.Drawing.Size(129, 21)
        Me.cmbsecmode.TabIndex = 12
        '
        'panelwirelesstext
        '
        Me.panelwirelesstext.AutoScroll = True
        Me.panelwirelesstext.BackColor = System.Drawing.Color.Gainsboro
        Me.panelwirelesstext.Controls.Add(Me.lblwifisetup)
        Me.panelwirelesstext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelwirelesstext.Location = New System.Drawing.Point(3, 3)
        Me.panelwirelesstext.Name = "panelwirelesstext"
        Me.panelwirelesstext.Size = New System.Drawing.Size(147, 102)
        Me.panelwirelesstext.TabIndex = 6
        '
        'lblwifisetup
        '
        Me.lblwifisetup.AutoSize = True
        Me.lblwifisetup.BackColor = System.Drawing.SystemColors.GrayText
        Me.lblwifisetup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwifisetup.ForeColor = System.Drawing.SystemColors.Window
        Me.lblwifisetup.Location = New System.Drawing.Point(7, 26)
        Me.lblwifisetup.Name = "lblwifisetup"
        Me.lblwifisetup.Size = New System.Drawing.Size(132, 15)
        Me.lblwifisetup.TabIndex = 0
        Me.lblwifisetup.Text = "Wi -Fi Protected setup"
        '
        'panelwirelessdescr
        '
        Me.panelwirelessdescr.AutoScroll = True
        Me.panelwirelessdescr.BackColor = System.Drawing.Color.CornflowerBlue
        Me.panelwirelessdescr.Controls.Add(Me.lblnetmode)
        Me.panelwirelessdescr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelwirelessdescr.Location = New System.Drawing.Point(562, 3)
        Me.panelwirelessdescr.Name = "panelwirelessdescr"
        Me.panelwirelessdescr.Size = New System.Drawing.Size(203, 102)
        Me.panelwirelessdescr.TabIndex = 8
        '
        'lblnetmode
        '
        Me.lblnetmode.AutoSize = True
        Me.lblnetmode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnetmode.ForeColor = System.Drawing.SystemColors.Window
        Me.lblnetmode.Location = New System.Drawing.Point(6, 26)
        Me.lblnetmode.Name = "lblnetmode"
        Me.lblnetmode.Size = New System.Drawing.Size(143, 15)
        Me.lblnetmode.TabIndex = 1
        Me.lblnetmode.Text = "Wireless Network Mode"
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel21.Controls.Add(Me.butdhcpclienttable)
        Me.Panel21.Controls.Add(Me.butwirelesssave)
        Me.Panel21.Controls.Add(Me.butwirelesscancel)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel21.Location = New System.Drawing.Point(3, 487)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(768, 32)
        Me.Panel21.TabIndex = 12
        '
        'butwirelesssave
        '
        Me.butwirelesssave.BackColor = System.Drawing.SystemColors.GrayText
        Me.butwirelesssave.FlatAppearance.BorderSize = 0
        Me.butwirelesssave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butwirelesssave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butwirelesssave.ForeColor = System.Drawing.SystemColors.Window
        Me.butwirelesssave.Location = New System.Drawing.Point(392, 7)
        Me.butwirelesssave.Name = "butwirelesssave"
        Me.butwirelesssave.Size = New System.Drawing.Size(121, 23)
        Me.butwirelesssave.TabIndex = 2
        Me.butwirelesssave.Text = "Save Settings"
        Me.butwirelesssave.UseVisualStyleBackColor = False
        '
        'butdhcpclienttable
        '
        Me.butdhcpclienttable.BackColor = System.Drawing.SystemColors.GrayText
        Me.butdhcpclienttable.FlatAppearance.BorderSize = 0
        Me.butdhcpclienttable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butdhcpclienttable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butdhcpclienttable.ForeColor = System.Drawing.SystemColors.Window
        Me.butdhcpclienttable.Location = New System.Drawing.Point(225, 7)
        Me.butdhcpclienttable.Name = "butdhcpclienttable"
        Me.butdhcpclienttable.Size = New System.Drawing.Size(161, 23)
        Me.butdhcpclienttable.TabIndex = 3
        Me.butdhcpclienttable.Text = "DHCP Clients Table"
        Me.butdhcpclienttable.UseVisualStyleBackColor = False
        '
        'butwirelesscancel
        '
        Me.butwirelesscancel.BackColor = System.Drawing.SystemColors.GrayText
        Me.butwirelesscancel.FlatAppearance.BorderSize = 0
        Me.butwirelesscancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butwirelesscancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butwirelesscancel.ForeColor = System.Drawing.SystemColors.Window
        Me.butwirelesscancel.Location = New System.Drawing.Point(519, 7)
        Me.butwirelesscancel.Name = "butwirelesscancel"
        Me.butwirelesscancel.Size = New System.Drawing.Size(121, 23)
        Me.butwirelesscancel.TabIndex = 1
        Me.butwirelesscancel.Text = "Cancel Changes"
        Me.butwirelesscancel.UseVisualStyleBackColor = False
        '
        'basicsetuptablepanellayout
        '
        Me.basicsetuptablepanellayout.ColumnCount = 3
        Me.basicsetuptablepanellayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 37.35849!))
        Me.basicsetuptablepanellayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.64151!))
        Me.basicsetuptablepanellayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 249.0!))
        Me.basicsetuptablepanellayout.Controls.Add(Me.Panel9, 0, 0)
        Me.basicsetuptablepanellayout.Controls.Add(Me.Panel13, 2, 0)
        Me.basicsetuptablepanellayout.Controls.Add(Me.Panel12, 1, 0)
        Me.basicsetuptablepanellayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.basicsetuptablepanellayout.Location = New System.Drawing.Point(3, 174)
        Me.basicsetuptablepanellayout.Name = "basicsetuptablepanellayout"
        Me.basicsetuptablepanellayout.RowCount = 1
        Me.basicsetuptablepanellayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.basicsetuptablepanellayout.Size = New System.Drawing.Size(768, 193)
        Me.basicsetuptablepanellayout.TabIndex = 4
        '
        'Panel9
        '
        Me.Panel9.AutoScroll = True
        Me.Panel9.Controls.Add(Me.lbldhcpservdescr)
        Me.Panel9.Controls.Add(Me.lblrouteip)
        Me.Panel9.Controls.Add(Me.pannetsetup)
        Me.Panel9.Controls.Add(Me.Label3)
        Me.Panel9.Controls.Add(Me.Label4)
        Me.Panel9.Controls.Add(Me.Panel11)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(3, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(187, 187)
        Me.Panel9.TabIndex = 13
        '
        'lbldhcpservdescr
        '
        Me.lbldhcpservdescr.AutoSize = True
        Me.lbldhcpservdescr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldhcpservdescr.Location = New System.Drawing.Point(7, 182)
        Me.lbldhcpservdescr.Name = "lbldhcpservdescr"
        Me.lbldhcpservdescr.Size = New System.Drawing.Size(147, 28)
        Me.lbldhcpservdescr.TabIndex = 6
        Me.lbldhcpservdescr.Text = "             Network Address " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Server Settings (DHCP)"
        '
        'lblrouteip
        '
        Me.lblrouteip.AutoSize = True
        Me.lblrouteip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrouteip.Location = New System.Drawing.Point(97, 151)
        Me.lblrouteip.Name = "lblrouteip"
        Me.lblrouteip.Size = New System.Drawing.Size(57, 14)
        Me.lblrouteip.TabIndex = 5
        Me.lblrouteip.Text = "Router IP"
        '
        'pannetsetup
        '
        Me.pannetsetup.BackColor = System.Drawing.SystemColors.GrayText
        Me.pannetsetup.Controls.Add(Me.Label7)
        Me.pannetsetup.Location = New System.Drawing.Point(3, 123)
        Me.pannetsetup.Name = "pannetsetup"
        Me.pannetsetup.Size = New System.Drawing.Size(169, 25)
        Me.pannetsetup.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.Window
        Me.Label7.Location = New System.Drawing.Point(34, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Network Setup"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 28)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Optional settings " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(required by some ISPs)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 14)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Internet Connection Type"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.SystemColors.GrayText
        Me.Panel11.Controls.Add(Me.Label5)
        Me.Panel11.Location = New System.Drawing.Point(3, 8)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(169, 31)
        Me.Panel11.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Window
        Me.Label5.Location = New System.Drawing.Point(42, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Internet setup"
        '
        'Panel13
        '
        Me.Panel13.AutoScroll = True
        Me.Panel13.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel13.Controls.Add(Me.lblstaticipexpln)
        Me.Panel13.Controls.Add(Me.Label64)
        Me.Panel13.Controls.Add(Me.Label63)
        Me.Panel13.Controls.Add(Me.Label62)
        Me.Panel13.Controls.Add(Me.Label61)
        Me.Panel13.Controls.Add(Me.Label60)
        Me.Panel13.Controls.Add(Me.Label65)
        Me.Panel13.Controls.Add(Me.Label66)
        Me.Panel13.Controls.Add(Me.Label67)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(521, 3)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(244, 187)
        Me.Panel13.TabIndex = 5
        '
        'lblstaticipexpln
        '
        Me.lblstaticipexpln.AutoSize = True
        Me.lblstaticipexpln.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstaticipexpln.ForeColor = System.Drawing.SystemColors.Window
        Me.lblstaticipexpln.Location = New System.Drawing.Point(1, 67)
        Me.lblstaticipexpln.Name = "lblstaticipexpln"
        Me.lblstaticipexpln.Size = New System.Drawing.Size(224, 105)
        Me.lblstaticipexpln.TabIndex = 7
        Me.lblstaticipexpln.Text = "Static IP: This setting is most" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "commonly used by business class ISP" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Enter the IP Address provided by" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "your ISP" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Subnet Mask : Enter the subnet Mask"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.Window
        Me.Label64.Location = New System.Drawing.Point(8, 464)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(207, 45)
        Me.Label64.TabIndex = 6
        Me.Label64.Text = "Maximum Number of DHCP " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Users : you may limit number" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of addresses your router hands out"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.Window
        Me.Label63.Location = New System.Drawing.Point(8, 397)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(194, 30)
        Me.Label63.TabIndex = 5
        Me.Label63.Text = "Starting IP Address: The address" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you would like to start with"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.Window
        Me.Label62.Location = New System.Drawing.Point(8, 346)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(232, 30)
        Me.Label62.TabIndex = 4
        Me.Label62.Text = "DHCP Server: Allows the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the router to manage your IP addresses"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.Window
        Me.Label61.Location = New System.Drawing.Point(8, 300)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(154, 30)
        Me.Label61.TabIndex = 3
        Me.Label61.Text = "Subnet Mask: This is the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "subnet mask of the router"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.Window
        Me.Label60.Location = New System.Drawing.Point(8, 253)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(167, 30)
        Me.Label60.TabIndex = 2
        Me.Label60.Text = "Local IP Address: This is the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "address of the router"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.Window
        Me.Label65.Location = New System.Drawing.Point(5, 235)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(226, 30)
        Me.Label65.TabIndex = 1
        Me.Label65.Text = "Domain Name : Enter the domainname " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "provided by your ISP"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.SystemColors.Window
        Me.Label66.Location = New System.Drawing.Point(8, 187)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(192, 30)
        Me.Label66.TabIndex = 0
        Me.Label66.Text = "Host Name : Enter the hostname " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "provided by your ISP"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.SystemColors.Window
        Me.Label67.Location = New System.Drawing.Point(8, 8)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(206, 45)
        Me.Label67.TabIndex = 0
        Me.Label67.Text = "Automatic configuration" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DHCP : This settings is most" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "commonly used by cable o" & _
            "perators"
        '
        'Panel12
        '
        Me.Panel12.AutoScroll = True
        Me.Panel12.BackColor = System.Drawing.SystemColors.Window
        Me.Panel12.Controls.Add(Me.panelrouterip)
        Me.Panel12.Controls.Add(Me.cmbbasicsetup)
        Me.Panel12.Controls.Add(Me.panelautodhcpip)
        Me.Panel12.Controls.Add(Me.panelstaticip)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(196, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(319, 187)
        Me.Panel12.TabIndex = 12
        '
        'panelrouterip
        '
        Me.panelrouterip.BackColor = System.Drawing.SystemColors.Window
        Me.panelrouterip.Controls.Add(Me.lblroutername)
        Me.panelrouterip.Controls.Add(Me.txtroutername)
        Me.panelrouterip.Controls.Add(Me.txthostname)
        Me.panelrouterip.Controls.Add(Me.lblminutes)
        Me.panelrouterip.Controls.Add(Me.lblhostname)
        Me.panelrouterip.Controls.Add(Me.txtclientlease)
        Me.panelrouterip.Controls.Add(Me.lblclientleasetime)
        Me.panelrouterip.Controls.Add(Me.lbldomainname)
        Me.panelrouterip.Controls.Add(Me.txtdomainname)
        Me.panelrouterip.Controls.Add(Me.txtmaxdhcpusers)
        Me.panelrouterip.Controls.Add(Me.lbllocalipadd)
        Me.panelrouterip.Controls.Add(Me.lblmaxnumdhcpusers)
        Me.panelrouterip.Controls.Add(Me.txtlocalip1)
        Me.panelrouterip.Controls.Add(Me.txtdhcpstartip1)
        Me.panelrouterip.Controls.Add(Me.lbllocalip1)
        Me.panelrouterip.Controls.Add(Me.lbldhcpstartip1)
        Me.panelrouterip.Controls.Add(Me.txtlocalip2)
        Me.panelrouterip.Controls.Add(Me.lbldhcpstartip)
        Me.panelrouterip.Controls.Add(Me.lbllocalip2)
        Me.panelrouterip.Controls.Add(Me.rdodhcpdisable)
        Me.panelrouterip.Controls.Add(Me.txtlocalip3)
        Me.panelrouterip.Controls.Add(Me.rdodhcpenable)
        Me.panelrouterip.Controls.Add(Me.lbllocalip3)
        Me.panelrouterip.Controls.Add(Me.lbldhcpserv)
        Me.panelrouterip.Controls.Add(Me.txtlocalip4)
        Me.panelrouterip.Controls.Add(Me.cmblocalsubmask)
        Me.panelrouterip.Controls.Add(Me.lbllocalsubnetmask)
        Me.panelrouterip.Location = New System.Drawing.Point(18, 185)
        Me.panelrouterip.Name = "panelrouterip"
        Me.panelrouterip.Size = New System.Drawing.Size(290, 266)
        Me.panelrouterip.TabIndex = 12
        '
        'lblroutername
        '
        Me.lblroutername.AutoSize = True
        Me.lblroutername.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblroutername.Location = New System.Drawing.Point(3, 8)
        Me.lblroutername.Name = "lblroutername"
        Me.lblroutername.Size = New System.Drawing.Size(72, 14)
        Me.lblroutername.TabIndex = 3
        Me.lblroutername.Text = "Router Name:"
        '
        'txtroutername
        '
        Me.txtroutername.Location = New System.Drawing.Point(97, 5)
        Me.txtroutername.Name = "txtroutername"
        Me.txtroutername.Size = New System.Drawing.Size(134, 20)
        Me.txtroutername.TabIndex = 6
        '
        'txthostname
        '
        Me.txthostname.BackColor = System.Drawing.SystemColors.Window
        Me.txthostname.Location = New System.Drawing.Point(97, 30)
        Me.txthostname.Name = "txthostname"
        Me.txthostname.ReadOnly = True
        Me.txthostname.Size = New System.Drawing.Size(134, 20)
        Me.txthostname.TabIndex = 7
        '
        'lblminutes
        '
        Me.lblminutes.AutoSize = True
        Me.lblminutes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblminutes.Location = New System.Drawing.Point(150, 242)
        Me.lblminutes.Name = "lblminutes"
        Me.lblminutes.Size = New System.Drawing.Size(138, 14)
        Me.lblminutes.TabIndex = 29
        Me.lblminutes.Text = "minutes (0 means one day)"
        '
        'lblhostname
        '
        Me.lblhostname.AutoSize = True
        Me.lblhostname.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhostname.Location = New System.Drawing.Point(5, 33)
        Me.lblhostname.Name = "lblhostname"
        Me.lblhostname.Size = New System.Drawing.Size(62, 14)
        Me.lblhostname.TabIndex = 4
        Me.lblhostname.Text = "Host Name:"
        '
        'txtclientlease
        '
        Me.txtclientlease.Location = New System.Drawing.Point(117, 239)
        Me.txtclientlease.Name = "txtclientlease"
        Me.txtclientlease.Size = New System.Drawing.Size(27, 20)
        Me.txtclientlease.TabIndex = 27
        '
        'lblclientleasetime
        '
        Me.lblclientleasetime.AutoSize = True
        Me.lblclientleasetime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblclientleasetime.Location = New System.Drawing.Point(7, 242)
        Me.lblclientleasetime.Name = "lblclientleasetime"
        Me.lblclientleasetime.Size = New System.Drawing.Size(97, 14)
        Me.lblclientleasetime.TabIndex = 28
        Me.lblclientleasetime.Text = "Client Lease Time :"
        '
        'lbldomainname
        '
        Me.lbldomainname.AutoSize = True
        Me.lbldomainname.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldomainname.Location = New System.Drawing.Point(5, 61)
        Me.lbldomainname.Name = "lbldomainname"
        Me.lbldomainname.Size = New System.Drawing.Size(75, 14)
        Me.lbldomainname.TabIndex = 5
        Me.lbldomainname.Text = "Domain Name:"
        '
        'txtdomainname
        '
        Me.txtdomainname.Location = New System.Drawing.Point(97, 58)
        Me.txtdomainname.Name = "txtdomainname"
        Me.txtdomainname.Size = New System.Drawing.Size(134, 20)
        Me.txtdomainname.TabIndex = 8
        '
        'txtmaxdhcpusers
        '
        Me.txtmaxdhcpusers.Location = New System.Drawing.Point(185, 207)
        Me.txtmaxdhcpusers.Name = "txtmaxdhcpusers"
        Me.txtmaxdhcpusers.Size = New System.Drawing.Size(27, 20)
        Me.txtmaxdhcpusers.TabIndex = 26
        '
        'lbllocalipadd
        '
        Me.lbllocalipadd.AutoSize = True
        Me.lbllocalipadd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllocalipadd.Location = New System.Drawing.Point(5, 93)
        Me.lbllocalipadd.Name = "lbllocalipadd"
        Me.lbllocalipadd.Size = New System.Drawing.Size(91, 14)
        Me.lbllocalipadd.TabIndex = 9
        Me.lbllocalipadd.Text = "Local IP Address:"
        '
        'lblmaxnumdhcpusers
        '
        Me.lblmaxnumdhcpusers.AutoSize = True
        Me.lblmaxnumdhcpusers.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmaxnumdhcpusers.Location = New System.Drawing.Point(8, 210)
        Me.lblmaxnumdhcpusers.Name = "lblmaxnumdhcpusers"
        Me.lblmaxnumdhcpusers.Size = New System.Drawing.Size(172, 14)
        Me.lblmaxnumdhcpusers.TabIndex = 25
        Me.lblmaxnumdhcpusers.Text = "Maximum Number of DHCP Users :"
        '
        'txtlocalip1
        '
        Me.txtlocalip1.Location = New System.Drawing.Point(97, 89)
        Me.txtlocalip1.Name = "txtlocalip1"
        Me.txtlocalip1.Size = New System.Drawing.Size(27, 20)
        Me.txtlocalip1.TabIndex = 11
        '
        'txtdhcpstartip1
        '
        Me.txtdhcpstartip1.Location = New System.Drawing.Point(181, 168)
        Me.txtdhcpstartip1.Name = "txtdhcpstartip1"
        Me.txtdhcpstartip1.Size = New System.Drawing.Size(27, 20)
        Me.txtdhcpstartip1.TabIndex = 24
        '
        'lbllocalip1
        '
        Me.lbllocalip1.AutoSize = True
        Me.lbllocalip1.Location = New System.Drawing.Point(128, 92)
        Me.lbllocalip1.Name = "lbllocalip1"
        Me.lbllocalip1.Size = New System.Drawing.Size(10, 13)
        Me.lbllocalip1.TabIndex = 18
        Me.lbllocalip1.Text = "."
        '
        'lbldhcpstartip1
        '
        Me.lbldhcpstartip1.AutoSize = True
        Me.lbldhcpstartip1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldhcpstartip1.Location = New System.Drawing.Point(114, 171)
        Me.lbldhcpstartip1.Name = "lbldhcpstartip1"
        Me.lbldhcpstartip1.Size = New System.Drawing.Size(58, 14)
        Me.lbldhcpstartip1.TabIndex = 23
        Me.lbldhcpstartip1.Text = "192.168.1."
        '
        'txtlocalip2
        '
        Me.txtlocalip2.Location = New System.Drawing.Point(139, 89)
        Me.txtlocalip2.Name = "txtlocalip2"
        Me.txtlocalip2.Size = New System.Drawing.Size(27, 20)
        Me.txtlocalip2.TabIndex = 12
        '
        'lbldhcpstartip
        '
        Me.lbldhcpstartip.AutoSize = True
        Me.lbldhcpstartip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldhcpstartip.Location = New System.Drawing.Point(7, 171)
        Me.lbldhcpstartip.Name = "lbldhcpstartip"
        Me.lbldhcpstartip.Size = New System.Drawing.Size(105, 14)
        Me.lbldhcpstartip.TabIndex = 22
        Me.lbldhcpstartip.Text = "Starting IP Address :"
        '
        'lbllocalip2
        '
        Me.lbllocalip2.AutoSize = True
        Me.lbllocalip2.Location = New System.Drawing.Point(169, 92)
        Me.lbllocalip2.Name = "lbllocalip2"
        Me.lbllocalip2.Size = New System.Drawing.Size(10, 13)
        Me.lbllocalip2.TabIndex = 17
        Me.lbllocalip2.Text = "."
        '
        'rdodhcpdisable
        '
        Me.rdodhcpdisable.AutoSize = True
        Me.rdodhcpdisable.Checked = True
        Me.rdodhcpdisable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdodhcpdisable.Location = New System.Drawing.Point(172, 147)
        Me.rdodhcpdisable.Name = "rdodhcpdisable"
        Me.rdodhcpdisable.Size = New System.Drawing.Size(67, 17)
        Me.rdodhcpdisable.TabIndex = 21
        Me.rdodhcpdisable.TabStop = True
        Me.rdodhcpdisable.Text = "Disable"
        Me.rdodhcpdisable.UseVisualStyleBackColor = True
        '
        'txtlocalip3
        '
        Me.txtlocalip3.Location = New System.Drawing.Point(179, 89)
        Me.txtlocalip3.Name = "txtlocalip3"
        Me.txtlocalip3.Size = New System.Drawing.Size(27, 20)
        Me.txtlocalip3.TabIndex = 13
        '
        'rdodhcpenable
        '
        Me.rdodhcpenable.AutoSize = True
        Me.rdodhcpenable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdodhcpenable.Location = New System.Drawing.Point(97, 147)
        Me.rdodhcpenable.Name = "rdodhcpenable"
        Me.rdodhcpenable.Size = New System.Drawing.Size(64, 17)
        Me.rdodhcpenable.TabIndex = 20
        Me.rdodhcpenable.Text = "Enable"
        Me.rdodhcpenable.UseVisualStyleBackColor = True
        '
        'lbllocalip3
        '
        Me.lbllocalip3.AutoSize = True
        Me.lbllocalip3.Location = New System.Drawing.Point(209, 92)
        Me.lbllocalip3.Name = "lbllocalip3"
        Me.lbllocalip3.Size = New System.Drawing.Size(10, 13)
        Me.lbllocalip3.TabIndex = 16
        Me.lbllocalip3.Text = "."
        '
        'lbldhcpserv
        '
        Me.lbldhcpserv.AutoSize = True
        Me.lbldhcpserv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldhcpserv.Location = New System.Drawing.Point(6, 150)
        Me.lbldhcpserv.Name = "lbldhcpserv"
        Me.lbldhcpserv.Size = New System.Drawing.Size(76, 14)
        Me.lbldhcpserv.TabIndex = 19
        Me.lbldhcpserv.Text = "DHCP Server :"
        '
        'txtlocalip4
        '
        Me.txtlocalip4.Location = New System.Drawing.Point(221, 89)
        Me.txtlocalip4.Name = "txtlocalip4"
        Me.txtlocalip4.Size = New System.Drawing.Size(27, 20)
        Me.txtlocalip4.TabIndex = 14
        '
        'cmblocalsubmask
        '
        Me.cmblocalsubmask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblocalsubmask.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmblocalsubmask.FormattingEnabled = True
        Me.cmblocalsubmask.Items.AddRange(New Object() {"255.255.255.0", "255.255.255.128", "255.255.255.192", "255.255.255.224", "255.255.255.240", "255.255.255.248", "255.255.255.252"})
        Me.cmblocalsubmask.Location = New System.Drawing.Point(97, 116)
        Me.cmblocalsubmask.Name = "cmblocalsubmask"
        Me.cmblocalsubmask.Size = New System.Drawing.Size(155, 24)
        Me.cmblocalsubmask.TabIndex = 15
        '
        'lbllocalsubnetmask
        '
        Me.lbllocalsubnetmask.AutoSize = True
        Me.lbllocalsubnetmask.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllocalsubnetmask.Location = New System.Drawing.Point(6, 121)
        Me.lbllocalsubnetmask.Name = "lbllocalsubnetmask"
        Me.lbllocalsubnetmask.Size = New System.Drawing.Size(72, 14)
        Me.lbllocalsubnetmask.TabIndex = 10
        Me.lbllocalsubnetmask.Text = "Subnet Mask:"
        '
        'cmbbasicsetup
        '
        Me.cmbbasicsetup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbasicsetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbbasicsetup.FormattingEnabled = True
        Me.cmbbasicsetup.Items.AddRange(New Object() {"Automatic Configuration - DHCP", "Static IP"})
        Me.cmbbasicsetup.Location = New System.Drawing.Point(19, 5)
        Me.cmbbasicsetup.Name = "cmbbasicsetup"
        Me.cmbbasicsetup.Size = New System.Drawing.Size(261, 24)
        Me.cmbbasicsetup.TabIndex = 0
        '
        'panelautodhcpip
        '
        Me.panelautodhcpip.Controls.Add(Me.lbld3i3)
        Me.panelautodhcpip.Controls.Add(Me.lbld2i3)
        Me.panelautodhcpip.Controls.Add(Me.lbld1i3)
        Me.panelautodhcpip.Controls.Add(Me.lbld3i2)
        Me.panelautodhcpip.Controls.Add(Me.lbld2i2)
        Me.panelautodhcpip.Controls.Add(Me.lbld1i2)
        Me.panelautodhcpip.Controls.Add(Me.lbld3i1)
        Me.panelautodhcpip.Controls.Add(Me.lbld2i1)
        Me.panelautodhcpip.Controls.Add(Me.lbld1i1)
        Me.panelautodhcpip.Controls.Add(Me.txtdns3i4)
        Me.panelautodhcpip.Controls.Add(Me.txtdns3i3)
        Me.panelautodhcpip.Controls.Add(Me.txtdns3i2)
        Me.panelautodhcpip.Controls.Add(Me.Dns3Octet1Box)
        Me.panelautodhcpip.Controls.Add(Me.Dns2Octet4Box)
        Me.panelautodhcpip.Controls.Add(Me.Dns2Octet3Box)
        Me.panelautodhcpip.Controls.Add(Me.Dns2Octet2Box)
        Me.panelautodhcpip.Controls.Add(Me.Dns2Octet1Box)
        Me.panelautodhcpip.Controls.Add(Me.Dns1Octet4Box)
        Me.panelautodhcpip.Controls.Add(Me.Dns1Octet3Box)
        Me.panelautodhcpip.Controls.Add(Me.Dns1Octet2Box)
        Me.panelautodhcpip.Controls.Add(Me.Dns1Octet1Box)
        Me.panelautodhcpip.Controls.Add(Me.lblstaticdns3)
        Me.panelautodhcpip.Controls.Add(Me.lblstaticdns2)
        Me.panelautodhcpip.Controls.Add(Me.lblstaticdns1)
        Me.panelautodhcpip.Location = New System.Drawing.Point(19, 457)
        Me.panelautodhcpip.Name = "panelautodhcpip"
        Me.panelautodhcpip.Size = New System.Drawing.Size(289, 83)
        Me.panelautodhcpip.TabIndex = 30
        '
        'lbld3i3
        '
        Me.lbld3i3.AutoSize = True
        Me.lbld3i3.Location = New System.Drawing.Point(201, 62)
        Me.lbld3i3.Name = "lbld3i3"
        Me.lbld3i3.Size = New System.Drawing.Size(10, 13)
        Me.lbld3i3.TabIndex = 75
        Me.lbld3i3.Text = "."
        Me.lbld3i3.Visible = False
        '
        'lbld2i3
        '
        Me.lbld2i3.AutoSize = True
        Me.lbld2i3.Location = New System.Drawing.Point(201, 37)
        Me.lbld2i3.Name = "lbld2i3"
        Me.lbld2i3.Size = New System.Drawing.Size(10, 13)
        Me.lbld2i3.TabIndex = 74
        Me.lbld2i3.Text = "."
        '
        'lbld1i3
        '
        Me.lbld1i3.AutoSize = True
        Me.lbld1i3.Location = New System.Drawing.Point(201, 13)
        Me.lbld1i3.Name = "lbld1i3"
        Me.lbld1i3.Size = New System.Drawing.Size(10, 13)
        Me.lbld1i3.TabIndex = 73
        Me.lbld1i3.Text = "."
        '
        'lbld3i2
        '
        Me.lbld3i2.AutoSize = True
        Me.lbld3i2.Location = New System.Drawing.Point(161, 62)
        Me.lbld3i2.Name = "lbld3i2"
        Me.lbld3i2.Size = New System.Drawing.Size(10, 13)
        Me.lbld3i2.TabIndex = 72
        Me.lbld3i2.Text = "."
        Me.lbld3i2.Visible = False
        '
        'lbld2i2
        '
        Me.lbld2i2.AutoSize = True
        Me.lbld2i2.Location = New System.Drawing.Point(161, 37)
        Me.lbld2i2.Name = "lbld2i2"
        Me.lbld2i2.Size = New System.Drawing.Size(10, 13)
        Me.lbld2i2.TabIndex = 71
        Me.lbld2i2.Text = "."
        '
        'lbld1i2
        '
        Me.lbld1i2.AutoSize = True
        Me.lbld1i2.Location = New System.Drawing.Point(161, 13)
        Me.lbld1i2.Name = "lbld1i2"
        Me.lbld1i2.Size = New System.Drawing.Size(10, 13)
        Me.lbld1i2.TabIndex = 70
        Me.lbld1i2.Text = "."
        '
        'lbld3i1
        '
        Me.lbld3i1.AutoSize = True
        Me.lbld3i1.Location = New System.Drawing.Point(119, 62)
        Me.lbld3i1.Name = "lbld3i1"
        Me.lbld3i1.Size = New System.Drawing.Size(10, 13)
        Me.lbld3i1.TabIndex = 69
        Me.lbld3i1.Text = "."
        Me.lbld3i1.Visible = False
        '
        'lbld2i1
        '
        Me.lbld2i1.AutoSize = True
        Me.lbld2i1.Location = New System.Drawing.Point(119, 36)
        Me.lbld2i1.Name = "lbld2i1"
        Me.lbld2i1.Size = New System.Drawing.Size(10, 13)
        Me.lbld2i1.TabIndex = 68
        Me.lbld2i1.Text = "."
        '
        'lbld1i1
        '
        Me.lbld1i1.AutoSize = True
        Me.lbld1i1.Location = New System.Drawing.Point(119, 13)
        Me.lbld1i1.Name = "lbld1i1"
        Me.lbld1i1.Size = New System.Drawing.Size(10, 13)
        Me.lbld1i1.TabIndex = 67
        Me.lbld1i1.Text = "."
        '
        'txtdns3i4
        '
        Me.txtdns3i4.Location = New System.Drawing.Point(216, 59)
        Me.txtdns3i4.Name = "txtdns3i4"
        Me.txtdns3i4.Size = New System.Drawing.Size(27, 20)
        Me.txtdns3i4.TabIndex = 66
        Me.txtdns3i4.Visible = False
        '
        'txtdns3i3
        '
        Me.txtdns3i3.Location = New System.Drawing.Point(171, 59)
        Me.txtdns3i3.Name = "txtdns3i3"
        Me.txtdns3i3.Size = New System.Drawing.Size(27, 20)
        Me.txtdns3i3.TabIndex = 65
        Me.txtdns3i3.Visible = False
        '
        'txtdns3i2
        '
        Me.txtdns3i2.Location = New System.Drawing.Point(131, 59)
        Me.txtdns3i2.Name = "txtdns3i2"
        Me.txtdns3i2.Size = New System.Drawing.Size(27, 20)
        Me.txtdns3i2.TabIndex = 64
        Me.txtdns3i2.Visible = False
        '
        'Dns3Octet1Box
        '
        Me.Dns3Octet1Box.Location = New System.Drawing.Point(88, 57)
        Me.Dns3Octet1Box.Name = "Dns3Octet1Box"
        Me.Dns3Octet1Box.Size = New System.Drawing.Size(27, 20)
        Me.Dns3Octet1Box.TabIndex = 63
        Me.Dns3Octet1Box.Visible = False
        '
        'Dns2Octet4Box
        '
        Me.Dns2Octet4Box.Location = New System.Drawing.Point(216, 34)
        Me.Dns2Octet4Box.Name = "Dns2Octet4Box"
        Me.Dns2Octet4Box.Size = New System.Drawing.Size(27, 20)
        Me.Dns2Octet4Box.TabIndex = 62
        '
        'Dns2Octet3Box
        '
        Me.Dns2Octet3Box.Location = New System.Drawing.Point(171, 34)
        Me.Dns2Octet3Box.Name = "Dns2Octet3Box"
        Me.Dns2Octet3Box.Size = New System.Drawing.Size(27, 20)
        Me.Dns2Octet3Box.TabIndex = 61
        '
        'Dns2Octet2Box
        '
        Me.Dns2Octet2Box.Location = New System.Drawing.Point(131, 33)
        Me.Dns2Octet2Box.Name = "Dns2Octet2Box"
        Me.Dns2Octet2Box.Size = New System.Drawing.Size(27, 20)
        Me.Dns2Octet2Box.TabIndex = 60
        '
        'Dns2Octet1Box
        '
        Me.Dns2Octet1Box.Location = New System.Drawing.Point(88, 33)
        Me.Dns2Octet1Box.Name = "Dns2Octet1Box"
        Me.Dns2Octet1Box.Size = New System.Drawing.Size(27, 20)
        Me.Dns2Octet1Box.TabIndex = 59
        '
        'Dns1Octet4Box
        '
        Me.Dns1Octet4Box.Location = New System.Drawing.Point(214, 10)
        Me.Dns1Octet4Box.Name = "Dns1Octet4Box"
        Me.Dns1Octet4Box.Size = New System.Drawing.Size(27, 20)
        Me.Dns1Octet4Box.TabIndex = 58
        '
        'Dns1Octet3Box
        '
        Me.Dns1Octet3Box.Location = New System.Drawing.Point(171, 10)
        Me.Dns1Octet3Box.Name = "Dns1Octet3Box"
        Me.Dns1Octet3Box.Size = New System.Drawing.Size(27, 20)
        Me.Dns1Octet3Box.TabIndex = 57
        '
        'Dns1Octet2Box
        '
        Me.Dns1Octet2Box.Location = New System.Drawing.Point(130, 10)
        Me.Dns1Octet2Box.Name = "Dns1Octet2Box"
        Me.Dns1Octet2Box.Size = New System.Drawing.Size(27, 20)
        Me.Dns1Octet2Box.TabIndex = 56
        '
        'Dns1Octet1Box
        '
        Me.Dns1Octet1Box.Location = New System.Drawing.Point(88, 10)
        Me.Dns1Octet1Box.Name = "Dns1Octet1Box"
        Me.Dns1Octet1Box.Size = New System.Drawing.Size(27, 20)
        Me.Dns1Octet1Box.TabIndex = 55
        '
        'lblstaticdns3
        '
        Me.lblstaticdns3.AutoSize = True
        Me.lblstaticdns3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstaticdns3.Location = New System.Drawing.Point(13, 60)
        Me.lblstaticdns3.Name = "lblstaticdns3"
        Me.lblstaticdns3.Size = New System.Drawing.Size(73, 14)
        Me.lblstaticdns3.TabIndex = 33
        Me.lblstaticdns3.Text = "Static DNS 3 :"
        Me.lblstaticdns3.Visible = False
        '
        'lblstaticdns2
        '
        Me.lblstaticdns2.AutoSize = True
        Me.lblstaticdns2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstaticdns2.Location = New System.Drawing.Point(13, 36)
        Me.lblstaticdns2.Name = "lblstaticdns2"
        Me.lblstaticdns2.Size = New System.Drawing.Size(73, 14)
        Me.lblstaticdns2.TabIndex = 32
        Me.lblstaticdns2.Text = "Static DNS 2 :"
        '
        'lblstaticdns1
        '
        Me.lblstaticdns1.AutoSize = True
        Me.lblstaticdns1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstaticdns1.Location = New System.Drawing.Point(13, 13)
        Me.lblstaticdns1.Name = "lblstaticdns1"
        Me.lblstaticdns1.Size = New System.Drawing.Size(73, 14)
        Me.lblstaticdns1.TabIndex = 31
        Me.lblstaticdns1.Text = "Static DNS 1 :"
        '
        'panelstaticip
        '
        Me.panelstaticip.Controls.Add(Me.lblstatic3dns3)
        Me.panelstaticip.Controls.Add(Me.Label51)
        Me.panelstaticip.Controls.Add(Me.lblstatic3dns1)
        Me.panelstaticip.Controls.Add(Me.lblstatic2dns3)
        Me.panelstaticip.Controls.Add(Me.Label48)
        Me.panelstaticip.Controls.Add(Me.lblstatic2dns1)
        Me.panelstaticip.Controls.Add(Me.lblstatic1dns3)
        Me.panelstaticip.Controls.Add(Me.Label45)
        Me.panelstaticip.Controls.Add(Me.lblstatic1dns1)
        Me.panelstaticip.Controls.Add(Me.txtstatic4dns3)
        Me.panelstaticip.Controls.Add(Me.txtstatic3dns3)
        Me.panelstaticip.Controls.Add(Me.txtstatic2dns3)
        Me.panelstaticip.Controls.Add(Me.txtstatic1dns3)
        Me.panelstaticip.Controls.Add(Me.txtstatic4dns2)
        Me.panelstaticip.Controls.Add(Me.txtstatic3dns2)
        Me.panelstaticip.Controls.Add(Me.txtstatic2dns2)
        Me.panelstaticip.Controls.Add(Me.txtstatic1dns2)
        Me.panelstaticip.Controls.Add(Me.txtsetupstatic4dns1)
        Me.panelstaticip.Controls.Add(Me.txtsetupstatic3dns1)
        Me.panelstaticip.Controls.Add(Me.txtsetupstatic2dns1)
        Me.panelstaticip.Controls.Add(Me.txtsetupstatic1dns1)
        Me.panelstaticip.Controls.Add(Me.txtsetupgateway4)
        Me.panelstaticip.Controls.Add(Me.txtsetupgateway3)
        Me.panelstaticip.Controls.Add(Me.txtsetupgateway2)
        Me.panelstaticip.Controls.Add(Me.txtsetupgateway1)
        Me.panelstaticip.Controls.Add(Me.lblsetupgateway3)
        Me.panelstaticip.Controls.Add(Me.lblsetupgateway2)
        Me.panelstaticip.Controls.Add(Me.lblsetupgateway1)
        Me.panelstaticip.Controls.Add(Me.lblsetupsubmask3)
        Me.panelstaticip.Controls.Add(Me.lblsetupsubmask2)
        Me.panelstaticip.Controls.Add(Me.lblsetupsubmask1)
        Me.panelstaticip.Controls.Add(Me.txtsetupsubmask4)
        Me.panelstaticip.Controls.Add(Me.txtsetupsubmask3)
        Me.panelstaticip.Controls.Add(Me.txtsetupsubmask2)
        Me.panelstaticip.Controls.Add(Me.txtsetupsubmask1)
        Me.panelstaticip.Controls.Add(Me.txtsetuplocalip3)
        Me.panelstaticip.Controls.Add(Me.txtsetuplocalip4)
        Me.panelstaticip.Controls.Add(Me.txtsetuplocalip2)
        Me.panelstaticip.Controls.Add(Me.lblsetuplocalip2)
        Me.panelstaticip.Controls.Add(Me.lblsetuplocalip3)
        Me.panelstaticip.Controls.Add(Me.lblsetuplocalip1)
        Me.panelstaticip.Controls.Add(Me.txtsetuplocalip1)
        Me.panelstaticip.Controls.Add(Me.Label34)
        Me.panelstaticip.Controls.Add(Me.Label33)
        Me.panelstaticip.Controls.Add(Me.Label32)
        Me.panelstaticip.Controls.Add(Me.Label31)
        Me.panelstaticip.Controls.Add(Me.Label30)
        Me.panelstaticip.Controls.Add(Me.Label29)
        Me.panelstaticip.Location = New System.Drawing.Point(19, 31)
        Me.panelstaticip.Name = "panelstaticip"
        Me.panelstaticip.Size = New System.Drawing.Size(279, 149)
        Me.panelstaticip.TabIndex = 5
        '
        'lblstatic3dns3
        '
        Me.lblstatic3dns3.AutoSize = True
        Me.lblstatic3dns3.Location = New System.Drawing.Point(216, 127)
        Me.lblstatic3dns3.Name = "lblstatic3dns3"
        Me.lblstatic3dns3.Size = New System.Drawing.Size(10, 13)
        Me.lblstatic3dns3.TabIndex = 75
        Me.lblstatic3dns3.Text = "."
        Me.lblstatic3dns3.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(216, 103)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(10, 13)
        Me.Label51.TabIndex = 74
        Me.Label51.Text = "."
        '
        'lblstatic3dns1
        '
        Me.lblstatic3dns1.AutoSize = True
        Me.lblstatic3dns1.Location = New System.Drawing.Point(217, 80)
        Me.lblstatic3dns1.Name = "lblstatic3dns1"
        Me.lblstatic3dns1.Size = New System.Drawing.Size(10, 13)
        Me.lblstatic3dns1.TabIndex = 73
        Me.lblstatic3dns1.Text = "."
        '
        'lblstatic2dns3
        '
        Me.lblstatic2dns3.AutoSize = True
        Me.lblstatic2dns3.Location = New System.Drawing.Point(174, 126)
        Me.lblstatic2dns3.Name = "lblstatic2dns3"
        Me.lblstatic2dns3.Size = New System.Drawing.Size(10, 13)
        Me.lblstatic2dns3.TabIndex = 72
        Me.lblstatic2dns3.Text = "."
        Me.lblstatic2dns3.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(174, 103)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(10, 13)
        Me.Label48.TabIndex = 71
        Me.Label48.Text = "."
        '
        'lblstatic2dns1
        '
        Me.lblstatic2dns1.AutoSize = True
        Me.lblstatic2dns1.Location = New System.Drawing.Point(174, 80)
        Me.lblstatic2dns1.Name = "lblstatic2dns1"
        Me.lblstatic2dns1.Size = New System.Drawing.Size(10, 13)
        Me.lblstatic2dns1.TabIndex = 70
        Me.lblstatic2dns1.Text = "."
        '
        'lblstatic1dns3
        '
        Me.lblstatic1dns3.AutoSize = True
        Me.lblstatic1dns3.Location = New System.Drawing.Point(134, 127)
        Me.lblstatic1dns3.Name = "lblstatic1dns3"
        Me.lblstatic1dns3.Size = New System.Drawing.Size(10, 13)
        Me.lblstatic1dns3.TabIndex = 69
        Me.lblstatic1dns3.Text = "."
        Me.lblstatic1dns3.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(134, 103)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(10, 13)
        Me.Label45.TabIndex = 68
        Me.Label45.Text = "."
        '
        'lblstatic1dns1
        '
        Me.lblstatic1dns1.AutoSize = True
        Me.lblstatic1dns1.Location = New System.Drawing.Point(134, 80)
        Me.lblstatic1dns1.Name = "lblstatic1dns1"
        Me.lblstatic1dns1.Size = New System.Drawing.Size(10, 13)
        Me.lblstatic1dns1.TabIndex = 67
        Me.lblstatic1dns1.Text = "."
        '
        'txtstatic4dns3
        '
        Me.txtstatic4dns3.Location = New System.Drawing.Point(230, 125)
        Me.txtstatic4dns3.MaxLength = 0
        Me.txtstatic4dns3.Name = "txtstatic4dns3"
        Me.txtstatic4dns3.Size = New System.Drawing.Size(27, 20)
        Me.txtstatic4dns3.TabIndex = 66
        Me.txtstatic4dns3.Visible = False
        '
        'txtstatic3dns3
        '
        Me.txtstatic3dns3.Location = New System.Drawing.Point(186, 125)
        Me.txtstatic3dns3.Name = "txtstatic3dns3"
        Me.txtstatic3dns3.Size = New System.Drawing.Size(27, 20)
        Me.txtstatic3dns3.TabIndex = 65
        Me.txtstatic3dns3.Visible = False
        '
        'txtstatic2dns3
        '
        Me.txtstatic2dns3.Location = New System.Drawing.Point(144, 125)
        Me.txtstatic2dns3.Name = "txtstatic2dns3"
        Me.txtstatic2dns3.Size = New System.Drawing.Size(27, 20)
        Me.txtstatic2dns3.TabIndex = 64
        Me.txtstatic2dns3.Visible = False
        '
        'txtstatic1dns3
        '
        Me.txtstatic1dns3.Location = New System.Drawing.Point(105, 124)
        Me.txtstatic1dns3.Name = "txtstatic1dns3"
        Me.txtstatic1dns3.Size = New System.Drawing.Size(27, 20)
        Me.txtstatic1dns3.TabIndex = 63
        Me.txtstatic1dns3.Visible = False
        '
        'txtstatic4dns2
        '
        Me.txtstatic4dns2.Location = New System.Drawing.Point(229, 100)
        Me.txtstatic4dns2.Name = "txtstatic4dns2"
        Me.txtstatic4dns2.Size = New System.Drawing.Size(27, 20)
        Me.txtstatic4dns2.TabIndex = 62
        '
        'txtstatic3dns2
        '
        Me.txtstatic3dns2.Location = New System.Drawing.Point(186, 101)
        Me.txtstatic3dns2.Name = "txtstatic3dns2"
        Me.txtstatic3dns2.Size = New System.Drawing.Size(27, 20)
        Me.txtstatic3dns2.TabIndex = 61
        '
        'txtstatic2dns2
        '
        Me.txtstatic2dns2.Location = New System.Drawing.Point(144, 100)
        Me.txtstatic2dns2.Name = "txtstatic2dns2"
        Me.txtstatic2dns2.Size = New System.Drawing.Size(27, 20)
        Me.txtstatic2dns2.TabIndex = 60
        '
        'txtstatic1dns2
        '
        Me.txtstatic1dns2.Location = New System.Drawing.Point(105, 101)
        Me.txtstatic1dns2.Name = "txtstatic1dns2"
        Me.txtstatic1dns2.Size = New System.Drawing.Size(27, 20)
        Me.txtstatic1dns2.TabIndex = 59
        '
        'txtsetupstatic4dns1
        '
        Me.txtsetupstatic4dns1.Location = New System.Drawing.Point(229, 77)
        Me.txtsetupstatic4dns1.Name = "txtsetupstatic4dns1"
        Me.txtsetupstatic4dns1.Size = New System.Drawing.Size(27, 20)
        Me.txtsetupstatic4dns1.TabIndex = 58
        '
        'txtsetupstatic3dns1
        '
        Me.txtsetupstatic3dns1.Location = New System.Drawing.Point(185, 77)
        Me.txtsetupstatic3dns1.Name = "txtsetupstatic3dns1"
        Me.txtsetupstatic3dns1.Size = New System.Drawing.Size(27, 20)
        Me.txtsetupstatic3dns1.TabIndex = 57
        '
        'txtsetupstatic2dns1
        '
        Me.txtsetupstatic2dns1.Location = New System.Drawing.Point(144, 77)
        Me.txtsetupstatic2dns1.Name = "txtsetupstatic2dns1"
        Me.txtsetupstatic2dns1.Size = New System.Drawing.Size(27, 20)
        Me.txtsetupstatic2dns1.TabIndex = 56
        '
        'txtsetupstatic1dns1
        '
        Me.txtsetupstatic1dns1.Location = New System.Drawing.Point(106, 77)
        Me.txtsetupstatic1dns1.Name = "txtsetupstatic1dns1"
        Me.txtsetupstatic1dns1.Size = New System.Drawing.Size(27, 20)
        Me.txtsetupstatic1dns1.TabIndex = 55
        '
        'txtsetupgateway4
        '
        Me.txtsetupgateway4.Location = New System.Drawing.Point(229, 55)
        Me.txtsetupgateway4.Name = "txtsetupgateway4"
        Me.txtsetupgateway4.Size = New System.Drawing.Size(27, 20)
        Me.txtsetupgateway4.TabIndex = 54
        '
        'txtsetupgateway3
        '
        Me.txtsetupgateway3.Location = New System.Drawing.Point(185, 55)
        Me.txtsetupgateway3.Name = "txtsetupgateway3"
        Me.txtsetupgateway3.Size = New System.Drawing.Size(27, 20)
        Me.txtsetupgateway3.TabIndex = 53
        '
        'txtsetupgateway2
        '
        Me.txtsetupgateway2.Location = New System.Drawing.Point(144, 54)
        Me.txtsetupgateway2.Name = "txtsetupgateway2"
        Me.txtsetupgateway2.Size = New System.Drawing.Size(27, 20)
        Me.txtsetupgateway2.TabIndex = 52
        '
        'txtsetupgateway1
        '
        Me.txtsetupgateway1.Location = New System.Drawing.Point(105, 53)
        Me.txtsetupgateway1.Name = "txtsetupgateway1"
        Me.txtsetupgateway1.Size = New System.Drawing.Size(27, 20)
        Me.txtsetupgateway1.TabIndex = 51
        '
        'lblsetupgateway3
        '
        Me.lblsetupgateway3.AutoSize = True
        Me.lblsetupgateway3.Location = New System.Drawing.Point(216, 57)
        Me.lblsetupgateway3.Name = "lblsetupgateway3"
        Me.lblsetupgateway3.Size = New System.Drawing.Size(10, 13)
        Me.lblsetupgateway3.TabIndex = 50
        Me.lblsetupgateway3.Text = "."
        '
        'lblsetupgateway2
        '
        Me.lblsetupgateway2.AutoSize = True
        Me.lblsetupgateway2.Location = New System.Drawing.Point(174, 57)
        Me.lblsetupgateway2.Name = "lblsetupgateway2"
        Me.lblsetupgateway2.Size = New System.Drawing.Size(10, 13)
        Me.lblsetupgateway2.TabIndex = 49
        Me.lblsetupgateway2.Text = "."
        '
        'lblsetupgateway1
        '
        Me.lblsetupgateway1.AutoSize = True
        Me.lblsetupgateway1.Location = New System.Drawing.Point(134, 54)
        Me.lblsetupgateway1.Name = "lblsetupgateway1"
        Me.lblsetupgateway1.Size = New System.Drawing.Size(10, 13)
        Me.lblsetupgateway1.TabIndex = 48
        Me.lblsetupgateway1.Text = "."
        '
        'lblsetupsubmask3
        '
        Me.lblsetupsubmask3.AutoSize = True
        Me.lblsetupsubmask3.Location = New System.Drawing.Point(214, 30)
        Me.lblsetupsubmask3.Name = "lblsetupsubmask3"
        Me.lblsetupsubmask3.Size = New System.Drawing.Size(10, 13)
        Me.lblsetupsubmask3.TabIndex = 47
        Me.lblsetupsubmask3.Text = "."
        '
        'lblsetupsubmask2
        '
        Me.lblsetupsubmask2.AutoSize = True
        Me.lblsetupsubmask2.Location = New System.Drawing.Point(174, 30)
        Me.lblsetupsubmask2.Name = "lblsetupsubmask2"
        Me.lblsetupsubmask2.Size = New System.Drawing.Size(10, 13)
        Me.lblsetupsubmask2.TabIndex = 46
        Me.lblsetupsubmask2.Text = "."
        '
        'lblsetupsubmask1
        '
        Me.lblsetupsubmask1.AutoSize = True
        Me.lblsetupsubmask1.Location = New System.Drawing.Point(134, 30)
        Me.lblsetupsubmask1.Name = "lblsetupsubmask1"
        Me.lblsetupsubmask1.Size = New System.Drawing.Size(10, 13)
        Me.lblsetupsubmask1.TabIndex = 45
        Me.lblsetupsubmask1.Text = "."
        '
        'txtsetupsubmask4
        '
        Me.txtsetupsubmask4.Location = New System.Drawing.Point(229, 28)
        Me.txtsetupsubmask4.Name = "txtsetupsubmask4"
        Me.txtsetupsubmask4.Size = New System.Drawing.Size(27, 20)
        Me.txtsetupsubmask4.TabIndex = 44
        '
        'txtsetupsubmask3
        '
        Me.txtsetupsubmask3.Location = New System.Drawing.Point(185, 28)
        Me.txtsetupsubmask3.Name = "txtsetupsubmask3"
        Me.txtsetupsubmask3.Size = New System.Drawing.Size(27, 20)
        Me.txtsetupsubmask3.TabIndex = 43
        '
        'txtsetupsubmask2
        '
        Me.txtsetupsubmask2.Location = New System.Drawing.Point(144, 28)
        Me.txtsetupsubmask2.Name = "txtsetupsubmask2"
        Me.txtsetupsubmask2.Size = New System.Drawing.Size(27, 20)
        Me.txtsetupsubmask2.TabIndex = 42
        '
        'txtsetupsubmask1
        '
        Me.txtsetupsubmask1.Location = New System.Drawing.Point(105, 28)
        Me.txtsetupsubmask1.Name = "txtsetupsubmask1"
        Me.txtsetupsubmask1.Size = New System.Drawing.Size(27, 20)
        Me.txtsetupsubmask1.TabIndex = 41
        '
        'txtsetuplocalip3
        '
        Me.txtsetuplocalip3.Location = New System.Drawing.Point(185, 5)
        Me.txtsetuplocalip3.Name = "txtsetuplocalip3"
        Me.txtsetuplocalip3.Size = New System.Drawing.Size(27, 20)
        Me.txtsetuplocalip3.TabIndex = 40
        '
        'txtsetuplocalip4
        '
        Me.txtsetuplocalip4.Location = New System.Drawing.Point(229, 5)
        Me.txtsetuplocalip4.Name = "txtsetuplocalip4"
        Me.txtsetuplocalip4.Size = New System.Drawing.Size(27, 20)
        Me.txtsetuplocalip4.TabIndex = 39
        '
        'txtsetuplocalip2
        '
        Me.txtsetuplocalip2.Location = New System.Drawing.Point(144, 5)
        Me.txtsetuplocalip2.Name = "txtsetuplocalip2"
        Me.txtsetuplocalip2.Size = New System.Drawing.Size(27, 20)
        Me.txtsetuplocalip2.TabIndex = 38
        '
        'lblsetuplocalip2
        '
        Me.lblsetuplocalip2.AutoSize = True
        Me.lblsetuplocalip2.Location = New System.Drawing.Point(174, 8)
        Me.lblsetuplocalip2.Name = "lblsetuplocalip2"
        Me.lblsetuplocalip2.Size = New System.Drawing.Size(10, 13)
        Me.lblsetuplocalip2.TabIndex = 37
        Me.lblsetuplocalip2.Text = "."
        '
        'lblsetuplocalip3
        '
        Me.lblsetuplocalip3.AutoSize = True
        Me.lblsetuplocalip3.Location = New System.Drawing.Point(214, 8)
        Me.lblsetuplocalip3.Name = "lblsetuplocalip3"
        Me.lblsetuplocalip3.Size = New System.Drawing.Size(10, 13)
        Me.lblsetuplocalip3.TabIndex = 36
        Me.lblsetuplocalip3.Text = "."
        '
        'lblsetuplocalip1
        '
        Me.lblsetuplocalip1.AutoSize = True
        Me.lblsetuplocalip1.Location = New System.Drawing.Point(134, 7)
        Me.lblsetuplocalip1.Name = "lblsetuplocalip1"
        Me.lblsetuplocalip1.Size = New System.Drawing.Size(10, 13)
        Me.lblsetuplocalip1.TabIndex = 35
        Me.lblsetuplocalip1.Text = "."
        '
        'txtsetuplocalip1
        '
        Me.txtsetuplocalip1.Location = New System.Drawing.Point(106, 4)
        Me.txtsetuplocalip1.Name = "txtsetuplocalip1"
        Me.txtsetuplocalip1.Size = New System.Drawing.Size(27, 20)
        Me.txtsetuplocalip1.TabIndex = 34
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(9, 131)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(73, 14)
        Me.Label34.TabIndex = 33
        Me.Label34.Text = "Static DNS 3 :"
        Me.Label34.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(9, 104)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(73, 14)
        Me.Label33.TabIndex = 32
        Me.Label33.Text = "Static DNS 2 :"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(9, 79)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(73, 14)
        Me.Label32.TabIndex = 31
        Me.Label32.Text = "Static DNS 1 :"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(11, 55)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(58, 14)
        Me.Label31.TabIndex = 12
        Me.Label31.Text = "Gateway :"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(11, 31)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(69, 14)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "Subnet Mask"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(9, 7)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(91, 14)
        Me.Label29.TabIndex = 10
        Me.Label29.Text = "Local IP Address:"
        '
        'frmaccesspoint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 522)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmaccesspoint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AccessPoint"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.wirelesstablepanellayout.ResumeLayout(False)
        Me.panelwirelesssecurity.ResumeLayout(False)
        Me.panelwirelessmacfilter1.ResumeLayout(False)
        Me.panelwirelessmacfilter1.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.panelbasicwireset.ResumeLayout(False)
        Me.panelbasicwireset.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.panwiresecmode.ResumeLayout(False)
        Me.panwiresecmode.PerformLayout()
        Me.panelwirelesstext.ResumeLayout(False)
        Me.panelwirelesstext.PerformLayout()
        Me.panelwirelessdescr.ResumeLayout(False)
        Me.panelwirelessdescr.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.basicsetuptablepanellayout.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.pannetsetup.ResumeLayout(False)
        Me.pannetsetup.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.panelrouterip.ResumeLayout(False)
        Me.panelrouterip.PerformLayout()
        Me.panelautodhcpip.ResumeLayout(False)
        Me.panelautodhcpip.PerformLayout()
        Me.panelstaticip.ResumeLayout(False)
        Me.panelstaticip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
