<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmnetsimmain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmnetsimmain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnulabmanual1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnulabex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubackuplabconf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnurestorelabconf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusim = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnunetsim = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnunetworkess = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnunetess = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuhelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucont = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudiscl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnureg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucheckforupdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuabout = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.butlabworkout = New System.Windows.Forms.Button()
        Me.butnetworkess = New System.Windows.Forms.Button()
        Me.butlabsimulator = New System.Windows.Forms.Button()
        Me.butexit = New System.Windows.Forms.Button()
        Me.buthelp = New System.Windows.Forms.Button()
        Me.butbackuplabconf = New System.Windows.Forms.Button()
        Me.butrestorelabconf = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lbltemptext = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Btn3 = New System.Windows.Forms.Button()
        Me.Btn2 = New System.Windows.Forms.Button()
        Me.Btn1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblmainfeatures = New System.Windows.Forms.Label()
        Me.lblrecentupdates = New System.Windows.Forms.Label()
        Me.lblmainfeatures1 = New System.Windows.Forms.Label()
        Me.lblrecentupdates1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.popupmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnucontents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudisclaimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuregister = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucheckforupdates1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuabt = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.popupmenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnulabmanual1, Me.mnusim, Me.mnunetworkess, Me.mnuhelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(767, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnulabmanual1
        '
        Me.mnulabmanual1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnulabex, Me.mnubackuplabconf, Me.mnurestorelabconf, Me.mnuexit})
        Me.mnulabmanual1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnulabmanual1.Name = "mnulabmanual1"
        Me.mnulabmanual1.Size = New System.Drawing.Size(96, 20)
        Me.mnulabmanual1.Text = "Lab Workout"
        '
        'mnulabex
        '
        Me.mnulabex.Name = "mnulabex"
        Me.mnulabex.Size = New System.Drawing.Size(235, 22)
        Me.mnulabex.Text = "Open Lab Workout Manual"
        '
        'mnubackuplabconf
        '
        Me.mnubackuplabconf.Name = "mnubackuplabconf"
        Me.mnubackuplabconf.Size = New System.Drawing.Size(235, 22)
        Me.mnubackuplabconf.Text = "Backup Labconfiguration"
        '
        'mnurestorelabconf
        '
        Me.mnurestorelabconf.Name = "mnurestorelabconf"
        Me.mnurestorelabconf.Size = New System.Drawing.Size(235, 22)
        Me.mnurestorelabconf.Text = "Restore Labconfiguration"
        '
        'mnuexit
        '
        Me.mnuexit.Name = "mnuexit"
        Me.mnuexit.Size = New System.Drawing.Size(235, 22)
        Me.mnuexit.Text = "Exit"
        '
        'mnusim
        '
        Me.mnusim.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnunetsim})
        Me.mnusim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnusim.Name = "mnusim"
        Me.mnusim.Size = New System.Drawing.Size(102, 20)
        Me.mnusim.Text = "Lab Simulator"
        '
        'mnunetsim
        '
        Me.mnunetsim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnunetsim.Name = "mnunetsim"
        Me.mnunetsim.Size = New System.Drawing.Size(194, 22)
        Me.mnunetsim.Text = "Open Lab Simulator"
        '
        'mnunetworkess
        '
        Me.mnunetworkess.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnunetess})
        Me.mnunetworkess.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnunetworkess.Name = "mnunetworkess"
        Me.mnunetworkess.Size = New System.Drawing.Size(152, 20)
        Me.mnunetworkess.Text = "Networking Essentials"
        '
        'mnunetess
        '
        Me.mnunetess.Name = "mnunetess"
        Me.mnunetess.Size = New System.Drawing.Size(291, 22)
        Me.mnunetess.Text = "Open Networking Essentials (Notes)"
        '
        'mnuhelp
        '
        Me.mnuhelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucont, Me.mnudiscl, Me.mnureg, Me.mnucheckforupdates, Me.mnuabout})
        Me.mnuhelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuhelp.Name = "mnuhelp"
        Me.mnuhelp.Size = New System.Drawing.Size(49, 20)
        Me.mnuhelp.Text = "Help"
        '
        'mnucont
        '
        Me.mnucont.Name = "mnucont"
        Me.mnucont.Size = New System.Drawing.Size(187, 22)
        Me.mnucont.Text = "Contents"
        '
        'mnudiscl
        '
        Me.mnudiscl.Name = "mnudiscl"
        Me.mnudiscl.Size = New System.Drawing.Size(187, 22)
        Me.mnudiscl.Text = "Disclaimer"
        '
        'mnureg
        '
        Me.mnureg.Name = "mnureg"
        Me.mnureg.Size = New System.Drawing.Size(187, 22)
        Me.mnureg.Text = "Register"
        '
        'mnucheckforupdates
        '
        Me.mnucheckforupdates.Name = "mnucheckforupdates"
        Me.mnucheckforupdates.Size = New System.Drawing.Size(187, 22)
        Me.mnucheckforupdates.Text = "Check for Updates"
        '
        'mnuabout
        '
        Me.mnuabout.Name = "mnuabout"
        Me.mnuabout.Size = New System.Drawing.Size(187, 22)
        Me.mnuabout.Text = "About"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 225.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 290.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(767, 659)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.PictureBox1, 3)
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(761, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 73)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(219, 583)
        Me.Panel3.TabIndex = 1
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.butlabworkout, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.butnetworkess, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.butlabsimulator, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.butexit, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.buthelp, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.butbackuplabconf, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.butrestorelabconf, 0, 5)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 9
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(217, 581)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(3, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Starts Here --->"
        '
        'butlabworkout
        '
        Me.butlabworkout.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butlabworkout.Location = New System.Drawing.Point(3, 50)
        Me.butlabworkout.Name = "butlabworkout"
        Me.butlabworkout.Size = New System.Drawing.Size(211, 39)
        Me.butlabworkout.TabIndex = 0
        Me.butlabworkout.Text = "Open Lab Workout Manual"
        Me.ToolTip1.SetToolTip(Me.butlabworkout, "Opens Lab Manual. You will find" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "several pre-defined labs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for hands-on practice.")
        Me.butlabworkout.UseVisualStyleBackColor = True
        '
        'butnetworkess
        '
        Me.butnetworkess.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butnetworkess.Location = New System.Drawing.Point(3, 140)
        Me.butnetworkess.Name = "butnetworkess"
        Me.butnetworkess.Size = New System.Drawing.Size(211, 39)
        Me.butnetworkess.TabIndex = 3
        Me.butnetworkess.Text = "Open Networking Ess (Notes)"
        Me.ToolTip1.SetToolTip(Me.butnetworkess, "Opens networking essentials manual." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It consists of important information" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "useful for beginners.")
        Me.butnetworkess.UseVisualStyleBackColor = True
        '
        'butlabsimulator
        '
        Me.butlabsimulator.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butlabsimulator.Location = New System.Drawing.Point(3, 95)
        Me.butlabsimulator.Name = "butlabsimulator"
        Me.butlabsimulator.Size = New System.Drawing.Size(211, 39)
        Me.butlabsimulator.TabIndex = 1
        Me.butlabsimulator.Text = "Open Lab Simulator"
        Me.ToolTip1.SetToolTip(Me.butlabsimulator, "Opens a Lab Simulator window," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "which may consist of a network" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of routers , switches and workstations" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Several labs are also availa" & _
        "ble")
        Me.butlabsimulator.UseVisualStyleBackColor = True
        '
        'butexit
        '
        Me.butexit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butexit.Location = New System.Drawing.Point(3, 320)
        Me.butexit.Name = "butexit"
        Me.butexit.Size = New System.Drawing.Size(211, 39)
        Me.butexit.TabIndex = 4
        Me.butexit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.butexit, "Exits the application")
        Me.butexit.UseVisualStyleBackColor = True
        '
        'buthelp
        '
        Me.buthelp.Location = New System.Drawing.Point(3, 275)
        Me.buthelp.Name = "buthelp"
        Me.buthelp.Size = New System.Drawing.Size(211, 39)
        Me.buthelp.TabIndex = 6
        Me.buthelp.Text = "Help"
        Me.buthelp.UseVisualStyleBackColor = True
        '
        'butbackuplabconf
        '
        Me.butbackuplabconf.Location = New System.Drawing.Point(3, 185)
        Me.butbackuplabconf.Name = "butbackuplabconf"
        Me.butbackuplabconf.Size = New System.Drawing.Size(211, 39)
        Me.butbackuplabconf.TabIndex = 8
        Me.butbackuplabconf.Text = "Backup Labconfiguration"
        Me.ToolTip1.SetToolTip(Me.butbackuplabconf, "Allows to take full backup" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of Lab configuration.")
        Me.butbackuplabconf.UseVisualStyleBackColor = True
        '
        'butrestorelabconf
        '
        Me.butrestorelabconf.Location = New System.Drawing.Point(3, 230)
        Me.butrestorelabconf.Name = "butrestorelabconf"
        Me.butrestorelabconf.Size = New System.Drawing.Size(211, 39)
        Me.butrestorelabconf.TabIndex = 9
        Me.butrestorelabconf.Text = "Restore Labconfiguration"
        Me.ToolTip1.SetToolTip(Me.butrestorelabconf, "Allows to restore lab configuration" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from previous backup file.")
        Me.butrestorelabconf.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(228, 73)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(246, 583)
        Me.Panel4.TabIndex = 2
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox2, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lbltemptext, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel6, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 0, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 109.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(244, 581)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Snow
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Location = New System.Drawing.Point(67, 38)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(139, 346)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'lbltemptext
        '
        Me.lbltemptext.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbltemptext.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.lbltemptext, 2)
        Me.lbltemptext.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltemptext.Location = New System.Drawing.Point(103, 7)
        Me.lbltemptext.Name = "lbltemptext"
        Me.lbltemptext.Size = New System.Drawing.Size(102, 20)
        Me.lbltemptext.TabIndex = 5
        Me.lbltemptext.Text = "Lab Manual"
        '
        'Panel6
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.Panel6, 3)
        Me.Panel6.Controls.Add(Me.Btn3)
        Me.Panel6.Controls.Add(Me.Btn2)
        Me.Panel6.Controls.Add(Me.Btn1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 390)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(238, 30)
        Me.Panel6.TabIndex = 6
        '
        'Btn3
        '
        Me.Btn3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Btn3.BackColor = System.Drawing.Color.White
        Me.Btn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn3.Location = New System.Drawing.Point(64, 6)
        Me.Btn3.Name = "Btn3"
        Me.Btn3.Size = New System.Drawing.Size(19, 13)
        Me.Btn3.TabIndex = 8
        Me.Btn3.UseVisualStyleBackColor = False
        '
        'Btn2
        '
        Me.Btn2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Btn2.BackColor = System.Drawing.Color.White
        Me.Btn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn2.Location = New System.Drawing.Point(39, 6)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Size = New System.Drawing.Size(19, 13)
        Me.Btn2.TabIndex = 7
        Me.Btn2.UseVisualStyleBackColor = False
        '
        'Btn1
        '
        Me.Btn1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Btn1.BackColor = System.Drawing.Color.Green
        Me.Btn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn1.Location = New System.Drawing.Point(14, 6)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Size = New System.Drawing.Size(19, 13)
        Me.Btn1.TabIndex = 6
        Me.Btn1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label4, 3)
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 472)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(238, 105)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label2, 3)
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 423)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(201, 48)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Copyright © 2023 QuadeRen.com. All rights reserved         Vesrion 3.9.0"
        '
        'Panel5
        '
        Me.Panel5.AutoScroll = True
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(480, 73)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(284, 583)
        Me.Panel5.TabIndex = 3
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblmainfeatures, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblrecentupdates, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblmainfeatures1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblrecentupdates1, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 4)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 221.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 267.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(282, 581)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'lblmainfeatures
        '
        Me.lblmainfeatures.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblmainfeatures.AutoSize = True
        Me.lblmainfeatures.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmainfeatures.Location = New System.Drawing.Point(3, 9)
        Me.lblmainfeatures.Name = "lblmainfeatures"
        Me.lblmainfeatures.Size = New System.Drawing.Size(106, 16)
        Me.lblmainfeatures.TabIndex = 0
        Me.lblmainfeatures.Text = "Main Features"
        '
        'lblrecentupdates
        '
        Me.lblrecentupdates.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblrecentupdates.AutoSize = True
        Me.lblrecentupdates.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrecentupdates.Location = New System.Drawing.Point(3, 265)
        Me.lblrecentupdates.Name = "lblrecentupdates"
        Me.lblrecentupdates.Size = New System.Drawing.Size(120, 16)
        Me.lblrecentupdates.TabIndex = 3
        Me.lblrecentupdates.Text = "Recent Updates"
        '
        'lblmainfeatures1
        '
        Me.lblmainfeatures1.AutoSize = True
        Me.lblmainfeatures1.Location = New System.Drawing.Point(3, 35)
        Me.lblmainfeatures1.Name = "lblmainfeatures1"
        Me.lblmainfeatures1.Size = New System.Drawing.Size(271, 112)
        Me.lblmainfeatures1.TabIndex = 4
        Me.lblmainfeatures1.Text = resources.GetString("lblmainfeatures1.Text")
        '
        'lblrecentupdates1
        '
        Me.lblrecentupdates1.AutoSize = True
        Me.lblrecentupdates1.Location = New System.Drawing.Point(3, 291)
        Me.lblrecentupdates1.Name = "lblrecentupdates1"
        Me.lblrecentupdates1.Size = New System.Drawing.Size(267, 144)
        Me.lblrecentupdates1.TabIndex = 5
        Me.lblrecentupdates1.Text = resources.GetString("lblrecentupdates1.Text")
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 564)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Version 2.1.0"
        Me.Label1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        '
        'popupmenu
        '
        Me.popupmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucontents, Me.mnudisclaimer, Me.mnuregister, Me.mnucheckforupdates1, Me.mnuabt})
        Me.popupmenu.Name = "popupmenu"
        Me.popupmenu.Size = New System.Drawing.Size(172, 114)
        '
        'mnucontents
        '
        Me.mnucontents.Name = "mnucontents"
        Me.mnucontents.Size = New System.Drawing.Size(171, 22)
        Me.mnucontents.Text = "Contents"
        '
        'mnudisclaimer
        '
        Me.mnudisclaimer.Name = "mnudisclaimer"
        Me.mnudisclaimer.Size = New System.Drawing.Size(171, 22)
        Me.mnudisclaimer.Text = "Disclaimer"
        '
        'mnuregister
        '
        Me.mnuregister.Name = "mnuregister"
        Me.mnuregister.Size = New System.Drawing.Size(171, 22)
        Me.mnuregister.Text = "Register"
        '
        'mnucheckforupdates1
        '
        Me.mnucheckforupdates1.Name = "mnucheckforupdates1"
        Me.mnucheckforupdates1.Size = New System.Drawing.Size(171, 22)
        Me.mnucheckforupdates1.Text = "Check for Updates"
        '
        'mnuabt
        '
        Me.mnuabt.Name = "mnuabt"
        Me.mnuabt.Size = New System.Drawing.Size(171, 22)
        Me.mnuabt.Text = "About"
        '
        'frmnetsimmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(767, 683)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(783, 721)
        Me.Name = "frmnetsimmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lab Simulator"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.popupmenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnusim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnunetsim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnulabmanual1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnulabex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuhelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnucont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudiscl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnureg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuabout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnunetworkess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnunetess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuexit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblmainfeatures As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblrecentupdates As System.Windows.Forms.Label
    Friend WithEvents lblmainfeatures1 As System.Windows.Forms.Label
    Friend WithEvents lblrecentupdates1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbltemptext As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents butlabworkout As System.Windows.Forms.Button
    Friend WithEvents butlabsimulator As System.Windows.Forms.Button
    Friend WithEvents butnetworkess As System.Windows.Forms.Button
    Friend WithEvents butexit As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn1 As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Btn3 As System.Windows.Forms.Button
    Friend WithEvents Btn2 As System.Windows.Forms.Button
    Friend WithEvents buthelp As System.Windows.Forms.Button
    Friend WithEvents popupmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnucontents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudisclaimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuregister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuabt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mnucheckforupdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnubackuplabconf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnurestorelabconf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butbackuplabconf As System.Windows.Forms.Button
    Friend WithEvents butrestorelabconf As System.Windows.Forms.Button
    Friend WithEvents mnucheckforupdates1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
