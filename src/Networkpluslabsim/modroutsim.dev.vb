' The device windows' shared procedures (access point, DHCP server, workstation properties).
Partial Public Module modroutsim
    ''' <summary>
    ''' Gives the simulator's console back when a device window closes: the access point's click
    ''' left it read-only. The keyboard goes to the console once the closing window is gone, the
    ''' simulator window made the active one first.
    ''' </summary>
    Public Sub proctoenable_simconsole()
        For Each frmsim As frmroutsim In Application.OpenForms.OfType(Of frmroutsim)().ToList()
            frmsim.txtconsole.ReadOnly = False
            frmsim.BeginInvoke(New MethodInvoker(Sub()
                                                     frmsim.Activate()
                                                     frmsim.txtconsole.Focus()
                                                 End Sub))
        Next
    End Sub

    ''' <summary>
    ''' Joins four octet boxes into a dotted address, "UA" when any box is blank. Returns "" after
    ''' telling the user, with the box brought into view, when an octet is not a number 0-255.
    ''' </summary>
    Public Function fetch_ipaddfromboxes(ByVal txtoct() As TextBox) As String
        Dim i As Integer
        Dim ctl As Control
        For i = 0 To 3
            If txtoct(i).Text = "" Then Return "UA"
        Next
        For i = 0 To 3
            If txtoct(i).Text Like "*[!0-9]*" OrElse Val(txtoct(i).Text) > 255 Then
                MsgBox("Invalid ip address,please enter the value between 0-255")
                ctl = txtoct(i)
                Do Until ctl Is Nothing OrElse TypeOf ctl Is TabPage
                    ctl = ctl.Parent
                Loop
                If ctl IsNot Nothing Then CType(ctl.Parent, TabControl).SelectedTab = ctl
                txtoct(i).Focus()
                Return ""
            End If
        Next
        Return txtoct(0).Text & "." & txtoct(1).Text & "." & txtoct(2).Text & "." & txtoct(3).Text
    End Function

    ''' <summary>
    ''' Splits a saved dotted address into four octet boxes; "UA" or "" leaves them as they are.
    ''' </summary>
    Public Sub disp_ipaddinboxes(ByVal strip As String, ByVal txtoct() As TextBox)
        Dim stroct() As String
        Dim i As Integer
        If strip = "UA" Or strip = "" Then Exit Sub
        stroct = Split(strip, ".")
        For i = 0 To 3
            txtoct(i).Text = stroct(i)
        Next
    End Sub
End Module
