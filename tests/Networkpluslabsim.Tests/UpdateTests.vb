' Check for updates of the lab simulator against the stand-in update server, and its download window.
Public Class UpdateTests
    Private Const strlink As String = "https://updates.example/CE-Updates/SE/NetplusLabSim-setup.exe"

    ' Clicks Help > Check for Updates on the main window and returns the messages it showed.
    Private Shared Function CheckForUpdates(ByVal answer As DialogResult) As List(Of String)
        Using frm As New frmnetsimmain
            Return ModalCloser.Shown(AddressOf frm.mnucheckforupdates.PerformClick, answer)
        End Using
    End Function

    ' The stand-in offers 3.10.0 against the program's 3.9.0: each part is compared as a number.
    <Fact>
    Public Sub NewerVersionIsOffered()
        Using New StandInUpdateServer("newer")
            Assert.Equal({"New version of Network+ Labsimulator is available.Do you want to update now?"}, CheckForUpdates(DialogResult.No))
        End Using
        Assert.Equal(strlink, DwLink)
    End Sub

    <Fact>
    Public Sub SameVersionIsLatest()
        Using New StandInUpdateServer("same")
            Assert.Equal({"You have latest Network+ Labsimulator"}, CheckForUpdates(DialogResult.OK))
        End Using
    End Sub

    ' No server reachable: the failed download's own error shows, then "You have latest".
    <Fact>
    Public Sub NoServerShowsErrorThenLatest()
        Using New StandInUpdateServer("none")
            Dim msgs = CheckForUpdates(DialogResult.OK)
            Assert.Equal(2, msgs.Count)
            Assert.Contains("Connection refused", msgs(0))
            Assert.Equal("You have latest Network+ Labsimulator", msgs(1))
        End Using
    End Sub

    <Fact>
    Public Sub DownloadWritesFileIntoAppFolder()
        Using New StandInUpdateServer("newer")
            Dim frm As New frmdownload With {.url = strlink}
            frm.ShowDialog()
            Assert.False(frm.DwCancel)
        End Using
        Assert.Equal(Path.Combine(App_path(), "NetplusLabSim-setup.exe"), DownloadedFileLink)
        Assert.Equal(File.ReadAllBytes(StandInUpdateServer.DownloadPath()), File.ReadAllBytes(DownloadedFileLink))
    End Sub

    <Fact>
    Public Sub CancelStopsDownloadAndRemovesFile()
        DownloadedFileLink = ""
        Using New StandInUpdateServer("newer")
            Dim frm As New frmdownload With {.url = strlink}
            ' Cancel a second into the download, when part of the file is written.
            Using OnDialog("frmdownload", Sub(d)
                                              Threading.Thread.Sleep(1000)
                                              frm.butcancel.PerformClick()
                                          End Sub)
                frm.ShowDialog()
            End Using
            Assert.True(frm.DwCancel)
        End Using
        Assert.Equal("", DownloadedFileLink)
        Assert.False(File.Exists(Path.Combine(App_path(), "NetplusLabSim-setup.exe")))
    End Sub
End Class
