''' <summary>
''' Edits one device's MAC address filter list in ten text boxes built in code, and stores it in
''' accpoint_macfilter under deviceused. Load builds the boxes, limits their keystrokes and fills
''' them from saved rows. Save rewrites all of the device's rows and gives each row the same permit
''' or deny flag. Cancel and a user close both clear gblnnetdgmclose.
''' </summary>
Public Class frmmacaddfilterlist
    Dim txtmac() As TextBox

    Private Sub butsave_Click(sender As Object, e As EventArgs) Handles butsave.Click
        Dim strmacname As String = ""
        Dim blnpermit As Boolean
        Dim blndeny As Boolean

        ' wmacpdeny sets the rule for the whole list: "p" sets permit, "d" sets deny, and any
        ' other value stores both flags as False.
        If wmacpdeny = "p" Then
            blnpermit = True
        ElseIf wmacpdeny = "d" Then
            blndeny = True
        End If
        ' The list replaces the one saved before for this device.
        Dim cmddel As New OleDb.OleDbCommand("delete from accpoint_macfilter where devname=?", con)
        cmddel.Parameters.AddWithValue("@devname", "" & deviceused)
        cmddel.ExecuteNonQuery()
        ' UBound is one past the last box, so the loop stops before the empty trailing slot; with
        ' ten boxes it runs from 0 to 9 and always writes ten rows.
        For i As Integer = 0 To UBound(txtmac) - 1
            strmacname = IIf(Me.txtmac(i).Text = "", "NA", Me.txtmac(i).Text)
            Using cmd As New OleDb.OleDbCommand("insert into accpoint_macfilter(devname,clientmacaddr,permit,deny) values(?,?,?,?)", con)
                cmd.Parameters.AddWithValue("@devname", "" & deviceused)
                cmd.Parameters.AddWithValue("@clientmacaddr", strmacname)
                cmd.Parameters.AddWithValue("@permit", blnpermit)
                cmd.Parameters.AddWithValue("@deny", blndeny)
                cmd.ExecuteNonQuery()
            End Using
        Next
        Me.Close()
    End Sub

    Private Sub butcancel_Click(sender As Object, e As EventArgs) Handles butcancel.Click
        gblnnetdgmclose = False
        Me.Close()
    End Sub

    Private Sub frmmacaddfilterlist_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.Cancel = True Then
        End If
        If e.CloseReason = CloseReason.UserClosing Then
            gblnnetdgmclose = False
        End If
    End Sub

    Private Sub frmmacaddfilterlist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer

        ReDim txtmac(0)
        For i = 0 To 9
            txtmac(i) = New TextBox
            txtmac(i).Name = "txtmac" & i + 1
            txtmac(i).Visible = True
            txtmac(i).Size = New Size(150, 40)
            txtmac(i).Tag = i

            If i = 0 Then
                txtmac(i).Left = 93
                txtmac(i).Top = 132
            Else
                txtmac(i).Left = 93
                ' Each box sits 10 pixels below the one before it; for example, the second box's
                ' Top is 132 plus the first box's height plus 10.
                txtmac(i).Top = txtmac(i - 1).Top + txtmac(i - 1).Height + 10
            End If
            txtmac(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            Me.Panel1.Controls.Add(txtmac(i))
            ' Adds the slot that the next pass fills; after the last pass this leaves the spare
            ' slot that Save skips.
            ReDim Preserve txtmac(UBound(txtmac) + 1)
            AddHandler txtmac(i).KeyPress, AddressOf txtmac_KeyPress
        Next i
        ' The saved list fills the boxes in the order it was saved; NA is an empty box.
        Dim cmd As New OleDb.OleDbCommand("select clientmacaddr from accpoint_macfilter where devname=?", con)
        cmd.Parameters.AddWithValue("@devname", "" & deviceused)
        Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
        i = 0
        ' Stops at ten boxes even if the table holds more rows for the device.
        While i <= 9 AndAlso dr.Read()
            If dr(0) <> "NA" Then txtmac(i).Text = dr(0)
            i = i + 1
        End While
        dr.Close()
        Me.TopMost = True
    End Sub
    Private Sub txtmac_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Backspace is let through, so deleting still works while other keys are dropped.
        Dim vValid As String = "abcdefABCDEF0123456789" & ":" & ChrW(Keys.Back) & "."
        If Not vValid.Contains(e.KeyChar) Then e.Handled = True
    End Sub

End Class
