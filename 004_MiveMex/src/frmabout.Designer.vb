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
        Me.lblproduct = New System.Windows.Forms.Label()
        Me.lblversion = New System.Windows.Forms.Label()
        Me.lblcopyright = New System.Windows.Forms.Label()
        Me.lbldescription = New System.Windows.Forms.Label()
        Me.butok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblproduct
        '
        Me.lblproduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblproduct.Location = New System.Drawing.Point(16, 16)
        Me.lblproduct.Name = "lblproduct"
        Me.lblproduct.Size = New System.Drawing.Size(328, 20)
        Me.lblproduct.TabIndex = 0
        '
        'lblversion
        '
        Me.lblversion.Location = New System.Drawing.Point(16, 44)
        Me.lblversion.Name = "lblversion"
        Me.lblversion.Size = New System.Drawing.Size(328, 18)
        Me.lblversion.TabIndex = 1
        '
        'lblcopyright
        '
        Me.lblcopyright.Location = New System.Drawing.Point(16, 66)
        Me.lblcopyright.Name = "lblcopyright"
        Me.lblcopyright.Size = New System.Drawing.Size(328, 18)
        Me.lblcopyright.TabIndex = 2
        '
        'lbldescription
        '
        Me.lbldescription.Location = New System.Drawing.Point(16, 88)
        Me.lbldescription.Name = "lbldescription"
        Me.lbldescription.Size = New System.Drawing.Size(328, 36)
        Me.lbldescription.TabIndex = 3
        '
        'butok
        '
        Me.butok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butok.Location = New System.Drawing.Point(258, 132)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(86, 29)
        Me.butok.TabIndex = 4
        Me.butok.Text = "&OK"
        '
        'frmabout
        '
        Me.AcceptButton = Me.butok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butok
        Me.ClientSize = New System.Drawing.Size(360, 176)
        Me.Controls.Add(Me.butok)
        Me.Controls.Add(Me.lbldescription)
        Me.Controls.Add(Me.lblcopyright)
        Me.Controls.Add(Me.lblversion)
        Me.Controls.Add(Me.lblproduct)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmabout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblproduct As System.Windows.Forms.Label
    Friend WithEvents lblversion As System.Windows.Forms.Label
    Friend WithEvents lblcopyright As System.Windows.Forms.Label
    Friend WithEvents lbldescription As System.Windows.Forms.Label
    Friend WithEvents butok As System.Windows.Forms.Button
End Class
