<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmwindowscontrolpanellabs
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
        Me.lbllabname = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbllabname
        '
        Me.lbllabname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllabname.Location = New System.Drawing.Point(12, 12)
        Me.lbllabname.Name = "lbllabname"
        Me.lbllabname.Size = New System.Drawing.Size(560, 20)
        Me.lbllabname.TabIndex = 0
        '
        'frmwindowscontrolpanellabs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 361)
        Me.Controls.Add(Me.lbllabname)
        Me.Name = "frmwindowscontrolpanellabs"
        Me.Text = "Control Panel Lab"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbllabname As System.Windows.Forms.Label
End Class
