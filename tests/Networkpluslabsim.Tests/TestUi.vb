' Test helper: works the program's windows as a user does: clicks, keys and dialogs, reaching
' private members by name.
Public Module TestUi
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static

    ' A member of an object (control, field) by name, whatever its access.
    Public Function Member(ByVal obj As Object, ByVal name As String) As Object
        Dim prop = obj.GetType().GetProperty(name, Flags)
        If prop IsNot Nothing Then Return prop.GetValue(obj)
        Return obj.GetType().GetField(name, Flags).GetValue(obj)
    End Function

    ' Calls an object's own handler or procedure by name, whatever its access.
    Public Function Run(ByVal obj As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(name, Flags).Invoke(obj, args)
    End Function

    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    ' The window that a menu item of the main window opens.
    Public Function OpenFromMenu(Of T As Form)(ByVal strmenu As String) As T
        CType(Member(New frmnetsimmain, strmenu), ToolStripMenuItem).PerformClick()
        Return OpenForm(Of T)()
    End Function

    ' A left click at x, y on the simulator's network diagram.
    Public Sub ClickDiagram(ByVal sim As frmroutsim, ByVal x As Integer, ByVal y As Integer)
        Run(sim.NetworkDiagramPicture, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    ' Does the test's action on a dialog (by its Name or its type's name) once it is shown (the
    ' dialog's modal loop runs the timer), then closes it if the action left it open.
    Public Function OnDialog(ByVal name As String, ByVal action As Action(Of Form)) As Timer
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim dlg = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) (f.Name = name Or f.GetType().Name = name) AndAlso f.Visible)
                                 If dlg IsNot Nothing Then
                                     tmr.Stop()
                                     action(dlg)
                                     If Not dlg.IsDisposed Then dlg.Close()
                                 End If
                             End Sub
        tmr.Start()
        Return tmr
    End Function

    Public Sub Idle()
        For i As Integer = 1 To 8
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Next
    End Sub

    ' Types each key (SendKeys notation) and lets the window answer it before the next.
    Public Sub Press(ByVal ParamArray keys() As String)
        For Each strkey As String In keys
            SendKeys.Send(strkey)
            Idle()
        Next
    End Sub

    ' Presses a key in a message loop as Application.Run runs it, which gives the window its dialog
    ' keys first (Tab moves the focus unless the box takes Tab); Idle's DoEvents does not.
    Public Sub PressInLoop(ByVal strkey As String)
        Dim ctx As New ApplicationContext
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 tmr.Stop()
                                 ctx.ExitThread()
                             End Sub
        SendKeys.Send(strkey)
        tmr.Start()
        Application.Run(ctx)
        Idle()
    End Sub

    ' Types lines, each key by key and Enter.
    Public Sub TypeLine(ByVal ParamArray lines() As String)
        For Each line As String In lines
            For Each ch As Char In line
                Press(If("+^%~(){}[]".Contains(ch), "{" & ch & "}", ch.ToString()))
            Next
            Press("{ENTER}")
        Next
    End Sub

    <Runtime.InteropServices.DllImport("libX11")>
    Private Function XChangeProperty(ByVal display As IntPtr, ByVal w As IntPtr, ByVal prop As IntPtr, ByVal type As IntPtr, ByVal format As Integer, ByVal mode As Integer, ByRef data As IntPtr, ByVal n As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("libX11")>
    Private Function XDeleteProperty(ByVal display As IntPtr, ByVal w As IntPtr, ByVal prop As IntPtr) As Integer
    End Function

    Private ReadOnly x11 As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11")

    ' Makes the simulator the active window, as clicking it does (Xvfb has no window manager to
    ' make it so, and keys go to the active window), with its Activated handling; keys then go to
    ' its console.
    Public Sub Activate(ByVal sim As frmroutsim)
        Dim hwnd As Object = GetType(Form).Assembly.GetType("System.Windows.Forms.Hwnd").GetMethod("ObjectFromHandle").Invoke(Nothing, {sim.Handle})
        XChangeProperty(x11.GetField("DisplayHandle", Flags).GetValue(Nothing), x11.GetField("RootWindow", Flags).GetValue(Nothing),
                        x11.GetField("_NET_ACTIVE_WINDOW", Flags).GetValue(Nothing), New IntPtr(33), 32, 0, hwnd.GetType().GetField("whole_window", Flags).GetValue(hwnd), 1)
        Run(sim, "OnActivated", EventArgs.Empty)
        sim.txtconsole.Focus()
        Idle()
    End Sub

    ' No window is the active one any more.
    Public Sub Deactivate()
        XDeleteProperty(x11.GetField("DisplayHandle", Flags).GetValue(Nothing), x11.GetField("RootWindow", Flags).GetValue(Nothing), x11.GetField("_NET_ACTIVE_WINDOW", Flags).GetValue(Nothing))
    End Sub
End Module
