<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReg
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
        Me.lblinfo = New System.Windows.Forms.Label()
        Me.lblprodid = New System.Windows.Forms.Label()
        Me.txtprodid = New System.Windows.Forms.TextBox()
        Me.cmdactivate = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblinfo
        '
        Me.lblinfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinfo.Location = New System.Drawing.Point(24, 20)
        Me.lblinfo.Name = "lblinfo"
        Me.lblinfo.Size = New System.Drawing.Size(432, 40)
        Me.lblinfo.TabIndex = 0
        Me.lblinfo.Text = "To activate the full version, request an activation key for this Product ID in " & _
            "the activation window."
        '
        'lblprodid
        '
        Me.lblprodid.AutoSize = True
        Me.lblprodid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprodid.Location = New System.Drawing.Point(24, 75)
        Me.lblprodid.Name = "lblprodid"
        Me.lblprodid.Size = New System.Drawing.Size(73, 16)
        Me.lblprodid.TabIndex = 1
        Me.lblprodid.Text = "Product ID:"
        '
        'txtprodid
        '
        Me.txtprodid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprodid.Location = New System.Drawing.Point(120, 72)
        Me.txtprodid.Name = "txtprodid"
        Me.txtprodid.ReadOnly = True
        Me.txtprodid.Size = New System.Drawing.Size(336, 22)
        Me.txtprodid.TabIndex = 2
        Me.txtprodid.TabStop = False
        '
        'cmdactivate
        '
        Me.cmdactivate.Location = New System.Drawing.Point(306, 112)
        Me.cmdactivate.Name = "cmdactivate"
        Me.cmdactivate.Size = New System.Drawing.Size(150, 32)
        Me.cmdactivate.TabIndex = 3
        Me.cmdactivate.Text = "&Activate..."
        '
        'frmReg
        '
        Me.AcceptButton = Me.cmdactivate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 164)
        Me.Controls.Add(Me.cmdactivate)
        Me.Controls.Add(Me.txtprodid)
        Me.Controls.Add(Me.lblprodid)
        Me.Controls.Add(Me.lblinfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmReg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblinfo As System.Windows.Forms.Label
    Friend WithEvents lblprodid As System.Windows.Forms.Label
    Friend WithEvents txtprodid As System.Windows.Forms.TextBox
    Friend WithEvents cmdactivate As System.Windows.Forms.Button
End Class
