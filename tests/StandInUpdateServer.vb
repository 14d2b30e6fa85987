' Test helper: runs the stand-in update server (stubs/update-server.sh newer|same|none) for the
' programs in the test's folder, for at most 60 s, until disposed. The constructor waits for the
' server's first line, which it prints once it answers (the script lets one run at a time).
Public Class StandInUpdateServer
    Implements IDisposable
    Private ReadOnly proc As Process
    Private Shared ReadOnly strrepo As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../.."))

    Public Sub New(ByVal strmode As String)
        Dim strargs As String = String.Join(" ", Path.Combine(strrepo, "stubs/update-server.sh"), strmode, AppDomain.CurrentDomain.BaseDirectory, "60")
        proc = Process.Start(New ProcessStartInfo("bash", strargs) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Assert.StartsWith("update server stand-in", proc.StandardOutput.ReadLine())
    End Sub

    ' The file the stand-in serves as the download.
    Public Shared Function DownloadPath() As String
        Return Path.Combine(strrepo, "stubs/UpdateServer/bin/UpdateServer.exe")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The server ends by itself after 60 s.
        If Not proc.HasExited Then proc.Kill()
        proc.WaitForExit()
        proc.Dispose()
    End Sub
End Class
