<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class LauncherTests
    ' The start: the splash asks the licence check, whose stand-in refuses, so the program exits
    ' (a database or query error would instead wait on the "Registration dll error" box).
    <Fact>
    Public Sub SplashExitsOnTheRefusal()
        File.Delete(Path.Combine(App_path(), "ProductInfo.mdb"))
        Using proc As Process = Process.Start(Path.Combine(App_path(), "MiveMex.exe"))
            Dim blnexited As Boolean = proc.WaitForExit(30000)
            If Not blnexited Then proc.Kill()
            Assert.True(blnexited)
            Assert.Equal(0, proc.ExitCode)
        End Using
    End Sub

    ' Behind the licence: the single-user screen's Next opens the chooser; with "Lab Simulator"
    ' its Next starts the simulator beside the launcher with "labsimdemo" and waits for it. A
    ' simulator that can't load (say, its DLLs not found) ends within a second; this one must run.
    <Fact>
    Public Sub LabSimulatorStartsTheSimulator()
        Dim chooser As frmexnetsim = OpenChooser()
        chooser.rdonetsim.Checked = True
        Dim strcmdline As String = ""
        Dim blnrunning As Boolean = False
        Dim watcher As New Threading.Thread(Sub() strcmdline = KillSimulator(blnrunning))
        watcher.Start()
        chooser.butnext.PerformClick()
        watcher.Join()
        Assert.Contains("Networkpluslabsim-demo.exe" & vbNullChar & "labsimdemo", strcmdline)
        Assert.True(blnrunning, "the simulator ended on its own")
        Assert.True(chooser.Visible)
        chooser.Dispose()
    End Sub

    ' With "Exam Simulator" the chooser's Next opens the mode window with its report option shown.
    <Fact>
    Public Sub ExamSimulatorOpensTheModeWindow()
        Dim chooser As frmexnetsim = OpenChooser()
        chooser.rdoexsim.Checked = True
        chooser.butnext.PerformClick()
        Dim mode As frmmode = Application.OpenForms.OfType(Of frmmode)().Single()
        Assert.True(mode.rdoprevreport.Visible)
        Assert.True(chooser.IsDisposed)
        mode.Dispose()
    End Sub

    ' Back on the chooser returns to the single-user screen.
    <Fact>
    Public Sub BackReturnsToTheSingleUserScreen()
        Dim chooser As frmexnetsim = OpenChooser()
        chooser.butback.PerformClick()
        Dim frmuser As frmsingleuser = Application.OpenForms.OfType(Of frmsingleuser)().Single()
        Assert.True(frmuser.Visible)
        Assert.True(chooser.IsDisposed)
        frmuser.Dispose()
    End Sub

    Private Shared Function OpenChooser() As frmexnetsim
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            frm.Dispose()
        Next
        Dim frmuser As New frmsingleuser
        frmuser.Show()
        frmuser.butnext.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of frmexnetsim)().Single()
    End Function

    ' Waits for the simulator's process (a child of this test's process), sees whether it still
    ' runs 5 seconds later, kills it and gives its command line (arguments split by NUL), or "" if
    ' it did not start within 30 seconds.
    Private Shared Function KillSimulator(ByRef blnrunning As Boolean) As String
        Dim strparent As String = "PPid:" & vbTab & Process.GetCurrentProcess().Id & vbLf
        Dim dtend As Date = Now.AddSeconds(30)
        Do While Now < dtend
            For Each strdir As String In Directory.GetDirectories("/proc")
                Dim intpid As Integer
                If Not Integer.TryParse(Path.GetFileName(strdir), intpid) Then Continue For
                Dim strcmd As String
                Try
                    If Not File.ReadAllText(strdir & "/status").Contains(strparent) Then Continue For
                    strcmd = File.ReadAllText(strdir & "/cmdline")
                Catch ex As Exception
                    Continue For
                End Try
                If strcmd.Contains("Networkpluslabsim-demo.exe") Then
                    Dim proc As Process = Process.GetProcessById(intpid)
                    blnrunning = Not proc.WaitForExit(5000)
                    If blnrunning Then proc.Kill()
                    Return strcmd
                End If
            Next
            Threading.Thread.Sleep(100)
        Loop
        Return ""
    End Function
End Class
