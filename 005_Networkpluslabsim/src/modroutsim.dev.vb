' The device windows' shared procedures (access point, DHCP server, workstation properties).
Partial Public Module modroutsim
    ''' <summary>
    ''' Gives the simulator's console back when a device window closes: the access point's click
    ''' left it read-only.
    ''' </summary>
    Public Sub proctoenable_simconsole()
        For Each frmsim As frmroutsim In Application.OpenForms.OfType(Of frmroutsim)().ToList()
            frmsim.txtconsole.ReadOnly = False
            frmsim.txtconsole.Focus()
        Next
    End Sub
End Module
