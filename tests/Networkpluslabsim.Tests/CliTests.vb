' The simulator's console, driven by keys that arrive as a user's do: through the window's own
' key handling, with the keys the console sends itself (SendKeys) arriving after them.
Public Class CliTests
    Implements IDisposable

    Private ReadOnly frm As Networkpluslabsim.frmroutsim
    Private ReadOnly txt As TextBox

    ' A fresh database and the simulator window, open and active (Xvfb has no window manager to
    ' make it so, and keys go to the active window), with R1 picked in its device list.
    Public Sub New()
        TestDb.Fresh()
        frm = New Networkpluslabsim.frmroutsim
        frm.Show()
        Idle()
        Activate(frm)
        txt = frm.txtconsole
        Pick("R1")
    End Sub

    ' Picks a device in the window's device list, as a user does.
    Private Sub Pick(ByVal strdev As String)
        Dim cbo As ComboBox = frm.cboDevicelist
        cbo.SelectedIndex = -1
        cbo.SelectedItem = strdev
        Idle()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Close()
        frm.Dispose()
        Idle()
        Deactivate()
    End Sub

    ' Types a line and Enter; returns the console's last line (its prompt).
    Private Function Enter(ByVal line As String) As String
        TypeLine(line)
        Return LastLine()
    End Function

    Private Function LastLine() As String
        Return txt.Text.TrimEnd(vbCr, vbLf).Split({vbCrLf}, StringSplitOptions.None).Last()
    End Function

    <Fact>
    Public Sub ConsoleConfiguresRouter()
        ' Two more interfaces, as a lab's network gives R1, make the configuration a page long.
        Exec("insert into route_ip_def (int_name, ref, rip_index) values ('serial0/0', 1, 3), ('serial0/1', 1, 4)")
        Assert.Equal("R1>", LastLine())
        Assert.Equal("R1#", Enter("enable"))
        Assert.Equal("R1(config)#", Enter("conf t"))
        Assert.Equal("R2(config)#", Enter("hostname R2"))
        Assert.Equal("R2(config-if)#", Enter("interface fastethernet 0/0"))
        Assert.Equal("R2(config-if)#", Enter("ip address 10.0.0.1 255.0.0.0"))
        Assert.Equal("R2(config-if)#", Enter("no shutdown"))
        Assert.Equal("R2(config)#", Enter("exit"))
        Assert.Equal("R2#", Enter("end"))
        Dim before As Integer = txt.TextLength
        Enter("show running-config")
        Assert.EndsWith("--MORE--", txt.Text.TrimEnd())
        While txt.Text.TrimEnd().EndsWith("--MORE--")
            Press(" ")
        End While
        Dim shown As String = txt.Text.Substring(before)
        Assert.Contains("hostname R2", shown)
        Assert.Contains("interface fastethernet0/0" & vbCrLf & " ip address 10.0.0.1 255.0.0.0" & vbCrLf & " no shutdown", shown)
        Assert.Equal("R2#", LastLine())

        ' Help, completion and history.
        Press("+/")
        Assert.Contains("configure           Enter configuration mode", txt.Text)
        Press("c", "o", "n", "f", " ")
        Assert.Equal("R2#configure ", LastLine())
        Press("+/")
        Assert.Contains("Configure from the terminal", txt.Text)
        Assert.Equal("R2(config)#", Enter("t"))
        Assert.Equal("R2(config-if)#", Enter("int fa 0/0"))
        Press("i", "p", " ", "a", "d")
        PressInLoop("{TAB}")
        Assert.Equal("R2(config-if)#ip address ", LastLine())
        For Each ch As Char In "10.0.0.1 "
            Press(ch.ToString())
        Next
        Press("+/")
        Assert.Contains("<A.B.C.D>                               IP subnet mask", txt.Text)
        Assert.Equal("R2(config-if)#", Enter("255.0.0.0"))
        Press("{UP}")
        Assert.Equal("R2(config-if)#ip address 10.0.0.1 255.0.0.0", LastLine())
    End Sub

    ' The switch, clicking into the console before each command as a user does.
    <Fact>
    Public Sub ConsoleConfiguresSwitch()
        Pick("SW1")
        Assert.Equal("SW1>", LastLine())
        For Each line As String() In {({"enable", "SW1#"}), ({"conf t", "SW1(config)#"}), ({"hostname Switch1", "Switch1(config)#"}), ({"end", "Switch1#"}), ({"show running-config", "Switch1#"})}
            Run(txt, "OnClick", EventArgs.Empty)
            Assert.Equal(line(1), Enter(line(0)))
        Next
        Assert.Contains(vbCrLf & "hostname Switch1" & vbCrLf, txt.Text)
    End Sub

    <Fact>
    Public Sub WrongInputGivesConsoleMessages()
        Enter("foo")
        Assert.Contains("R1>foo" & vbCrLf & "Command Not Found" & vbCrLf & "R1>", txt.Text)
        Enter("e")
        Assert.Contains("R1>e" & vbCrLf & "ambigious command" & vbCrLf & "R1>", txt.Text)
        Enter("en")
        Enter("conf t")
        Enter("int fa 0/0")
        Enter("ip address")
        Assert.Contains("R1(config-if)#ip address" & vbCrLf & "incomplete command" & vbCrLf & "R1(config-if)#", txt.Text)
    End Sub

    <Fact>
    Public Sub EnableAsksForTheSecret()
        Enter("enable")
        ' A console some pages long, as a session makes it.
        For i As Integer = 1 To 4
            Enter("show running-config")
        Next
        Enter("conf t")
        Enter("enable secret cisco")
        Enter("exit")
        Assert.Equal("R1>", Enter("disable"))
        Assert.Equal("password:", Enter("enable"))
        Assert.Equal("password:", Enter("cisca"))
        Assert.Contains("wrong Password", txt.Text)
        Assert.Equal("R1#", Enter("cisco"))
        ' Typed letters still show after it.
        Assert.Equal("R1(config)#", Enter("conf t"))
    End Sub

    ' Router commands through the console.
    Private Sub ConfigureR1Interface(ByVal ParamArray lines() As String)
        Pick("R1")
        For Each line As String In {"enable", "conf t", "int fa 0/0"}.Concat(lines).Concat({"end"})
            Enter(line)
        Next
    End Sub

    <Fact>
    Public Sub PingNeedsAnUpInterfaceInTheSameNetwork()
        Exec("insert into pcipv4prop values ('WS1', '10.0.0.2', 'UA', 0, '255.0.0.0', '10.0.0.1', 0, 'UA', 'UA')")
        ConfigureR1Interface("ip address 10.0.0.1 255.0.0.0", "no shutdown")
        Enter("ping 10.0.0.2")
        Assert.Contains("Success rate is 100 percent (5/5)", txt.Text)
        Pick("WS1")
        Assert.Equal("WS1:", LastLine())
        Enter("ping 10.0.0.1")
        Assert.Contains("Reply from 10.0.0.1: bytes=32 time<1ms TTL=255", txt.Text)

        ConfigureR1Interface("shutdown")
        Pick("WS1")
        Dim before As Integer = txt.TextLength
        Enter("ping 10.0.0.1")
        Assert.Contains("Destination is unknown or destination unreachable", txt.Text.Substring(before))
        ConfigureR1Interface("ip address 192.168.1.1 255.255.255.0", "no shutdown")
        Enter("ping 10.0.0.2")
        Assert.Contains("Destination is unknown or destination unreachable", txt.Text.Substring(before))
        Assert.DoesNotContain("Success rate", txt.Text.Substring(before))
    End Sub

    ' Help on a partly typed word lists every command that it begins.
    <Fact>
    Public Sub HelpListsEveryCommandThePrefixBegins()
        Pick("WS1")
        For Each ch As Char In "ipconfig /r"
            Press(ch.ToString())
        Next
        Press("+/")
        Assert.Contains(vbCrLf & "/release ", txt.Text)
        Assert.Contains(vbCrLf & "/renew ", txt.Text)
    End Sub

    ' Selecting the server starts its console login, which takes a user its DHCP server window
    ' saved.
    <Fact>
    Public Sub ServerLoginTakesTheSavedUser()
        Pick("Server1")
        Dim srv As New Networkpluslabsim.frmdhcpserver
        srv.Show()
        srv.txtusername.Text = "admin"
        srv.txtpassword.Text = "cisco"
        srv.butok.PerformClick()
        txt.Focus()
        Assert.Equal("User Name:", Enter(""))
        Assert.Equal("password:", Enter("admin"))
        Assert.Equal("User Name:", Enter("cisca"))
        Assert.Contains("wrong username or password please check", txt.Text)
        ' Another device ends a pending login; selecting the server again starts it anew.
        Pick("R1")
        Assert.Equal("R1#", Enter("enable"))
        Pick("Server1")
        Enter("")
        Enter("admin")
        Assert.Equal("Server1:", Enter("cisco"))
    End Sub
End Class
