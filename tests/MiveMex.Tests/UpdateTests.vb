' Check for updates of the launcher (the chooser's File menu) against the stand-in update server.
Public Class UpdateTests
    ' Clicks File > Check for Updates on the chooser and returns the messages it showed.
    Private Shared Function CheckForUpdates(ByVal answer As DialogResult) As List(Of String)
        Using frm As New frmexnetsim
            Return ModalCloser.Shown(AddressOf frm.mnucheckforupdates.PerformClick, answer)
        End Using
    End Function

    <Fact>
    Public Sub NewerVersionIsOffered()
        Using New StandInUpdateServer("newer")
            Assert.Equal({"New version of Network+ Examsim w/Labsim is available.Do you want to update now?"}, CheckForUpdates(DialogResult.No))
        End Using
        Assert.Equal("https://updates.example/CE-Updates/SE/NetplusCBT-setup.exe", DwLink)
    End Sub

    <Fact>
    Public Sub SameVersionIsLatest()
        Using New StandInUpdateServer("same")
            Assert.Equal({"You have latest Network+ Examsim w/Labsim"}, CheckForUpdates(DialogResult.OK))
        End Using
    End Sub
End Class
