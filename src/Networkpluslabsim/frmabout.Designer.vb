<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmabout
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
        Me.lblproductname = New System.Windows.Forms.Label()
        Me.lblversion = New System.Windows.Forms.Label()
        Me.lblcopyright = New System.Windows.Forms.Label()
        Me.lblcompanyname = New System.Windows.Forms.Label()
        Me.txtdescription = New System.Windows.Forms.TextBox()
        Me.butok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblproductname
        '
        Me.lblproductname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblproductname.Location = New System.Drawing.Point(12, 12)
        Me.lblproductname.Name = "lblproductname"
        Me.lblproductname.Size = New System.Drawing.Size(360, 20)
        Me.lblproductname.TabIndex = 0
        '
        'lblversion
        '
        Me.lblversion.Location = New System.Drawing.Point(12, 38)
        Me.lblversion.Name = "lblversion"
        Me.lblversion.Size = New System.Drawing.Size(360, 20)
        Me.lblversion.TabIndex = 1
        '
        'lblcopyright
        '
        Me.lblcopyright.Location = New System.Drawing.Point(12, 62)
        Me.lblcopyright.Name = "lblcopyright"
        Me.lblcopyright.Size = New System.Drawing.Size(360, 20)
        Me.lblcopyright.TabIndex = 2
        '
        'lblcompanyname
        '
        Me.lblcompanyname.Location = New System.Drawing.Point(12, 86)
        Me.lblcompanyname.Name = "lblcompanyname"
        Me.lblcompanyname.Size = New System.Drawing.Size(360, 20)
        Me.lblcompanyname.TabIndex = 3
        '
        'txtdescription
        '
        Me.txtdescription.Location = New System.Drawing.Point(12, 112)
        Me.txtdescription.Multiline = True
        Me.txtdescription.Name = "txtdescription"
        Me.txtdescription.ReadOnly = True
        Me.txtdescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtdescription.Size = New System.Drawing.Size(360, 80)
        Me.txtdescription.TabIndex = 4
        '
        'butok
        '
        Me.butok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butok.Location = New System.Drawing.Point(297, 202)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(75, 27)
        Me.butok.TabIndex = 5
        Me.butok.Text = "OK"
        Me.butok.UseVisualStyleBackColor = True
        '
        'frmabout
        '
        Me.AcceptButton = Me.butok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 241)
        Me.Controls.Add(Me.lblproductname)
        Me.Controls.Add(Me.lblversion)
        Me.Controls.Add(Me.lblcopyright)
        Me.Controls.Add(Me.lblcompanyname)
        Me.Controls.Add(Me.txtdescription)
        Me.Controls.Add(Me.butok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmabout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblproductname As System.Windows.Forms.Label
    Friend WithEvents lblversion As System.Windows.Forms.Label
    Friend WithEvents lblcopyright As System.Windows.Forms.Label
    Friend WithEvents lblcompanyname As System.Windows.Forms.Label
    Friend WithEvents txtdescription As System.Windows.Forms.TextBox
    Friend WithEvents butok As System.Windows.Forms.Button
End Class
