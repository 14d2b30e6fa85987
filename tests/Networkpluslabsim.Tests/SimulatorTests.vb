Public Class SimulatorTests
    ' The main window's Lab Simulator menu opens the simulator on the shipped default network;
    ' picking a device in the list, or clicking its box in the diagram, puts the console on it.
    ' (The main window is not shown: its Load reads images beside Application.ExecutablePath,
    ' which is the test host here.)
    <Fact>
    Public Sub LabSimulatorOpensOnDefaultNetworkAndPicksDevices()
        TestDb.Fresh()
        Dim sim = OpenFromMenu(Of frmroutsim)("mnunetsim")
        Dim cbo = sim.cboDevicelist
        Dim txt = sim.txtconsole

        Assert.Equal({"R1", "SW1", "WS1", "AP1", "Server1"}, cbo.Items.Cast(Of String)())
        Assert.Contains("Press ""Enter"" to start", txt.Text)
        cbo.SelectedIndex = 1
        Assert.EndsWith(vbCrLf & "SW1>", txt.Text)
        ' R1's box in certsim.exp: left 20, top 20, 80 x 50.
        ClickDiagram(sim, 60, 45)
        Assert.EndsWith(vbCrLf & "R1>", txt.Text)
        Assert.Equal("R1", deviceused)
        Assert.Equal("Router", device_cat)
        sim.Dispose()
    End Sub
End Class
