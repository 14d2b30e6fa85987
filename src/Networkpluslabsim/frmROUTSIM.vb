<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmroutsim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' None of the Boolean or Integer fields below is set by the constructor or
    ''' InitializeComponent, so each starts as False or 0.
    ''' </summary>
    Private appbegin As Boolean
    Private uerrpassword As String
    Private userpass As Boolean
    Private passwdlen1 As Integer
    Private lineno As Integer
    Private moredisp1 As Boolean
    Private _helpDisplayed As Boolean
    Private initmessage As Boolean
    Private exitdisp As Boolean
    Private _startPromptFront As Boolean
    Private spacedisp As Boolean
    Private _historyIndex As Integer
    Private hisd As Integer
    Private _historyUpIndex As Integer
    Private prevprompt As String
    Private _helpPending As Boolean
    Private telsuspend As Boolean
    Private downkey As Boolean
    Private uparrow As Boolean
    Private mousedisp As Boolean
    Private telsuspend1 As Boolean
    Private frontdisp As Boolean
    Private updisp As Boolean
    Private downdisp As Boolean
    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so this holds 11 entries, indices 0 through 10.
    ''' </summary>
    Private tblind(10) As Integer
    ''' <summary>
    ''' Starts as an empty string, while the other String fields here start as Nothing.
    ''' </summary>
    Private _supportCommands As String = ""
    Private _commandFound As Boolean
    Private helpdisp1 As Boolean
    Private doconthlp As Boolean
    Private strnetdes As String
    Private strnetlabel As String
    Private dev_sel As String
    ''' <summary>
    ''' The explicit 0 matches the value an Integer field would have without it.
    ''' </summary>
    Private IntPrevQuestionId As Integer = 0
    ''' <summary>
    ''' These three arrays start as Nothing and must be sized before any element is read.
    ''' </summary>
    Private txtlabsteps() As Label
    Private txtincsteps() As TextBox
    Private lblincsteps() As Label

    ''' <summary>
    ''' InitializeComponent must run first, because every control field below is Nothing until it
    ''' does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from the finalizer, so the component
            ' container, which owns Timer1 and ToolTip1, is left alone.
            If disposing AndAlso components IsNot Nothing Then
                ' The child controls are not in this container. MyBase.Dispose releases them
                ' through the form's Controls collection.
                components.Dispose()
            End If
        Finally
            ' This runs in Finally so the base form is always disposed, even if disposing the
            ' component container throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmroutsim))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.piclogo = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.butnext = New System.Windows.Forms.Button()
        Me.butreset = New System.Windows.Forms.Button()
        Me.lbllabsteps = New System.Windows.Forms.Label()
        Me.panelnavbut = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdsaveconf = New System.Windows.Forms.Button()
        Me.cmdloadconfig = New System.Windows.Forms.Button()
        Me.cmdexit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.panelnetdgm = New System.Windows.Forms.Panel()
        Me.NetworkDiagramPicture = New System.Windows.Forms.PictureBox()
        Me.txtconsole = New System.Windows.Forms.TextBox()
        Me.paneldesc = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.lbltime = New System.Windows.Forms.Label()
        Me.lblnetlabel = New System.Windows.Forms.Label()
        Me.txtNetDesc = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboDevicelist = New System.Windows.Forms.ComboBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.panelnavbut.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.panelnetdgm.SuspendLayout()
        CType(Me.NetworkDiagramPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.paneldesc.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.piclogo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.panelnavbut, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.paneldesc, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBar1, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(767, 683)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'piclogo
        '
        Me.piclogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.piclogo.Image = CType(resources.GetObject("piclogo.Image"), System.Drawing.Image)
        Me.piclogo.Location = New System.Drawing.Point(3, 3)
        Me.piclogo.Name = "piclogo"
        Me.piclogo.Size = New System.Drawing.Size(761, 62)
        Me.piclogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.piclogo.TabIndex = 0
        Me.piclogo.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.butnext)
        Me.Panel1.Controls.Add(Me.butreset)
        Me.Panel1.Controls.Add(Me.lbllabsteps)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 611)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(761, 69)
        Me.Panel1.TabIndex = 6
        '
        'butnext
        '
        Me.butnext.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.butnext.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butnext.Location = New System.Drawing.Point(622, 21)
        Me.butnext.Name = "butnext"
        Me.butnext.Size = New System.Drawing.Size(119, 24)
        Me.butnext.TabIndex = 10
        Me.butnext.Text = "&Next"
        Me.ToolTip1.SetToolTip(Me.butnext, "Loads the next lab exercises" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.butnext.UseVisualStyleBackColor = True
        Me.butnext.Visible = False
        '
        'butreset
        '
        Me.butreset.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.butreset.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butreset.Location = New System.Drawing.Point(497, 21)
        Me.butreset.Name = "butreset"
        Me.butreset.Size = New System.Drawing.Size(119, 24)
        Me.butreset.TabIndex = 9
        Me.butreset.Text = "&Reset"
        Me.ToolTip1.SetToolTip(Me.butreset, "Resets the current lab and all the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "configured device(s) data will be reset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.butreset.UseVisualStyleBackColor = True
        Me.butreset.Visible = False
        '
        'lbllabsteps
        '
        Me.lbllabsteps.AutoSize = True
        Me.lbllabsteps.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllabsteps.Location = New System.Drawing.Point(4, 16)
        Me.lbllabsteps.Name = "lbllabsteps"
        Me.lbllabsteps.Size = New System.Drawing.Size(95, 16)
        Me.lbllabsteps.TabIndex = 7
        Me.lbllabsteps.Text = "Lab Progress :"
        '
        'panelnavbut
        '
        Me.panelnavbut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelnavbut.Controls.Add(Me.TableLayoutPanel2)
        Me.panelnavbut.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelnavbut.Location = New System.Drawing.Point(3, 71)
        Me.panelnavbut.Name = "panelnavbut"
        Me.panelnavbut.Size = New System.Drawing.Size(761, 32)
        Me.panelnavbut.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 482.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 148.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cmdsaveconf, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdloadconfig, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdexit, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(759, 30)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'cmdsaveconf
        '
        Me.cmdsaveconf.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdsaveconf.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsaveconf.Location = New System.Drawing.Point(333, 3)
        Me.cmdsaveconf.Name = "cmdsaveconf"
        Me.cmdsaveconf.Size = New System.Drawing.Size(146, 24)
        Me.cmdsaveconf.TabIndex = 3
        Me.cmdsaveconf.Text = "&Save Config"
        Me.ToolTip1.SetToolTip(Me.cmdsaveconf, "Use this option to save" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the configuration for use" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "at a latter stage." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.cmdsaveconf.UseVisualStyleBackColor = True
        '
        'cmdloadconfig
        '
        Me.cmdloadconfig.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdloadconfig.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdloadconfig.Location = New System.Drawing.Point(485, 3)
        Me.cmdloadconfig.Name = "cmdloadconfig"
        Me.cmdloadconfig.Size = New System.Drawing.Size(123, 24)
        Me.cmdloadconfig.TabIndex = 4
        Me.cmdloadconfig.Text = "&Load Config"
        Me.ToolTip1.SetToolTip(Me.cmdloadconfig, "Use this option for loading a previously" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "saved configuration." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.cmdloadconfig.UseVisualStyleBackColor = True
        '
        'cmdexit
        '
        Me.cmdexit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmdexit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdexit.Location = New System.Drawing.Point(614, 3)
        Me.cmdexit.Name = "cmdexit"
        Me.cmdexit.Size = New System.Drawing.Size(142, 24)
        Me.cmdexit.TabIndex = 7
        Me.cmdexit.Text = "E&xit"
        Me.ToolTip1.SetToolTip(Me.cmdexit, "This will exit simulator and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "return to the parent window." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.cmdexit.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.panelnetdgm, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtconsole, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 235)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(761, 353)
        Me.TableLayoutPanel4.TabIndex = 3
        '
        'panelnetdgm
        '
        Me.panelnetdgm.AutoScroll = True
        Me.panelnetdgm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelnetdgm.Controls.Add(Me.NetworkDiagramPicture)
        Me.panelnetdgm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelnetdgm.Location = New System.Drawing.Point(3, 3)
        Me.panelnetdgm.Name = "panelnetdgm"
        Me.panelnetdgm.Size = New System.Drawing.Size(455, 347)
        Me.panelnetdgm.TabIndex = 2
        '
        'NetworkDiagramPicture
        '
        Me.NetworkDiagramPicture.BackColor = System.Drawing.SystemColors.Window
        Me.NetworkDiagramPicture.InitialImage = Nothing
        Me.NetworkDiagramPicture.Location = New System.Drawing.Point(10, 9)
        Me.NetworkDiagramPicture.Name = "NetworkDiagramPicture"
        Me.NetworkDiagramPicture.Size = New System.Drawing.Size(184, 119)
        Me.NetworkDiagramPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.NetworkDiagramPicture.TabIndex = 0
        Me.NetworkDiagramPicture.TabStop = False
        '
        'txtconsole
        '
        Me.txtconsole.AcceptsTab = True
        Me.txtconsole.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtconsole.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtconsole.Location = New System.Drawing.Point(464, 3)
        Me.txtconsole.MaxLength = 0
        Me.txtconsole.Multiline = True
        Me.txtconsole.Name = "txtconsole"
        Me.txtconsole.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtconsole.Size = New System.Drawing.Size(294, 347)
        Me.txtconsole.TabIndex = 0
        Me.txtconsole.WordWrap = False
        '
        'paneldesc
        '
        Me.paneldesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paneldesc.Controls.Add(Me.TableLayoutPanel3)
        Me.paneldesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.paneldesc.Location = New System.Drawing.Point(3, 109)
        Me.paneldesc.Name = "paneldesc"
        Me.paneldesc.Size = New System.Drawing.Size(761, 120)
        Me.paneldesc.TabIndex = 4
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 193.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 149.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lbldate, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbltime, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblnetlabel, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtNetDesc, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.cboDevicelist, 3, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.22222!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 77.77778!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(759, 118)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Network description :"
        '
        'lbldate
        '
        Me.lbldate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbldate.AutoSize = True
        Me.lbldate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldate.Location = New System.Drawing.Point(420, 1)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(35, 16)
        Me.lbldate.TabIndex = 6
        Me.lbldate.Text = "date"
        '
        'lbltime
        '
        Me.lbltime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbltime.AutoSize = True
        Me.lbltime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltime.Location = New System.Drawing.Point(613, 1)
        Me.lbltime.Name = "lbltime"
        Me.lbltime.Size = New System.Drawing.Size(33, 16)
        Me.lbltime.TabIndex = 7
        Me.lbltime.Text = "time"
        '
        'lblnetlabel
        '
        Me.lblnetlabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblnetlabel.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.lblnetlabel, 2)
        Me.lblnetlabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnetlabel.Location = New System.Drawing.Point(142, 0)
        Me.lblnetlabel.Name = "lblnetlabel"
        Me.lblnetlabel.Size = New System.Drawing.Size(132, 18)
        Me.lblnetlabel.TabIndex = 3
        Me.lblnetlabel.Text = "Netdiagram Label"
        Me.lblnetlabel.Visible = False
        '
        'txtNetDesc
        '
        Me.txtNetDesc.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtNetDesc, 3)
        Me.txtNetDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNetDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetDesc.Location = New System.Drawing.Point(153, 22)
        Me.txtNetDesc.Multiline = True
        Me.txtNetDesc.Name = "txtNetDesc"
        Me.txtNetDesc.ReadOnly = True
        Me.txtNetDesc.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNetDesc.Size = New System.Drawing.Size(603, 63)
        Me.txtNetDesc.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(443, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Select device to configure :"
        '
        'cboDevicelist
        '
        Me.cboDevicelist.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDevicelist.FormattingEnabled = True
        Me.cboDevicelist.Location = New System.Drawing.Point(613, 91)
        Me.cboDevicelist.Name = "cboDevicelist"
        Me.cboDevicelist.Size = New System.Drawing.Size(143, 24)
        Me.cboDevicelist.TabIndex = 12
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 595)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(160, 9)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 5
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'frmroutsim
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(767, 683)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(783, 721)
        Me.Name = "frmroutsim"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Lab Simulator"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panelnavbut.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.panelnetdgm.ResumeLayout(False)
        Me.panelnetdgm.PerformLayout()
        CType(Me.NetworkDiagramPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.paneldesc.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' With WithEvents, assigning a new control to one of these fields moves its Handles-bound
    ''' handlers to the new control.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents piclogo As System.Windows.Forms.PictureBox
    Friend WithEvents panelnavbut As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdsaveconf As System.Windows.Forms.Button
    Friend WithEvents cmdloadconfig As System.Windows.Forms.Button
    Friend WithEvents cmdexit As System.Windows.Forms.Button
    ''' <summary>
    ''' This panel sits in row 3, the only percent row of TableLayoutPanel1, so it takes all the
    ''' height the five fixed rows leave. 683 minus 68+38+126+17+75 (324) gives 359, and the 3 px
    ''' margins above and below bring that to 353. Inside it, txtconsole keeps a fixed 300 px column
    ''' and the diagram panel gets the rest: 761 − 300 = 461, or 455 after margins.
    ''' </summary>
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' MaxLength 0 removes the typing limit. With WordWrap off and both scroll bars on, long
    ''' console lines scroll sideways instead of wrapping.
    ''' </summary>
    Friend WithEvents txtconsole As System.Windows.Forms.TextBox
    Friend WithEvents panelnetdgm As System.Windows.Forms.Panel
    ''' <summary>
    ''' With AutoSize the picture grows to its image, and the AutoScroll panel around it adds scroll
    ''' bars when the diagram is larger than the panel.
    ''' </summary>
    Friend WithEvents NetworkDiagramPicture As System.Windows.Forms.PictureBox
    Friend WithEvents paneldesc As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbldate As System.Windows.Forms.Label
    ''' <summary>
    ''' Starts hidden, spanning the first two columns of the description table.
    ''' </summary>
    Friend WithEvents lblnetlabel As System.Windows.Forms.Label
    Friend WithEvents lbltime As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' Timer1 is created without an Interval or Enabled setting, so it stays stopped until code
    ''' starts it. It belongs to the components container that Dispose releases.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtNetDesc As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbllabsteps As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Both lab buttons start hidden. They are anchored top-right in Panel1, so they follow the
    ''' right edge when the form widens.
    ''' </summary>
    Friend WithEvents butnext As System.Windows.Forms.Button
    Friend WithEvents butreset As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The list gets no items in InitializeComponent, so it starts empty.
    ''' </summary>
    Friend WithEvents cboDevicelist As System.Windows.Forms.ComboBox
End Class
