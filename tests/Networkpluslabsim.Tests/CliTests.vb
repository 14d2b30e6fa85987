' The simulator's console, driven by keys that arrive as a user's do: through the window's own
' key handling, with the keys the console sends itself (SendKeys) arriving after them.
Public Class CliTests
    Implements IDisposable

    <Runtime.InteropServices.DllImport("libX11")>
    Private Shared Function XChangeProperty(ByVal display As IntPtr, ByVal w As IntPtr, ByVal prop As IntPtr, ByVal type As IntPtr, ByVal format As Integer, ByVal mode As Integer, ByRef data As IntPtr, ByVal n As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("libX11")>
    Private Shared Function XDeleteProperty(ByVal display As IntPtr, ByVal w As IntPtr, ByVal prop As IntPtr) As Integer
    End Function

    Private Shared ReadOnly x11 As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11")
    Private Shared ReadOnly flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
    Private ReadOnly frm As Networkpluslabsim.frmroutsim
    Private ReadOnly txt As TextBox

    ' A fresh database and the simulator window, open and active (Xvfb has no window manager to
    ' make it so, and keys go to the active window), with R1 picked in its device list.
    Public Sub New()
        TestDb.Fresh()
        frm = New Networkpluslabsim.frmroutsim
        frm.Show()
        Idle()
        Dim hwnd As Object = GetType(Form).Assembly.GetType("System.Windows.Forms.Hwnd").GetMethod("ObjectFromHandle").Invoke(Nothing, {frm.Handle})
        XChangeProperty(x11.GetField("DisplayHandle", flags).GetValue(Nothing), x11.GetField("RootWindow", flags).GetValue(Nothing),
                        x11.GetField("_NET_ACTIVE_WINDOW", flags).GetValue(Nothing), New IntPtr(33), 32, 0, hwnd.GetType().GetField("whole_window", flags).GetValue(hwnd), 1)
        txt = frm.Controls.Find("txtconsole", True)(0)
        txt.Focus()
        Idle()
        Pick("R1")
    End Sub

    ' Picks a device in the window's device list, as a user does.
    Private Sub Pick(ByVal strdev As String)
        Dim cbo As ComboBox = frm.Controls.Find("cboDevicelist", True)(0)
        cbo.SelectedIndex = -1
        cbo.SelectedItem = strdev
        Idle()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Close()
        frm.Dispose()
        Idle()
        XDeleteProperty(x11.GetField("DisplayHandle", flags).GetValue(Nothing), x11.GetField("RootWindow", flags).GetValue(Nothing), x11.GetField("_NET_ACTIVE_WINDOW", flags).GetValue(Nothing))
    End Sub

    Private Shared Sub Idle()
        For i As Integer = 1 To 8
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Next
    End Sub

    ' Types each key (SendKeys notation) and lets the console answer it before the next.
    Private Sub Keys(ByVal ParamArray keys() As String)
        For Each strkey As String In keys
            SendKeys.Send(strkey)
            Idle()
        Next
    End Sub

    ' Types a line and Enter; returns the console's last line (its prompt).
    Private Function Run(ByVal line As String) As String
        For Each ch As Char In line
            Keys(If("+^%~(){}[]".Contains(ch), "{" & ch & "}", ch.ToString()))
        Next
        Keys("{ENTER}")
        Return LastLine()
    End Function

    Private Function LastLine() As String
        Return txt.Text.TrimEnd(vbCr, vbLf).Split({vbCrLf}, StringSplitOptions.None).Last()
    End Function

    ' Runs SQL on the program's database (its OleDb stand-in).
    Private Shared Sub Sql(ByVal strsql As String)
        Dim con As Object = Networkpluslabsim.modroutsim.con
        Dim cmd As Object = Activator.CreateInstance(con.GetType().Assembly.GetType("System.Data.OleDb.OleDbCommand"), strsql, con)
        cmd.ExecuteNonQuery()
    End Sub

    <Fact>
    Public Sub ConsoleConfiguresRouter()
        ' Two more interfaces, as a lab's network gives R1, make the configuration a page long.
        Sql("insert into route_ip_def (int_name, ref, rip_index) values ('serial0/0', 1, 3), ('serial0/1', 1, 4)")
        Assert.Equal("R1>", LastLine())
        Assert.Equal("R1#", Run("enable"))
        Assert.Equal("R1(config)#", Run("conf t"))
        Assert.Equal("R2(config)#", Run("hostname R2"))
        Assert.Equal("R2(config-if)#", Run("interface fastethernet 0/0"))
        Assert.Equal("R2(config-if)#", Run("ip address 10.0.0.1 255.0.0.0"))
        Assert.Equal("R2(config-if)#", Run("no shutdown"))
        Assert.Equal("R2(config)#", Run("exit"))
        Assert.Equal("R2#", Run("end"))
        Dim before As Integer = txt.TextLength
        Run("show running-config")
        Assert.EndsWith("--MORE--", txt.Text.TrimEnd())
        While txt.Text.TrimEnd().EndsWith("--MORE--")
            Keys(" ")
        End While
        Dim shown As String = txt.Text.Substring(before)
        Assert.Contains("hostname R2", shown)
        Assert.Contains("interface fastethernet0/0" & vbCrLf & " ip address 10.0.0.1 255.0.0.0" & vbCrLf & " no shutdown", shown)
        Assert.Equal("R2#", LastLine())

        ' Help, completion and history.
        Keys("+/")
        Assert.Contains("configure           Enter configuration mode", txt.Text)
        Keys("c", "o", "n", "f", " ")
        Assert.Equal("R2#configure ", LastLine())
        Keys("+/")
        Assert.Contains("Configure from the terminal", txt.Text)
        Assert.Equal("R2(config)#", Run("t"))
        Assert.Equal("R2(config-if)#", Run("int fa 0/0"))
        For Each ch As Char In "ip address 10.0.0.1 "
            Keys(ch.ToString())
        Next
        Keys("+/")
        Assert.Contains("<A.B.C.D>                               IP subnet mask", txt.Text)
        Assert.Equal("R2(config-if)#", Run("255.0.0.0"))
        Keys("{UP}")
        Assert.Equal("R2(config-if)#ip address 10.0.0.1 255.0.0.0", LastLine())
    End Sub

    <Fact>
    Public Sub WrongInputGivesConsoleMessages()
        Run("foo")
        Assert.Contains("R1>foo" & vbCrLf & "Command Not Found" & vbCrLf & "R1>", txt.Text)
        Run("e")
        Assert.Contains("R1>e" & vbCrLf & "ambigious command" & vbCrLf & "R1>", txt.Text)
        Run("en")
        Run("conf t")
        Run("int fa 0/0")
        Run("ip address")
        Assert.Contains("R1(config-if)#ip address" & vbCrLf & "incomplete command" & vbCrLf & "R1(config-if)#", txt.Text)
    End Sub

    <Fact>
    Public Sub EnableAsksForTheSecret()
        Run("enable")
        Run("conf t")
        Run("enable secret cisco")
        Run("exit")
        Assert.Equal("R1>", Run("disable"))
        Assert.Equal("password:", Run("enable"))
        Assert.Equal("password:", Run("cisca"))
        Assert.Contains("wrong Password", txt.Text)
        Assert.Equal("R1#", Run("cisco"))
    End Sub

    ' Router commands through the console; the workstation's address as its properties window
    ' saves it.
    Private Sub SetUp(ByVal ParamArray lines() As String)
        Pick("R1")
        For Each line As String In {"enable", "conf t", "int fa 0/0"}.Concat(lines).Concat({"end"})
            Run(line)
        Next
    End Sub

    <Fact>
    Public Sub PingNeedsAnUpInterfaceInTheSameNetwork()
        Sql("insert into pcipv4prop values ('WS1', '10.0.0.2', 'UA', 0, '255.0.0.0', '10.0.0.1', 0, 'UA', 'UA')")
        SetUp("ip address 10.0.0.1 255.0.0.0", "no shutdown")
        Run("ping 10.0.0.2")
        Assert.Contains("Success rate is 100 percent (5/5)", txt.Text)
        Pick("WS1")
        Assert.Equal("WS1:", LastLine())
        Run("ping 10.0.0.1")
        Assert.Contains("Reply from 10.0.0.1: bytes=32 time<1ms TTL=255", txt.Text)

        SetUp("shutdown")
        Pick("WS1")
        Dim before As Integer = txt.TextLength
        Run("ping 10.0.0.1")
        Assert.Contains("Destination is unknown or destination unreachable", txt.Text.Substring(before))
        SetUp("ip address 192.168.1.1 255.255.255.0", "no shutdown")
        Run("ping 10.0.0.2")
        Assert.Contains("Destination is unknown or destination unreachable", txt.Text.Substring(before))
        Assert.DoesNotContain("Success rate", txt.Text.Substring(before))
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
        Assert.Equal("User Name:", Run(""))
        Assert.Equal("password:", Run("admin"))
        Assert.Equal("User Name:", Run("cisca"))
        Assert.Contains("wrong username or password please check", txt.Text)
        ' Another device ends a pending login; selecting the server again starts it anew.
        Pick("R1")
        Assert.Equal("R1#", Run("enable"))
        Pick("Server1")
        Run("")
        Run("admin")
        Assert.Equal("Server1:", Run("cisco"))
    End Sub
End Class
