<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmnetworkess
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmnetworkess))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.paneltreeview = New System.Windows.Forms.Panel()
        Me.trlabexercise = New System.Windows.Forms.TreeView()
        Me.paneladobereader = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnufile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.paneltreeview.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.66839!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.33161!))
        Me.TableLayoutPanel1.Controls.Add(Me.paneltreeview, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.paneladobereader, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(749, 703)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'paneltreeview
        '
        Me.paneltreeview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paneltreeview.Controls.Add(Me.trlabexercise)
        Me.paneltreeview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.paneltreeview.Location = New System.Drawing.Point(3, 3)
        Me.paneltreeview.Name = "paneltreeview"
        Me.paneltreeview.Size = New System.Drawing.Size(141, 697)
        Me.paneltreeview.TabIndex = 0
        '
        'trlabexercise
        '
        Me.trlabexercise.BackColor = System.Drawing.Color.Snow
        Me.trlabexercise.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trlabexercise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trlabexercise.Location = New System.Drawing.Point(0, 0)
        Me.trlabexercise.Name = "trlabexercise"
        Me.trlabexercise.Size = New System.Drawing.Size(139, 695)
        Me.trlabexercise.TabIndex = 0
        '
        'paneladobereader
        '
        Me.paneladobereader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paneladobereader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.paneladobereader.Location = New System.Drawing.Point(150, 3)
        Me.paneladobereader.Name = "paneladobereader"
        Me.paneladobereader.Size = New System.Drawing.Size(596, 697)
        Me.paneladobereader.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufile})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(749, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnufile
        '
        Me.mnufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuexit})
        Me.mnufile.Name = "mnufile"
        Me.mnufile.Size = New System.Drawing.Size(37, 20)
        Me.mnufile.Text = "File"
        '
        'mnuexit
        '
        Me.mnuexit.Name = "mnuexit"
        Me.mnuexit.Size = New System.Drawing.Size(93, 22)
        Me.mnuexit.Text = "Exit"
        '
        'frmnetworkess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(749, 727)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmnetworkess"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Networking Essentials"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.paneltreeview.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents paneltreeview As System.Windows.Forms.Panel
    Friend WithEvents trlabexercise As System.Windows.Forms.TreeView
    Friend WithEvents paneladobereader As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnufile As ToolStripMenuItem
    Friend WithEvents mnuexit As ToolStripMenuItem
End Class
