' Check for updates of the lab simulator against the stand-in update server, and its download window.
Public Class UpdateTests
    Private Const strlink As String = "https://updates.example/CE-Updates/SE/NetplusLabSim-setup.exe"
    Private Shared ReadOnly strrepo As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../.."))

    ' Runs stubs/update-server.sh (newer|same) for at most 60 s, until disposed.
    Private Class StandInServer
        Implements IDisposable
        Private ReadOnly proc As Process

        Public Sub New(ByVal strmode As String)
            proc = Process.Start("bash", String.Join(" ", Path.Combine(strrepo, "stubs/update-server.sh"), strmode, AppDomain.CurrentDomain.BaseDirectory, "60"))
            For ind As Integer = 1 To 300
                Try
                    Using client As New Net.Sockets.TcpClient("127.0.0.1", 443)
                        Exit Sub
                    End Using
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            proc.Kill()
            proc.WaitForExit()
        End Sub
    End Class

    ' Clicks Check for updates on the main window and returns the messages it showed.
    Private Shared Function check_updates(ByVal answer As DialogResult) As List(Of String)
        Using closer As New ModalCloser With {.Answer = answer}
            Dim frm As New Networkpluslabsim.frmnetsimmain
            frm.GetType().GetMethod("mnucheckforupdates_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm, EventArgs.Empty})
            Return closer.Messages
        End Using
    End Function

    <Fact>
    Public Sub NewerVersionIsOffered()
        Using New StandInServer("newer")
            Assert.Equal({"New version of Network+ Labsimulator is available.Do you want to update now?"}, check_updates(DialogResult.No))
        End Using
        Assert.Equal(strlink, Networkpluslabsim.Modsaveconf.DwLink)
    End Sub

    <Fact>
    Public Sub SameVersionIsLatest()
        Using New StandInServer("same")
            Assert.Equal({"You have latest Network+ Labsimulator"}, check_updates(DialogResult.OK))
        End Using
    End Sub

    ' No server (the stand-in's start step has pointed the host here, and it is stopped again):
    ' the code's own path, its catch shows the error and then "You have latest".
    <Fact>
    Public Sub NoServerShowsErrorThenLatest()
        Using New StandInServer("same")
        End Using
        Dim msgs = check_updates(DialogResult.OK)
        Assert.Equal(2, msgs.Count)
        Assert.Equal("You have latest Network+ Labsimulator", msgs(1))
    End Sub

    <Fact>
    Public Sub DownloadWritesFileIntoAppFolder()
        Using New StandInServer("newer")
            Dim frm As New Networkpluslabsim.frmdownload With {.url = strlink}
            frm.ShowDialog()
            Assert.False(frm.DwCancel)
        End Using
        Assert.Equal(Path.Combine(Networkpluslabsim.modroutsim.App_path(), "NetplusLabSim-setup.exe"), Networkpluslabsim.Modsaveconf.DownloadedFileLink)
        Assert.Equal(File.ReadAllBytes(Path.Combine(strrepo, "stubs/UpdateServer/bin/UpdateServer.exe")), File.ReadAllBytes(Networkpluslabsim.Modsaveconf.DownloadedFileLink))
    End Sub

    <Fact>
    Public Sub CancelStopsDownloadAndRemovesFile()
        Networkpluslabsim.Modsaveconf.DownloadedFileLink = ""
        Using server As New StandInServer("newer"), clicker As New Timer With {.Interval = 1000}
            Dim frm As New Networkpluslabsim.frmdownload With {.url = strlink}
            AddHandler clicker.Tick, Sub()
                                         clicker.Stop()
                                         CType(frm.Controls("butcancel"), Button).PerformClick()
                                     End Sub
            clicker.Start()
            frm.ShowDialog()
            Assert.True(frm.DwCancel)
        End Using
        Assert.Equal("", Networkpluslabsim.Modsaveconf.DownloadedFileLink)
        Assert.False(File.Exists(Path.Combine(Networkpluslabsim.modroutsim.App_path(), "NetplusLabSim-setup.exe")))
    End Sub
End Class
