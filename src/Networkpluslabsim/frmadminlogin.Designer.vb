<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmadminlogin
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
        Me.lbluname = New System.Windows.Forms.Label()
        Me.txtuname = New System.Windows.Forms.TextBox()
        Me.lblpass = New System.Windows.Forms.Label()
        Me.txtpass = New System.Windows.Forms.TextBox()
        Me.butlogin = New System.Windows.Forms.Button()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.lblprofile = New System.Windows.Forms.Label()
        Me.txtprofile = New System.Windows.Forms.TextBox()
        Me.cboprofile = New System.Windows.Forms.ComboBox()
        Me.chkshowanswer = New System.Windows.Forms.CheckBox()
        Me.chkverifyans = New System.Windows.Forms.CheckBox()
        Me.chkviewlab = New System.Windows.Forms.CheckBox()
        Me.lbllabs = New System.Windows.Forms.Label()
        Me.chklabs = New System.Windows.Forms.CheckedListBox()
        Me.butsave = New System.Windows.Forms.Button()
        Me.butdelete = New System.Windows.Forms.Button()
        Me.butclose = New System.Windows.Forms.Button()
        Me.pnllogin = New System.Windows.Forms.Panel()
        Me.pnlconf = New System.Windows.Forms.Panel()
        Me.pnllogin.SuspendLayout()
        Me.pnlconf.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbluname
        '
        Me.lbluname.Location = New System.Drawing.Point(12, 15)
        Me.lbluname.Name = "lbluname"
        Me.lbluname.Size = New System.Drawing.Size(90, 20)
        Me.lbluname.TabIndex = 0
        Me.lbluname.Text = "User Name:"
        '
        'txtuname
        '
        Me.txtuname.Location = New System.Drawing.Point(110, 12)
        Me.txtuname.Name = "txtuname"
        Me.txtuname.Size = New System.Drawing.Size(200, 20)
        Me.txtuname.TabIndex = 1
        '
        'lblpass
        '
        Me.lblpass.Location = New System.Drawing.Point(12, 45)
        Me.lblpass.Name = "lblpass"
        Me.lblpass.Size = New System.Drawing.Size(90, 20)
        Me.lblpass.TabIndex = 2
        Me.lblpass.Text = "Password:"
        '
        'txtpass
        '
        Me.txtpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpass.Location = New System.Drawing.Point(110, 42)
        Me.txtpass.Name = "txtpass"
        Me.txtpass.Size = New System.Drawing.Size(200, 20)
        Me.txtpass.TabIndex = 3
        '
        'butlogin
        '
        Me.butlogin.Location = New System.Drawing.Point(134, 75)
        Me.butlogin.Name = "butlogin"
        Me.butlogin.Size = New System.Drawing.Size(85, 27)
        Me.butlogin.TabIndex = 4
        Me.butlogin.Text = "Login"
        Me.butlogin.UseVisualStyleBackColor = True
        '
        'butcancel
        '
        Me.butcancel.Location = New System.Drawing.Point(225, 75)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(85, 27)
        Me.butcancel.TabIndex = 5
        Me.butcancel.Text = "Cancel"
        Me.butcancel.UseVisualStyleBackColor = True
        '
        'lblprofile
        '
        Me.lblprofile.Location = New System.Drawing.Point(12, 15)
        Me.lblprofile.Name = "lblprofile"
        Me.lblprofile.Size = New System.Drawing.Size(90, 20)
        Me.lblprofile.TabIndex = 6
        Me.lblprofile.Text = "Profile Name:"
        '
        'txtprofile
        '
        Me.txtprofile.Location = New System.Drawing.Point(110, 12)
        Me.txtprofile.Name = "txtprofile"
        Me.txtprofile.Size = New System.Drawing.Size(250, 20)
        Me.txtprofile.TabIndex = 7
        '
        'cboprofile
        '
        Me.cboprofile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboprofile.Location = New System.Drawing.Point(110, 12)
        Me.cboprofile.Name = "cboprofile"
        Me.cboprofile.Size = New System.Drawing.Size(250, 21)
        Me.cboprofile.TabIndex = 8
        '
        'chkshowanswer
        '
        Me.chkshowanswer.AutoSize = True
        Me.chkshowanswer.Location = New System.Drawing.Point(12, 42)
        Me.chkshowanswer.Name = "chkshowanswer"
        Me.chkshowanswer.Size = New System.Drawing.Size(120, 20)
        Me.chkshowanswer.TabIndex = 9
        Me.chkshowanswer.Text = "Show answers"
        Me.chkshowanswer.UseVisualStyleBackColor = True
        '
        'chkverifyans
        '
        Me.chkverifyans.AutoSize = True
        Me.chkverifyans.Location = New System.Drawing.Point(135, 42)
        Me.chkverifyans.Name = "chkverifyans"
        Me.chkverifyans.Size = New System.Drawing.Size(120, 20)
        Me.chkverifyans.TabIndex = 10
        Me.chkverifyans.Text = "Verify answers"
        Me.chkverifyans.UseVisualStyleBackColor = True
        '
        'chkviewlab
        '
        Me.chkviewlab.AutoSize = True
        Me.chkviewlab.Checked = True
        Me.chkviewlab.Location = New System.Drawing.Point(258, 42)
        Me.chkviewlab.Name = "chkviewlab"
        Me.chkviewlab.Size = New System.Drawing.Size(120, 20)
        Me.chkviewlab.TabIndex = 11
        Me.chkviewlab.Text = "View labs"
        Me.chkviewlab.UseVisualStyleBackColor = True
        '
        'lbllabs
        '
        Me.lbllabs.Location = New System.Drawing.Point(12, 70)
        Me.lbllabs.Name = "lbllabs"
        Me.lbllabs.Size = New System.Drawing.Size(300, 20)
        Me.lbllabs.TabIndex = 12
        Me.lbllabs.Text = "Labs enabled in this profile:"
        '
        'chklabs
        '
        Me.chklabs.CheckOnClick = True
        Me.chklabs.Location = New System.Drawing.Point(12, 92)
        Me.chklabs.Name = "chklabs"
        Me.chklabs.Size = New System.Drawing.Size(350, 154)
        Me.chklabs.TabIndex = 13
        '
        'butsave
        '
        Me.butsave.Location = New System.Drawing.Point(115, 255)
        Me.butsave.Name = "butsave"
        Me.butsave.Size = New System.Drawing.Size(80, 27)
        Me.butsave.TabIndex = 14
        Me.butsave.Text = "Save"
        Me.butsave.UseVisualStyleBackColor = True
        '
        'butdelete
        '
        Me.butdelete.Location = New System.Drawing.Point(200, 255)
        Me.butdelete.Name = "butdelete"
        Me.butdelete.Size = New System.Drawing.Size(80, 27)
        Me.butdelete.TabIndex = 15
        Me.butdelete.Text = "Delete"
        Me.butdelete.UseVisualStyleBackColor = True
        '
        'butclose
        '
        Me.butclose.Location = New System.Drawing.Point(285, 255)
        Me.butclose.Name = "butclose"
        Me.butclose.Size = New System.Drawing.Size(80, 27)
        Me.butclose.TabIndex = 16
        Me.butclose.Text = "Close"
        Me.butclose.UseVisualStyleBackColor = True
        '
        'pnllogin
        '
        Me.pnllogin.Controls.Add(Me.lbluname)
        Me.pnllogin.Controls.Add(Me.txtuname)
        Me.pnllogin.Controls.Add(Me.lblpass)
        Me.pnllogin.Controls.Add(Me.txtpass)
        Me.pnllogin.Controls.Add(Me.butlogin)
        Me.pnllogin.Controls.Add(Me.butcancel)
        Me.pnllogin.Location = New System.Drawing.Point(0, 0)
        Me.pnllogin.Name = "pnllogin"
        Me.pnllogin.Size = New System.Drawing.Size(380, 115)
        '
        'pnlconf
        '
        Me.pnlconf.Controls.Add(Me.lblprofile)
        Me.pnlconf.Controls.Add(Me.txtprofile)
        Me.pnlconf.Controls.Add(Me.cboprofile)
        Me.pnlconf.Controls.Add(Me.chkshowanswer)
        Me.pnlconf.Controls.Add(Me.chkverifyans)
        Me.pnlconf.Controls.Add(Me.chkviewlab)
        Me.pnlconf.Controls.Add(Me.lbllabs)
        Me.pnlconf.Controls.Add(Me.chklabs)
        Me.pnlconf.Controls.Add(Me.butsave)
        Me.pnlconf.Controls.Add(Me.butdelete)
        Me.pnlconf.Controls.Add(Me.butclose)
        Me.pnlconf.Location = New System.Drawing.Point(0, 0)
        Me.pnlconf.Name = "pnlconf"
        Me.pnlconf.Size = New System.Drawing.Size(380, 295)
        '
        'frmadminlogin
        '
        Me.AcceptButton = Me.butlogin
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 295)
        Me.Controls.Add(Me.pnlconf)
        Me.Controls.Add(Me.pnllogin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmadminlogin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lab Configuration"
        Me.pnllogin.ResumeLayout(False)
        Me.pnllogin.PerformLayout()
        Me.pnlconf.ResumeLayout(False)
        Me.pnlconf.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbluname As System.Windows.Forms.Label
    Friend WithEvents txtuname As System.Windows.Forms.TextBox
    Friend WithEvents lblpass As System.Windows.Forms.Label
    Friend WithEvents txtpass As System.Windows.Forms.TextBox
    Friend WithEvents butlogin As System.Windows.Forms.Button
    Friend WithEvents butcancel As System.Windows.Forms.Button
    Friend WithEvents lblprofile As System.Windows.Forms.Label
    Friend WithEvents txtprofile As System.Windows.Forms.TextBox
    Friend WithEvents cboprofile As System.Windows.Forms.ComboBox
    Friend WithEvents chkshowanswer As System.Windows.Forms.CheckBox
    Friend WithEvents chkverifyans As System.Windows.Forms.CheckBox
    Friend WithEvents chkviewlab As System.Windows.Forms.CheckBox
    Friend WithEvents lbllabs As System.Windows.Forms.Label
    Friend WithEvents chklabs As System.Windows.Forms.CheckedListBox
    Friend WithEvents butsave As System.Windows.Forms.Button
    Friend WithEvents butdelete As System.Windows.Forms.Button
    Friend WithEvents butclose As System.Windows.Forms.Button
    Friend WithEvents pnllogin As System.Windows.Forms.Panel
    Friend WithEvents pnlconf As System.Windows.Forms.Panel
End Class
