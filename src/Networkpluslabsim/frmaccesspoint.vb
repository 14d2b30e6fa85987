' Restricts and validates IPv4 address entry on a form that splits each address into four text
' boxes, one per octet. Each box has a KeyPress handler that discards every typed character except
' digits and backspace. It also has a TextChanged handler that waits until the box holds three
' characters, then checks the value against 0 to 255. On success focus moves to the next box; on
' failure the handler shows a message, clears the box and keeps focus there. These focus moves
' link the boxes into chains that end at txtroutername, cmblocalsubmask, butwirelesssave or the
' next control in tab order.
Option Strict Off
Option Explicit On

Partial Public Class frmaccesspoint
    Inherits Form

    ''' <summary>
    ''' KeyPress runs before the character is inserted, so setting Handled stops the TextBox from
    ''' adding it and a rejected keystroke never reaches the text.
    ''' </summary>
    Private Sub txtsetupgateway1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsetupgateway1.KeyPress

        ' The allowed set is the ten digit characters plus the backspace character built from
        ' Keys.Back, so deleting still works. A letter, dot or minus sign is not in the string and
        ' gets swallowed.
        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            ' Handled = True drops only this character; because the text does not change, the
            ' matching TextChanged check does not run for it.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' First octet of the static gateway. A valid entry moves on to the second box.
    ''' </summary>
    Private Sub txtsetupgateway1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsetupgateway1.TextChanged

        ' Validation waits for a third character. Typing 1 then 9 leaves 19 in place with focus
        ' unchanged, and only a third digit triggers the check, so a one- or two-digit octet has
        ' to be left by moving focus some other way.
        If Len(txtsetupgateway1.Text) >= 3 Then
            ' Val reads the digits as a number, so 192 passes and focus moves on, while 300 fails
            ' the upper bound and takes the Else branch. Leading zeros are accepted: 010 gives 10.
            If Val(txtsetupgateway1.Text) >= 0 And Val(txtsetupgateway1.Text) <= 255 Then
                ' Moving focus on success lets the user type a whole address without pressing Tab
                ' between octets.
                txtsetupgateway2.Focus()
            Else
                ' MsgBox blocks until it is dismissed, so the box is cleared only after the user
                ' acknowledges the message.
                MsgBox("Invalid ip address,please enter the value between 0-255")
                ' Clearing the text raises TextChanged again for this same box. The new length is
                ' 0, below the threshold of 3, so that nested call does nothing and no loop
                ' arises.
                txtsetupgateway1.Text = ""
                ' Focus returns to the box that was just emptied, so the user re-enters the same
                ' octet instead of skipping ahead.
                txtsetupgateway1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Second gateway octet uses the same digit-and-backspace filter as the first.
    ''' </summary>
    Private Sub txtsetupgateway2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsetupgateway2.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Second gateway octet: three characters in range advance to the third box, and an
    ''' out-of-range value is rejected and cleared the same way as the first.
    ''' </summary>
    Private Sub txtsetupgateway2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsetupgateway2.TextChanged

        If Len(txtsetupgateway2.Text) >= 3 Then
            ' With only digits admitted by the KeyPress filter, a three-character value lies
            ' between 0 and 999, so the upper bound decides: 255 passes and 256 does not.
            If Val(txtsetupgateway2.Text) >= 0 And Val(txtsetupgateway2.Text) <= 255 Then
                txtsetupgateway3.Focus()
            Else

                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtsetupgateway2.Text = ""
                txtsetupgateway2.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Key filter for the third gateway octet. It lets through only digits and backspace,
    ''' and swallows every other typed character by setting Handled.
    ''' </summary>
    Private Sub txtsetupgateway3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsetupgateway3.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Third gateway octet hands focus to the fourth when its value is in range.
    ''' </summary>
    Private Sub txtsetupgateway3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsetupgateway3.TextChanged

        If Len(txtsetupgateway3.Text) >= 3 Then
            If Val(txtsetupgateway3.Text) >= 0 And Val(txtsetupgateway3.Text) <= 255 Then
                txtsetupgateway4.Focus()
            Else

                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtsetupgateway3.Text = ""
                txtsetupgateway3.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filter as the third gateway box: digits and backspace only.
    ''' </summary>
    Private Sub txtsetupgateway4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsetupgateway4.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The last gateway octet ends the gateway chain by jumping to the first box of the
    ''' txtsetupstatic...dns1 group, so a full gateway entry flows straight into that address.
    ''' </summary>
    Private Sub txtsetupgateway4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsetupgateway4.TextChanged

        If Len(txtsetupgateway4.Text) >= 3 Then
            If Val(txtsetupgateway4.Text) >= 0 And Val(txtsetupgateway4.Text) <= 255 Then
                txtsetupstatic1dns1.Focus()
            Else

                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtsetupgateway4.Text = ""
                txtsetupgateway4.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' First box of the txtsetupstatic...dns1 group, filtered exactly like the gateway boxes.
    ''' </summary>
    Private Sub txtsetupstatic1dns1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsetupstatic1dns1.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Starts the txtsetupstatic...dns1 chain of four boxes, numbered 1 to 4 by the digit after
    ''' txtsetupstatic. Each box advances to the next on a valid three-character value.
    ''' </summary>
    Private Sub txtsetupstatic1dns1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsetupstatic1dns1.TextChanged

        If Len(txtsetupstatic1dns1.Text) >= 3 Then
            If Val(txtsetupstatic1dns1.Text) >= 0 And Val(txtsetupstatic1dns1.Text) <= 255 Then
                txtsetupstatic2dns1.Focus()
            Else

                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtsetupstatic1dns1.Text = ""
                txtsetupstatic1dns1.Focus()
            End If
        End If
    End Sub

    Private Sub txtsetupstatic2dns1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsetupstatic2dns1.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtsetupstatic2dns1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsetupstatic2dns1.TextChanged

        If Len(txtsetupstatic2dns1.Text) >= 3 Then
            If Val(txtsetupstatic2dns1.Text) >= 0 And Val(txtsetupstatic2dns1.Text) <= 255 Then
                txtsetupstatic3dns1.Focus()
            Else

                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtsetupstatic2dns1.Text = ""
                txtsetupstatic2dns1.Focus()
            End If
        End If
    End Sub

    Private Sub txtsetupstatic3dns1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsetupstatic3dns1.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Third box of this group. Both bounds are inclusive, so 000 and 255 advance.
    ''' </summary>
    Private Sub txtsetupstatic3dns1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsetupstatic3dns1.TextChanged

        If Len(txtsetupstatic3dns1.Text) >= 3 Then
            If Val(txtsetupstatic3dns1.Text) >= 0 And Val(txtsetupstatic3dns1.Text) <= 255 Then
                txtsetupstatic4dns1.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtsetupstatic3dns1.Text = ""
                txtsetupstatic3dns1.Focus()
            End If
        End If
    End Sub

    Private Sub txtsetupstatic4dns1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsetupstatic4dns1.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The last box of the txtsetupstatic...dns1 group links into txtstatic1dns2. That group drops
    ''' the setup prefix but keeps the same 1-to-4 numbering.
    ''' </summary>
    Private Sub txtsetupstatic4dns1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsetupstatic4dns1.TextChanged

        If Len(txtsetupstatic4dns1.Text) >= 3 Then
            If Val(txtsetupstatic4dns1.Text) >= 0 And Val(txtsetupstatic4dns1.Text) <= 255 Then
                txtstatic1dns2.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtsetupstatic4dns1.Text = ""
                txtsetupstatic4dns1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Key filter for the first box of the txtstatic...dns2 group.
    ''' </summary>
    Private Sub txtstatic1dns2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtstatic1dns2.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The txtstatic...dns2 chain begins here, moving from box 1 to box 2 on a valid entry.
    ''' </summary>
    Private Sub txtstatic1dns2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstatic1dns2.TextChanged

        If Len(txtstatic1dns2.Text) >= 3 Then
            If Val(txtstatic1dns2.Text) >= 0 And Val(txtstatic1dns2.Text) <= 255 Then
                txtstatic2dns2.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtstatic1dns2.Text = ""
                txtstatic1dns2.Focus()
            End If
        End If
    End Sub

    Private Sub txtstatic2dns2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtstatic2dns2.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtstatic2dns2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstatic2dns2.TextChanged

        ' Each keystroke runs this check again. Backspacing 123 to 12 and typing 4 gives 124,
        ' which is validated and moves focus away at once.
        If Len(txtstatic2dns2.Text) >= 3 Then
            If Val(txtstatic2dns2.Text) >= 0 And Val(txtstatic2dns2.Text) <= 255 Then
                txtstatic3dns2.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtstatic2dns2.Text = ""
                txtstatic2dns2.Focus()
            End If
        End If
    End Sub

    Private Sub txtstatic3dns2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtstatic3dns2.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtstatic3dns2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstatic3dns2.TextChanged

        If Len(txtstatic3dns2.Text) >= 3 Then
            If Val(txtstatic3dns2.Text) >= 0 And Val(txtstatic3dns2.Text) <= 255 Then
                txtstatic4dns2.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtstatic3dns2.Text = ""
                txtstatic3dns2.Focus()
            End If
        End If
    End Sub

    Private Sub txtstatic4dns2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtstatic4dns2.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The final dns2 box sends focus to txtroutername, not to the txtstatic...dns3 group, so that
    ''' group is not entered from this chain.
    ''' </summary>
    Private Sub txtstatic4dns2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstatic4dns2.TextChanged

        If Len(txtstatic4dns2.Text) >= 3 Then
            If Val(txtstatic4dns2.Text) >= 0 And Val(txtstatic4dns2.Text) <= 255 Then
                txtroutername.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtstatic4dns2.Text = ""
                txtstatic4dns2.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' First box of the txtstatic...dns3 group; its key filter matches every other octet box.
    ''' </summary>
    Private Sub txtstatic1dns3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtstatic1dns3.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The txtstatic...dns3 boxes advance from 1 to 2 to 3 to 4 under the same three-character
    ''' rule.
    ''' </summary>
    Private Sub txtstatic1dns3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstatic1dns3.TextChanged

        If Len(txtstatic1dns3.Text) >= 3 Then
            If Val(txtstatic1dns3.Text) >= 0 And Val(txtstatic1dns3.Text) <= 255 Then
                txtstatic2dns3.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtstatic1dns3.Text = ""
                txtstatic1dns3.Focus()
            End If
        End If
    End Sub

    Private Sub txtstatic2dns3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtstatic2dns3.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtstatic2dns3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstatic2dns3.TextChanged

        If Len(txtstatic2dns3.Text) >= 3 Then
            If Val(txtstatic2dns3.Text) >= 0 And Val(txtstatic2dns3.Text) <= 255 Then
                txtstatic3dns3.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtstatic2dns3.Text = ""
                txtstatic2dns3.Focus()
            End If
        End If
    End Sub

    Private Sub txtstatic3dns3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtstatic3dns3.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtstatic3dns3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstatic3dns3.TextChanged

        If Len(txtstatic3dns3.Text) >= 3 Then
            If Val(txtstatic3dns3.Text) >= 0 And Val(txtstatic3dns3.Text) <= 255 Then
                txtstatic4dns3.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtstatic3dns3.Text = ""
                txtstatic3dns3.Focus()
            End If
        End If
    End Sub

    Private Sub txtstatic4dns3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtstatic4dns3.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The last txtstatic...dns3 box names no fixed successor and relies on the form's tab order
    ''' instead.
    ''' </summary>
    Private Sub txtstatic4dns3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstatic4dns3.TextChanged

        If Len(txtstatic4dns3.Text) >= 3 Then
            If Val(txtstatic4dns3.Text) >= 0 And Val(txtstatic4dns3.Text) <= 255 Then
                ' SelectNextControl starts after txtstatic4dns3 and moves forward. It considers
                ' only controls with TabStop set, includes controls nested in containers, and
                ' wraps at the end of the order, so the destination changes if the tab order or
                ' container layout changes.
                Me.SelectNextControl(txtstatic4dns3, True, True, True, True)
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtstatic4dns3.Text = ""
                txtstatic4dns3.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Key filter for the first local address octet.
    ''' </summary>
    Private Sub txtlocalip1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlocalip1.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Local address chain: each of txtlocalip1 to txtlocalip4 advances to the next when its value
    ''' is in range.
    ''' </summary>
    Private Sub txtlocalip1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlocalip1.TextChanged
        If Len(txtlocalip1.Text) >= 3 Then
            If Val(txtlocalip1.Text) >= 0 And Val(txtlocalip1.Text) <= 255 Then
                txtlocalip2.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtlocalip1.Text = ""
                txtlocalip1.Focus()
            End If
        End If
    End Sub

    Private Sub txtlocalip2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlocalip2.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtlocalip2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlocalip2.TextChanged
        If Len(txtlocalip2.Text) >= 3 Then
            If Val(txtlocalip2.Text) >= 0 And Val(txtlocalip2.Text) <= 255 Then
                txtlocalip3.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtlocalip2.Text = ""
                txtlocalip2.Focus()
            End If
        End If
    End Sub

    Private Sub txtlocalip3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlocalip3.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtlocalip3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlocalip3.TextChanged
        If Len(txtlocalip3.Text) >= 3 Then
            If Val(txtlocalip3.Text) >= 0 And Val(txtlocalip3.Text) <= 255 Then
                txtlocalip4.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtlocalip3.Text = ""
                txtlocalip3.Focus()
            End If
        End If
    End Sub

    Private Sub txtlocalip4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlocalip4.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtlocalip4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlocalip4.TextChanged
        If Len(txtlocalip4.Text) >= 3 Then
            If Val(txtlocalip4.Text) >= 0 And Val(txtlocalip4.Text) <= 255 Then
                ' After the fourth local octet, focus leaves the local address boxes for
                ' cmblocalsubmask.
                cmblocalsubmask.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtlocalip4.Text = ""
                txtlocalip4.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The method is named txtdns1i1, but its Handles clause binds it to Dns1Octet1Box. The Handles
    ''' clause decides which control fires a handler, so renaming the method alone does not change
    ''' the wiring.
    ''' </summary>
    Private Sub txtdns1i1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Dns1Octet1Box.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Dns1 chain: Dns1Octet1Box to Dns1Octet4Box advance one after another under the same
    ''' three-character check.
    ''' </summary>
    Private Sub txtdns1i1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dns1Octet1Box.TextChanged
        If Len(Dns1Octet1Box.Text) >= 3 Then
            If Val(Dns1Octet1Box.Text) >= 0 And Val(Dns1Octet1Box.Text) <= 255 Then
                Dns1Octet2Box.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                Dns1Octet1Box.Text = ""
                Dns1Octet1Box.Focus()
            End If
        End If
    End Sub

    Private Sub txtdns1i2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Dns1Octet2Box.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtdns1i2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dns1Octet2Box.TextChanged
        If Len(Dns1Octet2Box.Text) >= 3 Then
            If Val(Dns1Octet2Box.Text) >= 0 And Val(Dns1Octet2Box.Text) <= 255 Then
                Dns1Octet3Box.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                Dns1Octet2Box.Text = ""
                Dns1Octet2Box.Focus()
            End If
        End If
    End Sub

    Private Sub txtdns1i3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Dns1Octet3Box.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtdns1i3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dns1Octet3Box.TextChanged
        If Len(Dns1Octet3Box.Text) >= 3 Then
            If Val(Dns1Octet3Box.Text) >= 0 And Val(Dns1Octet3Box.Text) <= 255 Then
                Dns1Octet4Box.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                Dns1Octet3Box.Text = ""
                Dns1Octet3Box.Focus()
            End If
        End If
    End Sub

    Private Sub txtdns1i4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Dns1Octet4Box.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtdns1i4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dns1Octet4Box.TextChanged
        If Len(Dns1Octet4Box.Text) >= 3 Then
            If Val(Dns1Octet4Box.Text) >= 0 And Val(Dns1Octet4Box.Text) <= 255 Then
                ' The fourth Dns1 box links into the Dns2 group, so the two addresses form one
                ' continuous entry path.
                Dns2Octet1Box.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                Dns1Octet4Box.Text = ""
                Dns1Octet4Box.Focus()
            End If
        End If
    End Sub

    Private Sub txtdns2i1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Dns2Octet1Box.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' First Dns2 octet; the range check and clear-and-refocus behaviour match the Dns1 boxes.
    ''' </summary>
    Private Sub txtdns2i1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dns2Octet1Box.TextChanged
        If Len(Dns2Octet1Box.Text) >= 3 Then
            If Val(Dns2Octet1Box.Text) >= 0 And Val(Dns2Octet1Box.Text) <= 255 Then
                Dns2Octet2Box.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                Dns2Octet1Box.Text = ""
                Dns2Octet1Box.Focus()
            End If
        End If
    End Sub

    Private Sub txtdns2i2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Dns2Octet2Box.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtdns2i2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dns2Octet2Box.TextChanged
        If Len(Dns2Octet2Box.Text) >= 3 Then
            If Val(Dns2Octet2Box.Text) >= 0 And Val(Dns2Octet2Box.Text) <= 255 Then
                Dns2Octet3Box.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                Dns2Octet2Box.Text = ""
                Dns2Octet2Box.Focus()
            End If
        End If
    End Sub

    Private Sub txtdns2i3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Dns2Octet3Box.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtdns2i3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dns2Octet3Box.TextChanged
        If Len(Dns2Octet3Box.Text) >= 3 Then
            If Val(Dns2Octet3Box.Text) >= 0 And Val(Dns2Octet3Box.Text) <= 255 Then
                Dns2Octet4Box.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                Dns2Octet3Box.Text = ""
                Dns2Octet3Box.Focus()
            End If
        End If
    End Sub

    Private Sub txtdns2i4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Dns2Octet4Box.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtdns2i4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dns2Octet4Box.TextChanged
        If Len(Dns2Octet4Box.Text) >= 3 Then
            If Val(Dns2Octet4Box.Text) >= 0 And Val(Dns2Octet4Box.Text) <= 255 Then
                ' Completing the last Dns2 octet puts focus on butwirelesssave, so the chain ends
                ' at a button.
                butwirelesssave.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                Dns2Octet4Box.Text = ""
                Dns2Octet4Box.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Key filter for Dns3Octet1Box, the only box in its group named in the Octet style.
    ''' </summary>
    Private Sub txtdns3i1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Dns3Octet1Box.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtdns3i1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dns3Octet1Box.TextChanged
        If Len(Dns3Octet1Box.Text) >= 3 Then
            If Val(Dns3Octet1Box.Text) >= 0 And Val(Dns3Octet1Box.Text) <= 255 Then
                ' Dns3Octet1Box is followed by txtdns3i2, not by a Dns3Octet2Box. This group mixes
                ' two naming styles, and the Handles clauses show which control each handler
                ' serves.
                txtdns3i2.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                Dns3Octet1Box.Text = ""
                Dns3Octet1Box.Focus()
            End If
        End If
    End Sub

    Private Sub txtdns3i2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdns3i2.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' txtdns3i2 and txtdns3i3 continue the group, each moving to the next txtdns3i box on a valid
    ''' value.
    ''' </summary>
    Private Sub txtdns3i2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdns3i2.TextChanged
        If Len(txtdns3i2.Text) >= 3 Then
            If Val(txtdns3i2.Text) >= 0 And Val(txtdns3i2.Text) <= 255 Then
                txtdns3i3.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtdns3i2.Text = ""
                txtdns3i2.Focus()
            End If
        End If
    End Sub

    Private Sub txtdns3i3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdns3i3.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtdns3i3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdns3i3.TextChanged
        If Len(txtdns3i3.Text) >= 3 Then
            If Val(txtdns3i3.Text) >= 0 And Val(txtdns3i3.Text) <= 255 Then
                txtdns3i4.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtdns3i3.Text = ""
                txtdns3i3.Focus()
            End If
        End If
    End Sub

    Private Sub txtdns3i4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdns3i4.KeyPress

        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtdns3i4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdns3i4.TextChanged
        If Len(txtdns3i4.Text) >= 3 Then
            If Val(txtdns3i4.Text) >= 0 And Val(txtdns3i4.Text) <= 255 Then
                ' The last txtdns3i box sends focus to Dns1Octet1Box. The full order for these
                ' groups is therefore the dns3 boxes, then Dns1, then Dns2, then butwirelesssave.
                Dns1Octet1Box.Focus()
            Else
                MsgBox("Invalid ip address,please enter the value between 0-255")
                txtdns3i4.Text = ""
                txtdns3i4.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same key filter for the first octet of the DHCP start address: digits and
    ''' backspace only.
    ''' </summary>
    Private Sub txtdhcpstartip1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdhcpstartip1.KeyPress

        ' Setting Handled suppresses only the current keystroke; the box's existing text is
        ' untouched, so digits already typed stay in place.
        If Not ("0123456789" & ChrW(Keys.Back)).Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
End Class
