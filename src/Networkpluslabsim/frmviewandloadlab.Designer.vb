<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmviewandloadlab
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmviewandloadlab))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbllabname = New System.Windows.Forms.TextBox()
        Me.lbllabname1 = New System.Windows.Forms.Label()
        Me.lblnote = New System.Windows.Forms.Label()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.butloadlab = New System.Windows.Forms.Button()
        Me.butviewlab = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lbllabname)
        Me.Panel1.Controls.Add(Me.lbllabname1)
        Me.Panel1.Controls.Add(Me.lblnote)
        Me.Panel1.Controls.Add(Me.butcancel)
        Me.Panel1.Controls.Add(Me.butloadlab)
        Me.Panel1.Controls.Add(Me.butviewlab)
        Me.Panel1.Location = New System.Drawing.Point(26, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(628, 267)
        Me.Panel1.TabIndex = 2
        '
        'lbllabname
        '
        Me.lbllabname.BackColor = System.Drawing.SystemColors.Window
        Me.lbllabname.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbllabname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllabname.Location = New System.Drawing.Point(52, 50)
        Me.lbllabname.Multiline = True
        Me.lbllabname.Name = "lbllabname"
        Me.lbllabname.ReadOnly = True
        Me.lbllabname.Size = New System.Drawing.Size(542, 49)
        Me.lbllabname.TabIndex = 7
        Me.lbllabname.Text = "textbox"
        '
        'lbllabname1
        '
        Me.lbllabname1.AutoSize = True
        Me.lbllabname1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllabname1.Location = New System.Drawing.Point(14, 9)
        Me.lbllabname1.Name = "lbllabname1"
        Me.lbllabname1.Size = New System.Drawing.Size(49, 16)
        Me.lbllabname1.TabIndex = 4
        Me.lbllabname1.Text = "Label1"
        Me.lbllabname1.Visible = False
        '
        'lblnote
        '
        Me.lblnote.AutoSize = True
        Me.lblnote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnote.Location = New System.Drawing.Point(49, 119)
        Me.lblnote.Name = "lblnote"
        Me.lblnote.Size = New System.Drawing.Size(435, 48)
        Me.lblnote.TabIndex = 3
        Me.lblnote.Text = "Note:  Please select one of the options below." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            Click  ""View Lab""  button to view this particular" & _
    " lab." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            Click ""Load Lab""  button to load the particular" & _
    " lab into the simulator."
        '
        'butcancel
        '
        Me.butcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butcancel.Location = New System.Drawing.Point(305, 207)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(111, 29)
        Me.butcancel.TabIndex = 2
        Me.butcancel.Text = "Cancel"
        Me.butcancel.UseVisualStyleBackColor = True
        '
        'butloadlab
        '
        Me.butloadlab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butloadlab.Location = New System.Drawing.Point(188, 207)
        Me.butloadlab.Name = "butloadlab"
        Me.butloadlab.Size = New System.Drawing.Size(111, 29)
        Me.butloadlab.TabIndex = 1
        Me.butloadlab.Text = "Load Lab"
        Me.butloadlab.UseVisualStyleBackColor = True
        '
        'butviewlab
        '
        Me.butviewlab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butviewlab.Location = New System.Drawing.Point(71, 207)
        Me.butviewlab.Name = "butviewlab"
        Me.butviewlab.Size = New System.Drawing.Size(111, 29)
        Me.butviewlab.TabIndex = 0
        Me.butviewlab.Text = "View Lab"
        Me.butviewlab.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 313)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(196, 13)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 3
        '
        'frmviewandloadlab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(685, 327)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmviewandloadlab"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lab Simulator - labs"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbllabname1 As System.Windows.Forms.Label
    Friend WithEvents lblnote As System.Windows.Forms.Label
    Friend WithEvents butcancel As System.Windows.Forms.Button
    Friend WithEvents butloadlab As System.Windows.Forms.Button
    Friend WithEvents butviewlab As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbllabname As System.Windows.Forms.TextBox
End Class
