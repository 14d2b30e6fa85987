' Check for updates of the lab simulator against the stand-in update server, and its download window.
Public Class UpdateTests
    Private Const strlink As String = "https://updates.example/CE-Updates/SE/NetplusLabSim-setup.exe"

    ' Clicks Help > Check for Updates on the main window and returns the messages it showed.
    Private Shared Function check_updates(ByVal answer As DialogResult) As List(Of String)
        Using frm As New Networkpluslabsim.frmnetsimmain
            Return ModalCloser.Shown(AddressOf frm.mnucheckforupdates.PerformClick, answer)
        End Using
    End Function

    <Fact>
    Public Sub NewerVersionIsOffered()
        Using New StandInUpdateServer("newer")
            Assert.Equal({"New version of Network+ Labsimulator is available.Do you want to update now?"}, check_updates(DialogResult.No))
        End Using
        Assert.Equal(strlink, Networkpluslabsim.Modsaveconf.DwLink)
    End Sub

    <Fact>
    Public Sub SameVersionIsLatest()
        Using New StandInUpdateServer("same")
            Assert.Equal({"You have latest Network+ Labsimulator"}, check_updates(DialogResult.OK))
        End Using
    End Sub

    ' No server reachable: the code's own path, its catch shows the error, then "You have latest".
    <Fact>
    Public Sub NoServerShowsErrorThenLatest()
        Using New StandInUpdateServer("none")
            Dim msgs = check_updates(DialogResult.OK)
            Assert.Equal(2, msgs.Count)
            Assert.Equal("You have latest Network+ Labsimulator", msgs(1))
        End Using
    End Sub

    <Fact>
    Public Sub DownloadWritesFileIntoAppFolder()
        Using New StandInUpdateServer("newer")
            Dim frm As New Networkpluslabsim.frmdownload With {.url = strlink}
            frm.ShowDialog()
            Assert.False(frm.DwCancel)
        End Using
        Assert.Equal(Path.Combine(Networkpluslabsim.modroutsim.App_path(), "NetplusLabSim-setup.exe"), Networkpluslabsim.Modsaveconf.DownloadedFileLink)
        Assert.Equal(File.ReadAllBytes(StandInUpdateServer.DownloadFile()), File.ReadAllBytes(Networkpluslabsim.Modsaveconf.DownloadedFileLink))
    End Sub

    <Fact>
    Public Sub CancelStopsDownloadAndRemovesFile()
        Networkpluslabsim.Modsaveconf.DownloadedFileLink = ""
        Using server As New StandInUpdateServer("newer"), clicker As New Timer With {.Interval = 1000}
            Dim frm As New Networkpluslabsim.frmdownload With {.url = strlink}
            AddHandler clicker.Tick, Sub()
                                         clicker.Stop()
                                         frm.butcancel.PerformClick()
                                     End Sub
            clicker.Start()
            frm.ShowDialog()
            Assert.True(frm.DwCancel)
        End Using
        Assert.Equal("", Networkpluslabsim.Modsaveconf.DownloadedFileLink)
        Assert.False(File.Exists(Path.Combine(Networkpluslabsim.modroutsim.App_path(), "NetplusLabSim-setup.exe")))
    End Sub
End Class
