<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmexnetsim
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmexnetsim))
        Me.butexit = New System.Windows.Forms.Button()
        Me.butnext = New System.Windows.Forms.Button()
        Me.butback = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panelexnetsim = New System.Windows.Forms.Panel()
        Me.rdoexsim = New System.Windows.Forms.RadioButton()
        Me.rdonetsim = New System.Windows.Forms.RadioButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuabout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucheckforupdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.panelexnetsim.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'butexit
        '
        Me.butexit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butexit.AutoSize = True
        Me.butexit.BackColor = System.Drawing.SystemColors.Control
        Me.butexit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butexit.Location = New System.Drawing.Point(265, 201)
        Me.butexit.MinimumSize = New System.Drawing.Size(97, 29)
        Me.butexit.Name = "butexit"
        Me.butexit.Size = New System.Drawing.Size(97, 30)
        Me.butexit.TabIndex = 24
        Me.butexit.Text = "E&xit"
        Me.butexit.UseVisualStyleBackColor = False
        '
        'butnext
        '
        Me.butnext.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butnext.AutoSize = True
        Me.butnext.BackColor = System.Drawing.SystemColors.Control
        Me.butnext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butnext.Location = New System.Drawing.Point(368, 201)
        Me.butnext.MinimumSize = New System.Drawing.Size(97, 29)
        Me.butnext.Name = "butnext"
        Me.butnext.Size = New System.Drawing.Size(97, 30)
        Me.butnext.TabIndex = 23
        Me.butnext.Text = "&Next"
        Me.butnext.UseVisualStyleBackColor = False
        '
        'butback
        '
        Me.butback.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butback.AutoSize = True
        Me.butback.BackColor = System.Drawing.SystemColors.Control
        Me.butback.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butback.Location = New System.Drawing.Point(158, 201)
        Me.butback.MinimumSize = New System.Drawing.Size(97, 29)
        Me.butback.Name = "butback"
        Me.butback.Size = New System.Drawing.Size(97, 30)
        Me.butback.TabIndex = 22
        Me.butback.Text = "&Back"
        Me.butback.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(35, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(451, 32)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Do you want to launch Lab Simulator or Exam Simulator. Please choose the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "required option and  click Nex" & _
    "t"
        '
        'panelexnetsim
        '
        Me.panelexnetsim.BackColor = System.Drawing.Color.GhostWhite
        Me.panelexnetsim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelexnetsim.Controls.Add(Me.rdoexsim)
        Me.panelexnetsim.Controls.Add(Me.rdonetsim)
        Me.panelexnetsim.Location = New System.Drawing.Point(66, 78)
        Me.panelexnetsim.Name = "panelexnetsim"
        Me.panelexnetsim.Size = New System.Drawing.Size(399, 109)
        Me.panelexnetsim.TabIndex = 20
        '
        'rdoexsim
        '
        Me.rdoexsim.AutoSize = True
        Me.rdoexsim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoexsim.Location = New System.Drawing.Point(91, 68)
        Me.rdoexsim.Name = "rdoexsim"
        Me.rdoexsim.Size = New System.Drawing.Size(250, 20)
        Me.rdoexsim.TabIndex = 1
        Me.rdoexsim.TabStop = True
        Me.rdoexsim.Text = "Sim-Ex™ Practice Exams for Network+" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rdoexsim.UseVisualStyleBackColor = True
        '
        'rdonetsim
        '
        Me.rdonetsim.AutoSize = True
        Me.rdonetsim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdonetsim.Location = New System.Drawing.Point(91, 25)
        Me.rdonetsim.Name = "rdonetsim"
        Me.rdonetsim.Size = New System.Drawing.Size(239, 20)
        Me.rdonetsim.TabIndex = 0
        Me.rdonetsim.TabStop = True
        Me.rdonetsim.Text = "Sim-Ex™ Lab Simulator for Network+"
        Me.rdonetsim.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(521, 24)
        Me.MenuStrip1.TabIndex = 25
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuabout, Me.mnucheckforupdates})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'mnuabout
        '
        Me.mnuabout.Name = "mnuabout"
        Me.mnuabout.Size = New System.Drawing.Size(171, 22)
        Me.mnuabout.Text = "About"
        '
        'mnucheckforupdates
        '
        Me.mnucheckforupdates.Name = "mnucheckforupdates"
        Me.mnucheckforupdates.Size = New System.Drawing.Size(171, 22)
        Me.mnucheckforupdates.Text = "Check for Updates"
        '
        'frmexnetsim
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(521, 261)
        Me.Controls.Add(Me.butexit)
        Me.Controls.Add(Me.butnext)
        Me.Controls.Add(Me.butback)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.panelexnetsim)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmexnetsim"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exam Simulator/Lab Simulator"
        Me.panelexnetsim.ResumeLayout(False)
        Me.panelexnetsim.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butexit As System.Windows.Forms.Button
    Friend WithEvents butnext As System.Windows.Forms.Button
    Friend WithEvents butback As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panelexnetsim As System.Windows.Forms.Panel
    Friend WithEvents rdoexsim As System.Windows.Forms.RadioButton
    Friend WithEvents rdonetsim As System.Windows.Forms.RadioButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuabout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnucheckforupdates As System.Windows.Forms.ToolStripMenuItem
End Class
