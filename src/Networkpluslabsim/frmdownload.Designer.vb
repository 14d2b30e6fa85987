<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdownload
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.prgdownload = New System.Windows.Forms.ProgressBar()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblstatus
        '
        Me.lblstatus.AutoEllipsis = True
        Me.lblstatus.Location = New System.Drawing.Point(12, 14)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(400, 20)
        Me.lblstatus.TabIndex = 0
        Me.lblstatus.Text = "Downloading updates..."
        '
        'prgdownload
        '
        Me.prgdownload.Location = New System.Drawing.Point(12, 40)
        Me.prgdownload.Name = "prgdownload"
        Me.prgdownload.Size = New System.Drawing.Size(400, 23)
        Me.prgdownload.TabIndex = 1
        '
        'butcancel
        '
        Me.butcancel.Location = New System.Drawing.Point(337, 75)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(75, 25)
        Me.butcancel.TabIndex = 2
        Me.butcancel.Text = "&Cancel"
        Me.butcancel.UseVisualStyleBackColor = True
        '
        'frmdownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butcancel
        Me.ClientSize = New System.Drawing.Size(424, 112)
        Me.Controls.Add(Me.butcancel)
        Me.Controls.Add(Me.prgdownload)
        Me.Controls.Add(Me.lblstatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdownload"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download Updates"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents prgdownload As System.Windows.Forms.ProgressBar
    Friend WithEvents butcancel As System.Windows.Forms.Button
End Class
