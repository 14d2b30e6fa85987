<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmipv4properties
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
        Me.lblinfo = New System.Windows.Forms.Label()
        Me.pnlipadd = New System.Windows.Forms.Panel()
        Me.rdoipautomatic = New System.Windows.Forms.RadioButton()
        Me.rdoipstatic = New System.Windows.Forms.RadioButton()
        Me.pnldns = New System.Windows.Forms.Panel()
        Me.rdodnsautomatic = New System.Windows.Forms.RadioButton()
        Me.rdodnsstatic = New System.Windows.Forms.RadioButton()
        Me.lblipadd = New System.Windows.Forms.Label()
        Me.txtipadd1 = New System.Windows.Forms.TextBox()
        Me.lblipadd1 = New System.Windows.Forms.Label()
        Me.txtipadd2 = New System.Windows.Forms.TextBox()
        Me.lblipadd2 = New System.Windows.Forms.Label()
        Me.txtipadd3 = New System.Windows.Forms.TextBox()
        Me.lblipadd3 = New System.Windows.Forms.Label()
        Me.txtipadd4 = New System.Windows.Forms.TextBox()
        Me.lblsubmask = New System.Windows.Forms.Label()
        Me.txtsubmask1 = New System.Windows.Forms.TextBox()
        Me.lblsubmask1 = New System.Windows.Forms.Label()
        Me.txtsubmask2 = New System.Windows.Forms.TextBox()
        Me.lblsubmask2 = New System.Windows.Forms.Label()
        Me.txtsubmask3 = New System.Windows.Forms.TextBox()
        Me.lblsubmask3 = New System.Windows.Forms.Label()
        Me.txtsubmask4 = New System.Windows.Forms.TextBox()
        Me.lbldefgate = New System.Windows.Forms.Label()
        Me.txtdefgate1 = New System.Windows.Forms.TextBox()
        Me.lbldefgate1 = New System.Windows.Forms.Label()
        Me.txtdefgate2 = New System.Windows.Forms.TextBox()
        Me.lbldefgate2 = New System.Windows.Forms.Label()
        Me.txtdefgate3 = New System.Windows.Forms.TextBox()
        Me.lbldefgate3 = New System.Windows.Forms.Label()
        Me.txtdefgate4 = New System.Windows.Forms.TextBox()
        Me.lbldns1add = New System.Windows.Forms.Label()
        Me.txtdns1add1 = New System.Windows.Forms.TextBox()
        Me.lbldns1add1 = New System.Windows.Forms.Label()
        Me.txtdns1add2 = New System.Windows.Forms.TextBox()
        Me.lbldns1add2 = New System.Windows.Forms.Label()
        Me.txtdns1add3 = New System.Windows.Forms.TextBox()
        Me.lbldns1add3 = New System.Windows.Forms.Label()
        Me.txtdns1add4 = New System.Windows.Forms.TextBox()
        Me.lbldns2add = New System.Windows.Forms.Label()
        Me.txtdns2add1 = New System.Windows.Forms.TextBox()
        Me.lbldns2add1 = New System.Windows.Forms.Label()
        Me.txtdns2add2 = New System.Windows.Forms.TextBox()
        Me.lbldns2add2 = New System.Windows.Forms.Label()
        Me.txtdns2add3 = New System.Windows.Forms.TextBox()
        Me.lbldns2add3 = New System.Windows.Forms.Label()
        Me.txtdns2add4 = New System.Windows.Forms.TextBox()
        Me.butok = New System.Windows.Forms.Button()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.pnlipadd.SuspendLayout()
        Me.pnldns.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblinfo
        '
        Me.lblinfo.Location = New System.Drawing.Point(12, 12)
        Me.lblinfo.Name = "lblinfo"
        Me.lblinfo.Size = New System.Drawing.Size(386, 42)
        Me.lblinfo.TabIndex = 0
        Me.lblinfo.Text = "You can get IP settings assigned automatically if your network supports this capability. Otherwise, you need to ask your network administrator for the appropriate IP settings."
        '
        'rdoipautomatic
        '
        Me.rdoipautomatic.AutoSize = True
        Me.rdoipautomatic.Location = New System.Drawing.Point(15, 5)
        Me.rdoipautomatic.Name = "rdoipautomatic"
        Me.rdoipautomatic.TabIndex = 0
        Me.rdoipautomatic.TabStop = True
        Me.rdoipautomatic.Text = "Obtain an IP address automatically"
        Me.rdoipautomatic.UseVisualStyleBackColor = True
        '
        'rdoipstatic
        '
        Me.rdoipstatic.AutoSize = True
        Me.rdoipstatic.Location = New System.Drawing.Point(15, 29)
        Me.rdoipstatic.Name = "rdoipstatic"
        Me.rdoipstatic.TabIndex = 1
        Me.rdoipstatic.TabStop = True
        Me.rdoipstatic.Text = "Use the following IP address:"
        Me.rdoipstatic.UseVisualStyleBackColor = True
        '
        'rdodnsautomatic
        '
        Me.rdodnsautomatic.AutoSize = True
        Me.rdodnsautomatic.Location = New System.Drawing.Point(15, 5)
        Me.rdodnsautomatic.Name = "rdodnsautomatic"
        Me.rdodnsautomatic.TabIndex = 0
        Me.rdodnsautomatic.TabStop = True
        Me.rdodnsautomatic.Text = "Obtain DNS server address automatically"
        Me.rdodnsautomatic.UseVisualStyleBackColor = True
        '
        'rdodnsstatic
        '
        Me.rdodnsstatic.AutoSize = True
        Me.rdodnsstatic.Location = New System.Drawing.Point(15, 29)
        Me.rdodnsstatic.Name = "rdodnsstatic"
        Me.rdodnsstatic.TabIndex = 1
        Me.rdodnsstatic.TabStop = True
        Me.rdodnsstatic.Text = "Use the following DNS server addresses:"
        Me.rdodnsstatic.UseVisualStyleBackColor = True
        '
        'lblipadd
        '
        Me.lblipadd.AutoSize = True
        Me.lblipadd.Location = New System.Drawing.Point(32, 60)
        Me.lblipadd.Name = "lblipadd"
        Me.lblipadd.TabIndex = 2
        Me.lblipadd.Text = "IP address:"
        '
        'txtipadd1
        '
        Me.txtipadd1.Location = New System.Drawing.Point(200, 57)
        Me.txtipadd1.MaxLength = 3
        Me.txtipadd1.Name = "txtipadd1"
        Me.txtipadd1.Size = New System.Drawing.Size(35, 20)
        Me.txtipadd1.TabIndex = 3
        '
        'lblipadd1
        '
        Me.lblipadd1.AutoSize = True
        Me.lblipadd1.Location = New System.Drawing.Point(235, 60)
        Me.lblipadd1.Name = "lblipadd1"
        Me.lblipadd1.Size = New System.Drawing.Size(10, 13)
        Me.lblipadd1.TabIndex = 2
        Me.lblipadd1.Text = "."
        '
        'txtipadd2
        '
        Me.txtipadd2.Location = New System.Drawing.Point(245, 57)
        Me.txtipadd2.MaxLength = 3
        Me.txtipadd2.Name = "txtipadd2"
        Me.txtipadd2.Size = New System.Drawing.Size(35, 20)
        Me.txtipadd2.TabIndex = 4
        '
        'lblipadd2
        '
        Me.lblipadd2.AutoSize = True
        Me.lblipadd2.Location = New System.Drawing.Point(280, 60)
        Me.lblipadd2.Name = "lblipadd2"
        Me.lblipadd2.Size = New System.Drawing.Size(10, 13)
        Me.lblipadd2.TabIndex = 2
        Me.lblipadd2.Text = "."
        '
        'txtipadd3
        '
        Me.txtipadd3.Location = New System.Drawing.Point(290, 57)
        Me.txtipadd3.MaxLength = 3
        Me.txtipadd3.Name = "txtipadd3"
        Me.txtipadd3.Size = New System.Drawing.Size(35, 20)
        Me.txtipadd3.TabIndex = 5
        '
        'lblipadd3
        '
        Me.lblipadd3.AutoSize = True
        Me.lblipadd3.Location = New System.Drawing.Point(325, 60)
        Me.lblipadd3.Name = "lblipadd3"
        Me.lblipadd3.Size = New System.Drawing.Size(10, 13)
        Me.lblipadd3.TabIndex = 2
        Me.lblipadd3.Text = "."
        '
        'txtipadd4
        '
        Me.txtipadd4.Location = New System.Drawing.Point(335, 57)
        Me.txtipadd4.MaxLength = 3
        Me.txtipadd4.Name = "txtipadd4"
        Me.txtipadd4.Size = New System.Drawing.Size(35, 20)
        Me.txtipadd4.TabIndex = 6
        '
        'lblsubmask
        '
        Me.lblsubmask.AutoSize = True
        Me.lblsubmask.Location = New System.Drawing.Point(32, 86)
        Me.lblsubmask.Name = "lblsubmask"
        Me.lblsubmask.TabIndex = 2
        Me.lblsubmask.Text = "Subnet mask:"
        '
        'txtsubmask1
        '
        Me.txtsubmask1.Location = New System.Drawing.Point(200, 83)
        Me.txtsubmask1.MaxLength = 3
        Me.txtsubmask1.Name = "txtsubmask1"
        Me.txtsubmask1.Size = New System.Drawing.Size(35, 20)
        Me.txtsubmask1.TabIndex = 7
        '
        'lblsubmask1
        '
        Me.lblsubmask1.AutoSize = True
        Me.lblsubmask1.Location = New System.Drawing.Point(235, 86)
        Me.lblsubmask1.Name = "lblsubmask1"
        Me.lblsubmask1.Size = New System.Drawing.Size(10, 13)
        Me.lblsubmask1.TabIndex = 2
        Me.lblsubmask1.Text = "."
        '
        'txtsubmask2
        '
        Me.txtsubmask2.Location = New System.Drawing.Point(245, 83)
        Me.txtsubmask2.MaxLength = 3
        Me.txtsubmask2.Name = "txtsubmask2"
        Me.txtsubmask2.Size = New System.Drawing.Size(35, 20)
        Me.txtsubmask2.TabIndex = 8
        '
        'lblsubmask2
        '
        Me.lblsubmask2.AutoSize = True
        Me.lblsubmask2.Location = New System.Drawing.Point(280, 86)
        Me.lblsubmask2.Name = "lblsubmask2"
        Me.lblsubmask2.Size = New System.Drawing.Size(10, 13)
        Me.lblsubmask2.TabIndex = 2
        Me.lblsubmask2.Text = "."
        '
        'txtsubmask3
        '
        Me.txtsubmask3.Location = New System.Drawing.Point(290, 83)
        Me.txtsubmask3.MaxLength = 3
        Me.txtsubmask3.Name = "txtsubmask3"
        Me.txtsubmask3.Size = New System.Drawing.Size(35, 20)
        Me.txtsubmask3.TabIndex = 9
        '
        'lblsubmask3
        '
        Me.lblsubmask3.AutoSize = True
        Me.lblsubmask3.Location = New System.Drawing.Point(325, 86)
        Me.lblsubmask3.Name = "lblsubmask3"
        Me.lblsubmask3.Size = New System.Drawing.Size(10, 13)
        Me.lblsubmask3.TabIndex = 2
        Me.lblsubmask3.Text = "."
        '
        'txtsubmask4
        '
        Me.txtsubmask4.Location = New System.Drawing.Point(335, 83)
        Me.txtsubmask4.MaxLength = 3
        Me.txtsubmask4.Name = "txtsubmask4"
        Me.txtsubmask4.Size = New System.Drawing.Size(35, 20)
        Me.txtsubmask4.TabIndex = 10
        '
        'lbldefgate
        '
        Me.lbldefgate.AutoSize = True
        Me.lbldefgate.Location = New System.Drawing.Point(32, 112)
        Me.lbldefgate.Name = "lbldefgate"
        Me.lbldefgate.TabIndex = 2
        Me.lbldefgate.Text = "Default gateway:"
        '
        'txtdefgate1
        '
        Me.txtdefgate1.Location = New System.Drawing.Point(200, 109)
        Me.txtdefgate1.MaxLength = 3
        Me.txtdefgate1.Name = "txtdefgate1"
        Me.txtdefgate1.Size = New System.Drawing.Size(35, 20)
        Me.txtdefgate1.TabIndex = 11
        '
        'lbldefgate1
        '
        Me.lbldefgate1.AutoSize = True
        Me.lbldefgate1.Location = New System.Drawing.Point(235, 112)
        Me.lbldefgate1.Name = "lbldefgate1"
        Me.lbldefgate1.Size = New System.Drawing.Size(10, 13)
        Me.lbldefgate1.TabIndex = 2
        Me.lbldefgate1.Text = "."
        '
        'txtdefgate2
        '
        Me.txtdefgate2.Location = New System.Drawing.Point(245, 109)
        Me.txtdefgate2.MaxLength = 3
        Me.txtdefgate2.Name = "txtdefgate2"
        Me.txtdefgate2.Size = New System.Drawing.Size(35, 20)
        Me.txtdefgate2.TabIndex = 12
        '
        'lbldefgate2
        '
        Me.lbldefgate2.AutoSize = True
        Me.lbldefgate2.Location = New System.Drawing.Point(280, 112)
        Me.lbldefgate2.Name = "lbldefgate2"
        Me.lbldefgate2.Size = New System.Drawing.Size(10, 13)
        Me.lbldefgate2.TabIndex = 2
        Me.lbldefgate2.Text = "."
        '
        'txtdefgate3
        '
        Me.txtdefgate3.Location = New System.Drawing.Point(290, 109)
        Me.txtdefgate3.MaxLength = 3
        Me.txtdefgate3.Name = "txtdefgate3"
        Me.txtdefgate3.Size = New System.Drawing.Size(35, 20)
        Me.txtdefgate3.TabIndex = 13
        '
        'lbldefgate3
        '
        Me.lbldefgate3.AutoSize = True
        Me.lbldefgate3.Location = New System.Drawing.Point(325, 112)
        Me.lbldefgate3.Name = "lbldefgate3"
        Me.lbldefgate3.Size = New System.Drawing.Size(10, 13)
        Me.lbldefgate3.TabIndex = 2
        Me.lbldefgate3.Text = "."
        '
        'txtdefgate4
        '
        Me.txtdefgate4.Location = New System.Drawing.Point(335, 109)
        Me.txtdefgate4.MaxLength = 3
        Me.txtdefgate4.Name = "txtdefgate4"
        Me.txtdefgate4.Size = New System.Drawing.Size(35, 20)
        Me.txtdefgate4.TabIndex = 14
        '
        'lbldns1add
        '
        Me.lbldns1add.AutoSize = True
        Me.lbldns1add.Location = New System.Drawing.Point(32, 60)
        Me.lbldns1add.Name = "lbldns1add"
        Me.lbldns1add.TabIndex = 2
        Me.lbldns1add.Text = "Preferred DNS server:"
        '
        'txtdns1add1
        '
        Me.txtdns1add1.Location = New System.Drawing.Point(200, 57)
        Me.txtdns1add1.MaxLength = 3
        Me.txtdns1add1.Name = "txtdns1add1"
        Me.txtdns1add1.Size = New System.Drawing.Size(35, 20)
        Me.txtdns1add1.TabIndex = 15
        '
        'lbldns1add1
        '
        Me.lbldns1add1.AutoSize = True
        Me.lbldns1add1.Location = New System.Drawing.Point(235, 60)
        Me.lbldns1add1.Name = "lbldns1add1"
        Me.lbldns1add1.Size = New System.Drawing.Size(10, 13)
        Me.lbldns1add1.TabIndex = 2
        Me.lbldns1add1.Text = "."
        '
        'txtdns1add2
        '
        Me.txtdns1add2.Location = New System.Drawing.Point(245, 57)
        Me.txtdns1add2.MaxLength = 3
        Me.txtdns1add2.Name = "txtdns1add2"
        Me.txtdns1add2.Size = New System.Drawing.Size(35, 20)
        Me.txtdns1add2.TabIndex = 16
        '
        'lbldns1add2
        '
        Me.lbldns1add2.AutoSize = True
        Me.lbldns1add2.Location = New System.Drawing.Point(280, 60)
        Me.lbldns1add2.Name = "lbldns1add2"
        Me.lbldns1add2.Size = New System.Drawing.Size(10, 13)
        Me.lbldns1add2.TabIndex = 2
        Me.lbldns1add2.Text = "."
        '
        'txtdns1add3
        '
        Me.txtdns1add3.Location = New System.Drawing.Point(290, 57)
        Me.txtdns1add3.MaxLength = 3
        Me.txtdns1add3.Name = "txtdns1add3"
        Me.txtdns1add3.Size = New System.Drawing.Size(35, 20)
        Me.txtdns1add3.TabIndex = 17
        '
        'lbldns1add3
        '
        Me.lbldns1add3.AutoSize = True
        Me.lbldns1add3.Location = New System.Drawing.Point(325, 60)
        Me.lbldns1add3.Name = "lbldns1add3"
        Me.lbldns1add3.Size = New System.Drawing.Size(10, 13)
        Me.lbldns1add3.TabIndex = 2
        Me.lbldns1add3.Text = "."
        '
        'txtdns1add4
        '
        Me.txtdns1add4.Location = New System.Drawing.Point(335, 57)
        Me.txtdns1add4.MaxLength = 3
        Me.txtdns1add4.Name = "txtdns1add4"
        Me.txtdns1add4.Size = New System.Drawing.Size(35, 20)
        Me.txtdns1add4.TabIndex = 18
        '
        'lbldns2add
        '
        Me.lbldns2add.AutoSize = True
        Me.lbldns2add.Location = New System.Drawing.Point(32, 86)
        Me.lbldns2add.Name = "lbldns2add"
        Me.lbldns2add.TabIndex = 2
        Me.lbldns2add.Text = "Alternate DNS server:"
        '
        'txtdns2add1
        '
        Me.txtdns2add1.Location = New System.Drawing.Point(200, 83)
        Me.txtdns2add1.MaxLength = 3
        Me.txtdns2add1.Name = "txtdns2add1"
        Me.txtdns2add1.Size = New System.Drawing.Size(35, 20)
        Me.txtdns2add1.TabIndex = 19
        '
        'lbldns2add1
        '
        Me.lbldns2add1.AutoSize = True
        Me.lbldns2add1.Location = New System.Drawing.Point(235, 86)
        Me.lbldns2add1.Name = "lbldns2add1"
        Me.lbldns2add1.Size = New System.Drawing.Size(10, 13)
        Me.lbldns2add1.TabIndex = 2
        Me.lbldns2add1.Text = "."
        '
        'txtdns2add2
        '
        Me.txtdns2add2.Location = New System.Drawing.Point(245, 83)
        Me.txtdns2add2.MaxLength = 3
        Me.txtdns2add2.Name = "txtdns2add2"
        Me.txtdns2add2.Size = New System.Drawing.Size(35, 20)
        Me.txtdns2add2.TabIndex = 20
        '
        'lbldns2add2
        '
        Me.lbldns2add2.AutoSize = True
        Me.lbldns2add2.Location = New System.Drawing.Point(280, 86)
        Me.lbldns2add2.Name = "lbldns2add2"
        Me.lbldns2add2.Size = New System.Drawing.Size(10, 13)
        Me.lbldns2add2.TabIndex = 2
        Me.lbldns2add2.Text = "."
        '
        'txtdns2add3
        '
        Me.txtdns2add3.Location = New System.Drawing.Point(290, 83)
        Me.txtdns2add3.MaxLength = 3
        Me.txtdns2add3.Name = "txtdns2add3"
        Me.txtdns2add3.Size = New System.Drawing.Size(35, 20)
        Me.txtdns2add3.TabIndex = 21
        '
        'lbldns2add3
        '
        Me.lbldns2add3.AutoSize = True
        Me.lbldns2add3.Location = New System.Drawing.Point(325, 86)
        Me.lbldns2add3.Name = "lbldns2add3"
        Me.lbldns2add3.Size = New System.Drawing.Size(10, 13)
        Me.lbldns2add3.TabIndex = 2
        Me.lbldns2add3.Text = "."
        '
        'txtdns2add4
        '
        Me.txtdns2add4.Location = New System.Drawing.Point(335, 83)
        Me.txtdns2add4.MaxLength = 3
        Me.txtdns2add4.Name = "txtdns2add4"
        Me.txtdns2add4.Size = New System.Drawing.Size(35, 20)
        Me.txtdns2add4.TabIndex = 22
        '
        'butok
        '
        Me.butok.Location = New System.Drawing.Point(236, 300)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(75, 23)
        Me.butok.TabIndex = 3
        Me.butok.Text = "OK"
        Me.butok.UseVisualStyleBackColor = True
        '
        'butcancel
        '
        Me.butcancel.Location = New System.Drawing.Point(320, 300)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(75, 23)
        Me.butcancel.TabIndex = 4
        Me.butcancel.Text = "Cancel"
        Me.butcancel.UseVisualStyleBackColor = True
        '
        'pnlipadd
        '
        Me.pnlipadd.Controls.Add(Me.rdoipautomatic)
        Me.pnlipadd.Controls.Add(Me.rdoipstatic)
        Me.pnlipadd.Controls.Add(Me.lblipadd)
        Me.pnlipadd.Controls.Add(Me.txtipadd1)
        Me.pnlipadd.Controls.Add(Me.lblipadd1)
        Me.pnlipadd.Controls.Add(Me.txtipadd2)
        Me.pnlipadd.Controls.Add(Me.lblipadd2)
        Me.pnlipadd.Controls.Add(Me.txtipadd3)
        Me.pnlipadd.Controls.Add(Me.lblipadd3)
        Me.pnlipadd.Controls.Add(Me.txtipadd4)
        Me.pnlipadd.Controls.Add(Me.lblsubmask)
        Me.pnlipadd.Controls.Add(Me.txtsubmask1)
        Me.pnlipadd.Controls.Add(Me.lblsubmask1)
        Me.pnlipadd.Controls.Add(Me.txtsubmask2)
        Me.pnlipadd.Controls.Add(Me.lblsubmask2)
        Me.pnlipadd.Controls.Add(Me.txtsubmask3)
        Me.pnlipadd.Controls.Add(Me.lblsubmask3)
        Me.pnlipadd.Controls.Add(Me.txtsubmask4)
        Me.pnlipadd.Controls.Add(Me.lbldefgate)
        Me.pnlipadd.Controls.Add(Me.txtdefgate1)
        Me.pnlipadd.Controls.Add(Me.lbldefgate1)
        Me.pnlipadd.Controls.Add(Me.txtdefgate2)
        Me.pnlipadd.Controls.Add(Me.lbldefgate2)
        Me.pnlipadd.Controls.Add(Me.txtdefgate3)
        Me.pnlipadd.Controls.Add(Me.lbldefgate3)
        Me.pnlipadd.Controls.Add(Me.txtdefgate4)
        Me.pnlipadd.Location = New System.Drawing.Point(0, 55)
        Me.pnlipadd.Name = "pnlipadd"
        Me.pnlipadd.Size = New System.Drawing.Size(410, 135)
        Me.pnlipadd.TabIndex = 1
        '
        'pnldns
        '
        Me.pnldns.Controls.Add(Me.rdodnsautomatic)
        Me.pnldns.Controls.Add(Me.rdodnsstatic)
        Me.pnldns.Controls.Add(Me.lbldns1add)
        Me.pnldns.Controls.Add(Me.txtdns1add1)
        Me.pnldns.Controls.Add(Me.lbldns1add1)
        Me.pnldns.Controls.Add(Me.txtdns1add2)
        Me.pnldns.Controls.Add(Me.lbldns1add2)
        Me.pnldns.Controls.Add(Me.txtdns1add3)
        Me.pnldns.Controls.Add(Me.lbldns1add3)
        Me.pnldns.Controls.Add(Me.txtdns1add4)
        Me.pnldns.Controls.Add(Me.lbldns2add)
        Me.pnldns.Controls.Add(Me.txtdns2add1)
        Me.pnldns.Controls.Add(Me.lbldns2add1)
        Me.pnldns.Controls.Add(Me.txtdns2add2)
        Me.pnldns.Controls.Add(Me.lbldns2add2)
        Me.pnldns.Controls.Add(Me.txtdns2add3)
        Me.pnldns.Controls.Add(Me.lbldns2add3)
        Me.pnldns.Controls.Add(Me.txtdns2add4)
        Me.pnldns.Location = New System.Drawing.Point(0, 190)
        Me.pnldns.Name = "pnldns"
        Me.pnldns.Size = New System.Drawing.Size(410, 105)
        Me.pnldns.TabIndex = 2
        '
        'frmipv4properties
        '
        Me.AcceptButton = Me.butok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butcancel
        Me.ClientSize = New System.Drawing.Size(410, 335)
        Me.Controls.Add(Me.butcancel)
        Me.Controls.Add(Me.butok)
        Me.Controls.Add(Me.pnldns)
        Me.Controls.Add(Me.pnlipadd)
        Me.Controls.Add(Me.lblinfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmipv4properties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Internet Protocol Version 4 (TCP/IPv4) Properties"
        Me.pnlipadd.ResumeLayout(False)
        Me.pnlipadd.PerformLayout()
        Me.pnldns.ResumeLayout(False)
        Me.pnldns.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblinfo As System.Windows.Forms.Label
    Friend WithEvents pnlipadd As System.Windows.Forms.Panel
    Friend WithEvents rdoipautomatic As System.Windows.Forms.RadioButton
    Friend WithEvents rdoipstatic As System.Windows.Forms.RadioButton
    Friend WithEvents pnldns As System.Windows.Forms.Panel
    Friend WithEvents rdodnsautomatic As System.Windows.Forms.RadioButton
    Friend WithEvents rdodnsstatic As System.Windows.Forms.RadioButton
    Friend WithEvents lblipadd As System.Windows.Forms.Label
    Friend WithEvents txtipadd1 As System.Windows.Forms.TextBox
    Friend WithEvents lblipadd1 As System.Windows.Forms.Label
    Friend WithEvents txtipadd2 As System.Windows.Forms.TextBox
    Friend WithEvents lblipadd2 As System.Windows.Forms.Label
    Friend WithEvents txtipadd3 As System.Windows.Forms.TextBox
    Friend WithEvents lblipadd3 As System.Windows.Forms.Label
    Friend WithEvents txtipadd4 As System.Windows.Forms.TextBox
    Friend WithEvents lblsubmask As System.Windows.Forms.Label
    Friend WithEvents txtsubmask1 As System.Windows.Forms.TextBox
    Friend WithEvents lblsubmask1 As System.Windows.Forms.Label
    Friend WithEvents txtsubmask2 As System.Windows.Forms.TextBox
    Friend WithEvents lblsubmask2 As System.Windows.Forms.Label
    Friend WithEvents txtsubmask3 As System.Windows.Forms.TextBox
    Friend WithEvents lblsubmask3 As System.Windows.Forms.Label
    Friend WithEvents txtsubmask4 As System.Windows.Forms.TextBox
    Friend WithEvents lbldefgate As System.Windows.Forms.Label
    Friend WithEvents txtdefgate1 As System.Windows.Forms.TextBox
    Friend WithEvents lbldefgate1 As System.Windows.Forms.Label
    Friend WithEvents txtdefgate2 As System.Windows.Forms.TextBox
    Friend WithEvents lbldefgate2 As System.Windows.Forms.Label
    Friend WithEvents txtdefgate3 As System.Windows.Forms.TextBox
    Friend WithEvents lbldefgate3 As System.Windows.Forms.Label
    Friend WithEvents txtdefgate4 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns1add As System.Windows.Forms.Label
    Friend WithEvents txtdns1add1 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns1add1 As System.Windows.Forms.Label
    Friend WithEvents txtdns1add2 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns1add2 As System.Windows.Forms.Label
    Friend WithEvents txtdns1add3 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns1add3 As System.Windows.Forms.Label
    Friend WithEvents txtdns1add4 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns2add As System.Windows.Forms.Label
    Friend WithEvents txtdns2add1 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns2add1 As System.Windows.Forms.Label
    Friend WithEvents txtdns2add2 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns2add2 As System.Windows.Forms.Label
    Friend WithEvents txtdns2add3 As System.Windows.Forms.TextBox
    Friend WithEvents lbldns2add3 As System.Windows.Forms.Label
    Friend WithEvents txtdns2add4 As System.Windows.Forms.TextBox
    Friend WithEvents butok As System.Windows.Forms.Button
    Friend WithEvents butcancel As System.Windows.Forms.Button
End Class
