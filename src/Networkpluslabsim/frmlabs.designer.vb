<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlabs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlabs))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.paneltreview = New System.Windows.Forms.Panel()
        Me.trlabexercise = New System.Windows.Forms.TreeView()
        Me.paneladobereader = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnufile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuresetalllabs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuclearbookmarks = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuviewbookmarklabs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexit = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuselprofiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuaddlabprofiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnueditprofiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.popupmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuresetlabs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuviewlab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuloadlab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubookmarklab = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.paneltreview.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.popupmenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.paneltreview, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.paneladobereader, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(765, 659)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(742, 45)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'paneltreview
        '
        Me.paneltreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paneltreview.Controls.Add(Me.trlabexercise)
        Me.paneltreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.paneltreview.Location = New System.Drawing.Point(3, 148)
        Me.paneltreview.Name = "paneltreview"
        Me.paneltreview.Size = New System.Drawing.Size(185, 508)
        Me.paneltreview.TabIndex = 0
        '
        'trlabexercise
        '
        Me.trlabexercise.BackColor = System.Drawing.Color.Snow
        Me.trlabexercise.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trlabexercise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trlabexercise.Location = New System.Drawing.Point(0, 0)
        Me.trlabexercise.Name = "trlabexercise"
        Me.trlabexercise.Size = New System.Drawing.Size(183, 506)
        Me.trlabexercise.TabIndex = 0
        '
        'paneladobereader
        '
        Me.paneladobereader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paneladobereader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.paneladobereader.Location = New System.Drawing.Point(194, 148)
        Me.paneladobereader.Name = "paneladobereader"
        Me.paneladobereader.Size = New System.Drawing.Size(568, 508)
        Me.paneladobereader.TabIndex = 1
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 102)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(759, 40)
        Me.Panel1.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(575, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(179, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Labs bookmarked is in bold text"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label27.Location = New System.Drawing.Point(438, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(130, 15)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "Labs not yet  attempted"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label29.Location = New System.Drawing.Point(402, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(28, 26)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "--"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label26.Location = New System.Drawing.Point(210, 7)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(179, 15)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Lab attempted but not completed"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Orange
        Me.Label30.Location = New System.Drawing.Point(179, -1)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(28, 26)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "--"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label28.Location = New System.Drawing.Point(34, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(134, 15)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Lab has been completed"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.LightGreen
        Me.Label31.Location = New System.Drawing.Point(4, -1)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(28, 26)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "--"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label2, 2)
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(743, 48)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufile, Me.LabProfileToolStripMenuItem, Me.LabConfigurationToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(765, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnufile
        '
        Me.mnufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuresetalllabs, Me.mnuclearbookmarks, Me.mnuviewbookmarklabs, Me.mnuexit})
        Me.mnufile.Name = "mnufile"
        Me.mnufile.Size = New System.Drawing.Size(37, 20)
        Me.mnufile.Text = "File"
        '
        'mnuresetalllabs
        '
        Me.mnuresetalllabs.Name = "mnuresetalllabs"
        Me.mnuresetalllabs.Size = New System.Drawing.Size(219, 22)
        Me.mnuresetalllabs.Text = "Reset all Labs"
        '
        'mnuclearbookmarks
        '
        Me.mnuclearbookmarks.Name = "mnuclearbookmarks"
        Me.mnuclearbookmarks.Size = New System.Drawing.Size(219, 22)
        Me.mnuclearbookmarks.Text = "Clear all bookmarks"
        '
        'mnuviewbookmarklabs
        '
        Me.mnuviewbookmarklabs.Name = "mnuviewbookmarklabs"
        Me.mnuviewbookmarklabs.Size = New System.Drawing.Size(219, 22)
        Me.mnuviewbookmarklabs.Text = "View bookmarked labs only"
        '
        'mnuexit
        '
        Me.mnuexit.Name = "mnuexit"
        Me.mnuexit.Size = New System.Drawing.Size(219, 22)
        Me.mnuexit.Text = "Exit"
        '
        'LabProfileToolStripMenuItem
        '
        Me.LabProfileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuselprofiles})
        Me.LabProfileToolStripMenuItem.Name = "LabProfileToolStripMenuItem"
        Me.LabProfileToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.LabProfileToolStripMenuItem.Text = "Lab Profiles"
        '
        'mnuselprofiles
        '
        Me.mnuselprofiles.Name = "mnuselprofiles"
        Me.mnuselprofiles.Size = New System.Drawing.Size(147, 22)
        Me.mnuselprofiles.Text = "Select Profiles"
        '
        'LabConfigurationToolStripMenuItem
        '
        Me.LabConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuaddlabprofiles, Me.mnueditprofiles})
        Me.LabConfigurationToolStripMenuItem.Name = "LabConfigurationToolStripMenuItem"
        Me.LabConfigurationToolStripMenuItem.Size = New System.Drawing.Size(115, 20)
        Me.LabConfigurationToolStripMenuItem.Text = "Lab Configuration"
        '
        'mnuaddlabprofiles
        '
        Me.mnuaddlabprofiles.Name = "mnuaddlabprofiles"
        Me.mnuaddlabprofiles.Size = New System.Drawing.Size(196, 22)
        Me.mnuaddlabprofiles.Text = "Add Lab Profiles"
        '
        'mnueditprofiles
        '
        Me.mnueditprofiles.Name = "mnueditprofiles"
        Me.mnueditprofiles.Size = New System.Drawing.Size(196, 22)
        Me.mnueditprofiles.Text = "Edit/Delete Lab Profiles"
        '
        'popupmenu
        '
        Me.popupmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuresetlabs, Me.mnuviewlab, Me.mnuloadlab, Me.mnubookmarklab})
        Me.popupmenu.Name = "popupmenu"
        Me.popupmenu.Size = New System.Drawing.Size(232, 92)
        '
        'mnuresetlabs
        '
        Me.mnuresetlabs.Name = "mnuresetlabs"
        Me.mnuresetlabs.Size = New System.Drawing.Size(231, 22)
        Me.mnuresetlabs.Text = "Reset the lab to default values"
        '
        'mnuviewlab
        '
        Me.mnuviewlab.Name = "mnuviewlab"
        Me.mnuviewlab.Size = New System.Drawing.Size(231, 22)
        Me.mnuviewlab.Text = "View Lab"
        '
        'mnuloadlab
        '
        Me.mnuloadlab.Name = "mnuloadlab"
        Me.mnuloadlab.Size = New System.Drawing.Size(231, 22)
        Me.mnuloadlab.Text = "Load Lab"
        '
        'mnubookmarklab
        '
        Me.mnubookmarklab.Name = "mnubookmarklab"
        Me.mnubookmarklab.Size = New System.Drawing.Size(231, 22)
        Me.mnubookmarklab.Text = "Bookmark lab"
        '
        'frmlabs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(765, 683)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmlabs"
        Me.Text = "Labs"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.paneltreview.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.popupmenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents paneltreview As System.Windows.Forms.Panel
    Friend WithEvents trlabexercise As System.Windows.Forms.TreeView
    Friend WithEvents paneladobereader As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnufile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuexit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents popupmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuresetlabs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuviewlab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuloadlab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuresetalllabs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents mnuclearbookmarks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuviewbookmarklabs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnubookmarklab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuaddlabprofiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnueditprofiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuselprofiles As System.Windows.Forms.ToolStripMenuItem
End Class
