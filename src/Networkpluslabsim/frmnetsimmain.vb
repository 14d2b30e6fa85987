Imports DllManualSettings
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Common
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms
Imports System.IO
Imports System.Data.OleDb
Imports System.Management
Imports System.Xml
Imports System.Net

Partial Public Class frmnetsimmain
  

    ''' <summary>
    ''' Shown modally, so the main window takes no input until the about window closes; each click
    ''' makes a new instance.
    ''' </summary>
    Private Sub mnuabout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuabout.Click
        Dim frm As New frmabout()
        frm.ShowDialog()
    End Sub
  

    ''' <summary>
    ''' Runs on every close of the main window, and the window bounds are saved first whatever
    ''' follows. A user close, from the title bar, mnuexit or butexit, goes through only when
    ''' from_exlabs, mnulabmanual and blnisfrunning are all False and the netwdes.txt marker is
    ''' absent; otherwise it is cancelled with a message. Closes for any other reason, such as
    ''' Application.Exit or shutdown, skip the check.
    ''' </summary>
    Private Sub frmnetsimmain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim boolcancel As Boolean = e.Cancel
        saveform_settingstoregistry()
        ' frm_load_labs is cleared before the check, so it ends up False even when the close is
        ' then cancelled.
        frm_load_labs = False
        Dim blnvailfile As Boolean = check_netdesfileexists()
        If e.CloseReason = CloseReason.UserClosing Then
            If from_exlabs = False And mnulabmanual = False And blnisfrunning = False And blnvailfile = False Then
                ' Every check passed: the form is disposed and Application.Exit ends the whole
                ' program, not just this window.
                boolcancel = False
                Dispose()
                Application.Exit()
            Else
                MsgBox("Please close all the opened windows before exiting the main window")
                ' Setting e.Cancel keeps the window open; the user has to close the other windows
                ' and try again.
                boolcancel = True
                e.Cancel = boolcancel
            End If
        End If
    End Sub
    ''' <summary>
    ''' Slideshow data filled together in procload_images, so images(i) and imagenames(i) describe
    ''' the same slide; index is the slide Timer1 shows on its next tick.
    ''' </summary>
    Dim images As New List(Of Image)
    Dim imagenames As New List(Of String)
    Dim index As Integer

    ''' <summary>
    ''' Feature lines for the two text labels, five slots each. Load puts slot 0 of each on screen
    ''' directly, and Timer2 appends slots 1 to 4. strmainfeatures fills only slots 0 to 2, so its
    ''' slots 3 and 4 stay Nothing.
    ''' </summary>
    Dim strmainfeatures(4) As String
    Dim strmainfeatures1(4) As String
   
    ''' <summary>
    ''' The next slot Timer2 appends; it starts at 1 because slot 0 is already shown.
    ''' </summary>
    Dim inttxtcnt As Integer

    ''' <summary>
    ''' A StatusBar built in code by CreateMyStatusBar; the menu hover handlers show it with a hint
    ''' in panel1 and other handlers hide it again.
    ''' </summary>
    Dim statusBar1 As New StatusBar
    Dim panel1 As New StatusBarPanel
    Dim panel2 As New StatusBarPanel

    ''' <summary>
    ''' Start-up order: settings, marker cleanup, first slide, status bar, database reset, slideshow
    ''' and feature text. The update on con needs that connection already open when this form loads.
    ''' </summary>
    Private Sub frmnetsimmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objsavesetting As New ClsSettings

        objsavesetting.ChangeSettings()

        ' Deleting a netwdes.txt left by an earlier run keeps it from blocking the simulator, the
        ' networking essentials manual and closing this window, all of which refuse while it
        ' exists.
        condto_checkfornetdes()

        ' Shows the first slide at once; Timer1's first tick comes after 3.8 seconds and shows
        ' slide 0 again, since index starts at 0.
        PictureBox2.Load(modroutsim.App_path() & "/" & "LabManual.jpg")
        CreateMyStatusBar()
        statusBar1.Visible = False
        ' Every row of Lab_Exercises gets lab_reset set false at each start.
        Dim command2 As New OleDbCommand("update Lab_Exercises set lab_reset=no ", con)
        command2.ExecuteNonQuery()
        procload_images()
       
        procload_text()
        lblmainfeatures1.Text = "---> Lab exercises -currently 60+ labs are included with scenario type labs for NAT, OSPF, EIGRP, Access Lists, and others."
        lblrecentupdates1.Text = "---> Saving and reloading half compleated labs."

        ' Slot 0 is already on the labels, so Timer2 starts at slot 1 and appends one line every 6
        ' seconds.
        inttxtcnt = 1
        Timer2.Interval = 6000
        Timer2.Start()
    End Sub
    ''' <summary>
    ''' The folder is the executable path cut at its last directory separator, e.g. C:\Sim\lab.exe
    ''' gives C:\Sim. Image.FromFile throws if any of the three files is missing, which stops Load.
    ''' </summary>
    Private Sub procload_images()
        Dim assemblypath As String = Application.ExecutablePath
        Dim path As String = assemblypath.Substring(0, assemblypath.LastIndexOf(IO.Path.DirectorySeparatorChar))

        images.Add(Image.FromFile(path & "/LabManual.jpg"))
        images.Add(Image.FromFile(path & "/LabSimulatorScreen.jpg"))
        images.Add(Image.FromFile(path & "/NetworkEssentialsManual.jpg"))
        imagenames.Add("Lab Manual")
        imagenames.Add("Lab Simulator Screen")
        imagenames.Add("Network Essentials Manual")
        

        ' The slide changes every 3.8 seconds; Btn1 to Btn3 stop and restart this timer.
        Timer1.Interval = 3800
        Timer1.Start()
    End Sub
    Private Sub procload_text()
        strmainfeatures(0) = "Lab exercises -currently 60+ labs are included with scenario type labs for NAT, OSPF, EIGRP, Access Lists, and others."
        strmainfeatures(1) = "Workstation, Server, Access Point, Router and Switch (IOS) network simulator."
        strmainfeatures(2) = "Configure Wireless Access Point, DHCP Server, and Switches."
       
        strmainfeatures1(0) = "Saving and reloading half compleated labs."
        strmainfeatures1(1) = "Reseting individual and all labs to default."
        strmainfeatures1(2) = "Marking not attempted , not compleated and compleated labs in different color for easy identification."
        strmainfeatures1(3) = "Bookmarking individual labs."
        strmainfeatures1(4) = "Bookmaring all labs under selected section."
    End Sub
    ''' <summary>
    ''' panel1 springs to fill the bar's width and is owner-drawn, so DrawCustomStatusBarPanel
    ''' paints its text on each redraw rather than the StatusBar itself.
    ''' </summary>
    Private Sub CreateMyStatusBar()

        panel1.BorderStyle = StatusBarPanelBorderStyle.Sunken
        panel1.Text = "Ready..."
        panel1.AutoSize = StatusBarPanelAutoSize.Spring

        panel2.BorderStyle = StatusBarPanelBorderStyle.Raised
        panel2.ToolTipText = "Started: " & System.DateTime.Now.ToShortTimeString()
        panel2.Text = System.DateTime.Today.ToLongDateString()
        panel2.AutoSize = StatusBarPanelAutoSize.Contents

        statusBar1.ShowPanels = True

        statusBar1.Panels.Add(panel1)
        statusBar1.Panels.Item(0).Style = StatusBarPanelStyle.OwnerDraw

        ' An OwnerDraw panel raises DrawItem for its painting; without this handler panel1 would
        ' show nothing.
        AddHandler statusBar1.DrawItem, AddressOf DrawCustomStatusBarPanel
        Controls.Add(statusBar1)

    End Sub

    ''' <summary>
    ''' Fills the panel's bounds pink, then draws the panel's text in the bar's font, vertically
    ''' centred and left-aligned within the same rectangle.
    ''' </summary>
    Private Sub DrawCustomStatusBarPanel(ByVal sender As Object, ByVal e As StatusBarDrawItemEventArgs)
        e.Graphics.FillRectangle(Brushes.Pink, e.Bounds)

        Dim sft As New StringFormat
        sft.LineAlignment = StringAlignment.Center
        sft.Alignment = StringAlignment.Near

        e.Graphics.DrawString(e.Panel.Text, statusBar1.Font, Brushes.Black, _
                                                New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height), _
                                                sft)

    End Sub
    ''' <summary>
    ''' Uses the same path as check_netdesfileexists and create_netdesfile; the three have to agree
    ''' on it or the marker would be missed.
    ''' </summary>
    Private Sub condto_checkfornetdes()
        Dim strfnet As String = modroutsim.App_path() & "\" & "labs\netwdes.txt"
        If File.Exists(strfnet) Then
            File.Delete(strfnet)
        End If

    End Sub
    ''' <summary>
    ''' Reads what saveform_settingstoregistry stored with SaveSetting under
    ''' Networkpluslabsim\frmnetsimmain. Max 2 maximizes the window and Max 1 leaves it as it is;
    ''' any other value, such as 0 after a normal close, applies Left, Top, Width and Height when at
    ''' least one of them was stored. With no Max stored nothing changes. VB converts the stored
    ''' strings to numbers in the comparisons and assignments.
    ''' </summary>
    Private Sub proctorestore_formsettings()
        Dim reg_left, reg_top, reg_width, reg_height, reg_max As String

        reg_left = GetSetting("Networkpluslabsim", "frmnetsimmain", "Left", "")
        reg_top = GetSetting("Networkpluslabsim", "frmnetsimmain", "Top", "")
        reg_width = GetSetting("Networkpluslabsim", "frmnetsimmain", "Width", "")
        reg_height = GetSetting("Networkpluslabsim", "frmnetsimmain", "Height", "")
        reg_max = GetSetting("Networkpluslabsim", "frmnetsimmain", "Max", "")
        If reg_max <> "" Then
            If reg_max = 2 Then
                Me.WindowState = FormWindowState.Maximized
            ElseIf Not reg_max = 1 Then
                If Not (reg_left = "" And reg_top = "" And reg_width = "" And reg_height = "") Then
                    Me.Left = reg_left
                    Me.Top = reg_top
                    Me.Width = reg_width
                    Me.Height = reg_height
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Called first in FormClosing. A maximized window stores only Max=2 and keeps the earlier
    ''' bounds on record; a normal one stores its bounds and Max=0; a minimized window stores
    ''' nothing, so the previous values stay.
    ''' </summary>
    Private Sub saveform_settingstoregistry()
        If Me.WindowState = FormWindowState.Maximized Then
            SaveSetting("Networkpluslabsim", "frmnetsimmain", "Max", 2)
        Else
            If Me.WindowState = FormWindowState.Normal Then
                SaveSetting("Networkpluslabsim", "frmnetsimmain", "Left", Me.Left)
                SaveSetting("Networkpluslabsim", "frmnetsimmain", "Top", Me.Top)
                SaveSetting("Networkpluslabsim", "frmnetsimmain", "Width", Me.Width)
                SaveSetting("Networkpluslabsim", "frmnetsimmain", "Height", Me.Height)
                SaveSetting("Networkpluslabsim", "frmnetsimmain", "Max", 0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The help file is looked up beside the executable; mnucontents_Click on the popup menu opens
    ''' the same table of contents.
    ''' </summary>
    Private Sub mnucont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnucont.Click
        Dim fnamepath As String = My.Application.Info.DirectoryPath & "\" & "labsimhelp.chm"
        Help.ShowHelp(Me.ParentForm, fnamepath, HelpNavigator.TableOfContents)
    End Sub

    ''' <summary>
    ''' Opens the licence agreement topic of the same help file; mnudisclaimer_Click does the same
    ''' from the popup menu.
    ''' </summary>
    Private Sub mnudiscl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnudiscl.Click
        Dim fnamepath As String = My.Application.Info.DirectoryPath & "\" & "labsimhelp.chm"
        Help.ShowHelp(Me.ParentForm, fnamepath, HelpNavigator.Topic, "software_license_agreement.htm")
    End Sub

    ''' <summary>
    ''' Modal, like the about window; the register window only shows instructions and closes itself.
    ''' </summary>
    Private Sub mnureg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnureg.Click
        Dim frm = New frmhelpregister()
        frm.ShowDialog()
    End Sub



    ''' <summary>
    ''' The simulator opens only while no netwdes.txt marker exists and blnisfrunning is False. The
    ''' main window is hidden rather than closed, so its fields and timers stay as they were.
    ''' </summary>
    Private Sub mnunetsim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnunetsim.Click

        Dim blnvailfile As Boolean = check_netdesfileexists()
        If blnvailfile = False And modroutsim.blnisfrunning = False Then
            Dim frmnets = New frmroutsim()
            frmnets.Show()
            Me.Hide()
        Else
            MsgBox("Close any other opened windows to run the simulator")

        End If


    End Sub
    ''' <summary>
    ''' Opens a manual once a reader is found in the registry. It first looks for one reader key
    ''' under HKLM\Software whose version subkeys carry InstallPath; failing that it asks
    ''' checkforadobereader about a second key, and only when both fail does it offer the download
    ''' page. strfname picks the window: netess opens the networking essentials window beside this
    ''' one and sets blnisfrunning; labex opens frmlabs, sets mnulabmanual and hides this window.
    ''' Any other value opens nothing.
    ''' </summary>
    Private Sub checkforadobereader_toopenthemanual(ByVal strfname As String)
        Dim regkey As Microsoft.Win32.RegistryKey
        Dim regkey1 As Microsoft.Win32.RegistryKey
        Dim regkey2 As Microsoft.Win32.RegistryKey
        Dim userdirectory As String
        Dim acrobat_installed As Boolean = False


        ' OpenSubKey gives Nothing for a missing key, so each level is checked before it is used.
        Dim swkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software")
        regkey2 = swkey.OpenSubKey("Adobe")
        If Not regkey2 Is Nothing Then
            regkey1 = regkey2.OpenSubKey("Acrobat Reader")
            If Not regkey1 Is Nothing Then
                ' Any one version subkey with an InstallPath key marks the reader as found; the
                ' loop still visits the rest.
                For Each subkey As String In regkey1.GetSubKeyNames
                    regkey = regkey1.OpenSubKey(subkey & "\InstallPath", False)
                    If Not regkey Is Nothing Then
                        userdirectory = regkey.GetValue("")
                        acrobat_installed = True
                        regkey.Close()
                    End If
                Next
                regkey1.Close()
            Else
                acrobat_installed = False
            End If
            regkey2.Close()
        Else
            acrobat_installed = False
        End If
        swkey.Close()

        ' The flags are set before the windows are shown, so the buttons, menus and FormClosing
        ' refuse a second copy while one is open.
        If acrobat_installed Then
            If strfname = "netess" Then
                blnisfrunning = True
                Dim frmnetess = New frmnetworkess
                frmnetess.Show()
            ElseIf strfname = "labex" Then
                mnulabmanual = True

                Dim frmlab = New frmlabs()
                frmlab.Show()
                Me.Hide()
            End If

        Else
            ' Fallback to the second registry key. A Yes answer opens the download page through a
            ' new explorer.exe process, and no manual is opened in that case.
            If Not checkforadobereader() Then
                MsgBox("Acrobat Reader is not installed")
                If MsgBox("Do you want to install?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Shell("explorer.exe http://get.adobe.com/reader/", AppWinStyle.NormalFocus)
                End If
            Else
                If strfname = "netess" Then
                    blnisfrunning = True
                    Dim frmnetess = New frmnetworkess
                    frmnetess.Show()
                ElseIf strfname = "labex" Then
                    mnulabmanual = True

                    Dim frmlab = New frmlabs()
                    frmlab.Show()
                    Me.Hide()
                End If

            End If
        End If





    End Sub
    ''' <summary>
    ''' Same registry walk as above under the second key name. It returns True if any version subkey
    ''' there has an InstallPath key, and False when the vendor key, the product key or every
    ''' InstallPath is missing.
    ''' </summary>
    Private Function checkforadobereader() As Boolean
        Dim regkey As Microsoft.Win32.RegistryKey
        Dim regkey1 As Microsoft.Win32.RegistryKey
        Dim regkey2 As Microsoft.Win32.RegistryKey
        Dim userdirectory As String
        Dim acrobat_installed As Boolean = False
        checkforadobereader = False
        Dim swkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software")
        regkey2 = swkey.OpenSubKey("Adobe")
        If Not regkey2 Is Nothing Then
            regkey1 = regkey2.OpenSubKey("Adobe Acrobat")
            If Not regkey1 Is Nothing Then
                For Each subkey As String In regkey1.GetSubKeyNames
                    regkey = regkey1.OpenSubKey(subkey & "\InstallPath", False)
                    If Not regkey Is Nothing Then
                        userdirectory = regkey.GetValue("")
                        acrobat_installed = True
                        regkey.Close()
                    End If
                Next
                regkey1.Close()
            Else
                acrobat_installed = False
            End If
            regkey2.Close()
        Else
            acrobat_installed = False
        End If
        swkey.Close()

        If acrobat_installed Then
            checkforadobereader = True
        Else
            checkforadobereader = False
        End If


    End Function


    Private Sub mnunetdes_Click(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' The networking essentials manual is refused while the netwdes.txt marker exists or
    ''' blnisfrunning is set; butnetworkess_Click applies the same test.
    ''' </summary>
    Private Sub mnunetess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnunetess.Click
        Dim blnvailfile As Boolean = check_netdesfileexists()
        If blnvailfile = False And blnisfrunning = False Then
            checkforadobereader_toopenthemanual("netess")

        Else
            MsgBox("Already opened or close any other open windows to run Networking essential lab manual")

        End If

    End Sub

    ''' <summary>
    ''' Menu headers hide the hint bar, while each item's own hover handler shows it with its text,
    ''' so moving back to a header clears a stale hint.
    ''' </summary>
    Private Sub mnusim_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnusim.MouseHover
        statusBar1.Visible = False
    End Sub

    Private Sub mnuhelp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuhelp.MouseHover
        statusBar1.Visible = False
    End Sub

    Private Sub mnunetworkess_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnunetworkess.MouseHover
        statusBar1.Visible = False
    End Sub

    Private Sub mnunetsimdes_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)

        statusBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Showing the bar and setting panel1's text go together; DrawCustomStatusBarPanel paints the
    ''' new text.
    ''' </summary>
    Private Sub mnunetsim_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnunetsim.MouseHover
        statusBar1.Visible = True
        panel1.Text = "Opens a Lab Simulator window, which may consist of a network of routers and switches and workstations. Several labs are also available"
    End Sub

    Private Sub mnunetdes_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)

        statusBar1.Visible = True
        panel1.Text = "Opens Network Designer window wherein you can design your own network consisting of routers,switches, work stations and AccessPoint "
    End Sub
  
   
    Private Sub mnulabmanual1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnulabmanual1.MouseHover
        statusBar1.Visible = False
    End Sub


    ''' <summary>
    ''' Unlike the simulator and the networking essentials manual, the lab manual does not check the
    ''' netwdes.txt marker; it is refused only while mnulabmanual or blnisfrunning is set.
    ''' </summary>
    Private Sub mnulabex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnulabex.Click


        If mnulabmanual = False And blnisfrunning = False Then
            checkforadobereader_toopenthemanual("labex")

        Else
            MsgBox("Already opened or close any othe open windows to run Lab Workout Manual")

        End If

    End Sub

    Private Sub mnulabex_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnulabex.MouseHover
        statusBar1.Visible = True
        panel1.Text = "Opens Lab Manual. You will find several pre-defined labs for hands-on practice."
    End Sub

  

    Private Sub mnunetess_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnunetess.MouseHover
        statusBar1.Visible = True
        panel1.Text = "Opens networking essentials manual. It consists of important information useful for beginners."
    End Sub

    Private Sub mnucont_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnucont.MouseHover
        statusBar1.Visible = True
        panel1.Text = "Contents"
    End Sub

    Private Sub mnudiscl_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnudiscl.MouseHover
        statusBar1.Visible = True
        panel1.Text = "Disclaimer"
    End Sub

    Private Sub mnureg_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnureg.MouseHover
        statusBar1.Visible = True
        panel1.Text = "Register"
    End Sub

    Private Sub mnuabout_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuabout.MouseHover
        statusBar1.Visible = True
        panel1.Text = "Displays the about window"
   
    End Sub

  
    ''' <summary>
    ''' Any click or move on the form's own surface hides the hint; mouse events over child controls
    ''' do not reach these handlers.
    ''' </summary>
    Private Sub frmnetsimmain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        statusBar1.Visible = False
    End Sub

    Private Sub frmnetsimmain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        statusBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Goes through FormClosing like the title-bar close, so the same open-window checks apply;
    ''' butexit does the same.
    ''' </summary>
    Private Sub mnuexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        Me.Close()
    End Sub
    Private Sub mnuexit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuexit.MouseHover
        statusBar1.Visible = True
        panel1.Text = "Exits the application"
    End Sub

    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same test and path as mnulabex_Click.
    ''' </summary>
    Private Sub butlabworkout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butlabworkout.Click
        If mnulabmanual = False And blnisfrunning = False Then
            checkforadobereader_toopenthemanual("labex")

        Else
            MsgBox("Already opened or close any othe open windows to run Lab Workout Manual")

        End If


    End Sub


    ''' <summary>
    ''' Same test and path as mnunetsim_Click.
    ''' </summary>
    Private Sub butlabsimulator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butlabsimulator.Click
        Dim blnvailfile As Boolean = check_netdesfileexists()
        If blnvailfile = False And blnisfrunning = False Then
            Dim frmnets = New frmroutsim()
            frmnets.Show()
            Me.Hide()
        Else
            MsgBox("Close any other opened windows to run the simulator")

        End If
    End Sub

    Private Sub butnetworkdes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' The marker is labs\netwdes.txt under the application folder; its existence alone blocks the
    ''' simulator, the networking essentials manual and closing the main window, and its contents
    ''' are never read.
    ''' </summary>
    Private Function check_netdesfileexists() As Boolean
        Dim strfnet As String = modroutsim.App_path() & "\" & "labs\netwdes.txt"
        check_netdesfileexists = False
        If File.Exists(strfnet) Then
            check_netdesfileexists = True

        Else
            check_netdesfileexists = False

        End If

    End Function
    ''' <summary>
    ''' Makes an empty marker only if none exists and leaves an existing one untouched; the stream
    ''' from File.Create is closed at once so the file is not held open.
    ''' </summary>
    Private Sub create_netdesfile()
        Dim strfnet As String = modroutsim.App_path() & "\" & "labs\netwdes.txt"
        Dim fstream As FileStream = Nothing

        If Not File.Exists(strfnet) Then
            fstream = File.Create(strfnet)
            fstream.Close()
        End If

    End Sub


    Private Sub butnetworkess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnetworkess.Click
        Dim blnvailfile As Boolean = check_netdesfileexists()
        If blnvailfile = False And blnisfrunning = False Then
            checkforadobereader_toopenthemanual("netess")

        Else
            MsgBox("Already opened or close any other open windows to run Networking essential lab manual")

        End If
    End Sub

    ''' <summary>
    ''' Wraps index to 0 once it passes the last slide, shows that slide, colours its button, then
    ''' moves index on. With three slides the ticks show 0, 1, 2, 0 and so on. After a tick index
    ''' points at the coming slide, which the Btn handlers rely on when they restart the timer. With
    ''' no images loaded a tick does nothing.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        If images.Count > 0 Then
            If index >= images.Count Then
                index = 0
            End If


            PictureBox2.Image = images(index)
            lbltemptext.Text = imagenames(index)
            checkfor_buttoncolor()
            index += 1

        End If

    End Sub
    ''' <summary>
    ''' Greens the button for index and whitens the others. Called from Timer1_Tick before index
    ''' advances, it marks the slide on screen. Called from a button restarting the timer, index
    ''' already points at the next slide, so that slide's button lights early; index 3, after the
    ''' last slide, leaves all three white until the next tick wraps to 0.
    ''' </summary>
    Private Sub checkfor_buttoncolor()
        If index = 0 Then
            Btn1.BackColor = Color.Green
            Btn2.BackColor = Color.White
            Btn3.BackColor = Color.White
         
        ElseIf index = 1 Then
            Btn1.BackColor = Color.White
            Btn2.BackColor = Color.Green
            Btn3.BackColor = Color.White

           
        ElseIf index = 2 Then
            Btn1.BackColor = Color.White
            Btn2.BackColor = Color.White
            Btn3.BackColor = Color.Green
          

        ElseIf index = 3 Then
            Btn1.BackColor = Color.White
            Btn2.BackColor = Color.White
            Btn3.BackColor = Color.White
        End If
    End Sub

   
    ''' <summary>
    ''' Each tick appends one feature line to each label. From inttxtcnt 1 the ticks at 6, 12, 18
    ''' and 24 seconds add slots 1 to 4, and the tick at 30 seconds stops the timer. strmainfeatures
    ''' slots 3 and 4 are Nothing, which VB compares equal to "", so only the second label grows on
    ''' those ticks.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If inttxtcnt >= 5 Then
            Timer2.Enabled = False
        Else

            If strmainfeatures(inttxtcnt) = "" Then
                lblmainfeatures1.Text = lblmainfeatures1.Text

            Else
                lblmainfeatures1.Text = lblmainfeatures1.Text & vbCrLf & "---> " & strmainfeatures(inttxtcnt)
            End If

            lblrecentupdates1.Text = lblrecentupdates1.Text & vbCrLf & "---> " & strmainfeatures1(inttxtcnt)
            inttxtcnt += 1
        End If
    End Sub

    ''' <summary>
    ''' Toggles the slideshow. While it runs, a click stops Timer1 and pins slide 0 with Btn1 green;
    ''' while stopped, a click restarts it and recolours from index, so the next tick, not the
    ''' click, changes the picture. Pinning leaves index alone, so the show resumes where it
    ''' stopped. Btn2 and Btn3 do the same for slides 1 and 2.
    ''' </summary>
    Private Sub Btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn1.Click
        If Timer1.Enabled Then
            Timer1.Enabled = False
            PictureBox2.Image = images(0)
            lbltemptext.Text = imagenames(0)
            Btn1.BackColor = Color.Green
            Btn2.BackColor = Color.White
            Btn3.BackColor = Color.White
       

        ElseIf Timer1.Enabled = False Then
            Timer1.Enabled = True
            ' Whitened first; checkfor_buttoncolor greens it again only when index is 0.
            Btn1.BackColor = Color.White
            checkfor_buttoncolor()
          
        End If
    End Sub

    Private Sub Btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2.Click
        If Timer1.Enabled Then
            Timer1.Enabled = False
            PictureBox2.Image = images(1)
            lbltemptext.Text = imagenames(1)
            Btn1.BackColor = Color.White
            Btn2.BackColor = Color.Green
            Btn3.BackColor = Color.White
     

        ElseIf Timer1.Enabled = False Then
            Timer1.Enabled = True
            Btn2.BackColor = Color.White
            checkfor_buttoncolor()
          

        End If
    End Sub

    Private Sub Btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3.Click
        If Timer1.Enabled Then
            Timer1.Enabled = False
            PictureBox2.Image = images(2)
            lbltemptext.Text = imagenames(2)
            Btn1.BackColor = Color.White
            Btn2.BackColor = Color.White
            Btn3.BackColor = Color.Green

        ElseIf Timer1.Enabled = False Then
            Timer1.Enabled = True
            Btn3.BackColor = Color.White
            checkfor_buttoncolor()
        End If
     
    End Sub

    Private Sub Btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Timer1.Enabled Then
            Timer1.Enabled = False
            PictureBox2.Image = images(3)
            lbltemptext.Text = imagenames(3)
            Btn1.BackColor = Color.White
            Btn2.BackColor = Color.White
            Btn3.BackColor = Color.White
           
        ElseIf Timer1.Enabled = False Then
            Timer1.Enabled = True
            checkfor_buttoncolor()
        End If
    End Sub

    ''' <summary>
    ''' The point is in buthelp's own coordinates: 150 pixels to the right of the button's Left
    ''' within its parent, 10 down. With Left 40 the menu opens at (190, 10) from the button's
    ''' top-left corner.
    ''' </summary>
    Private Sub buthelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buthelp.Click
        Dim p As Point = New Point((buthelp.Left + 150), 10)
        popupmenu.Show(buthelp, p)
    End Sub

    ''' <summary>
    ''' Popup-menu copies of the Help menu items, opening the same help file, topics and windows.
    ''' </summary>
    Private Sub mnucontents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontents.Click
        Dim fnamepath As String = My.Application.Info.DirectoryPath & "\" & "labsimhelp.chm"
        Help.ShowHelp(Me.ParentForm, fnamepath, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnudisclaimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudisclaimer.Click
        Dim fnamepath As String = My.Application.Info.DirectoryPath & "\" & "labsimhelp.chm"
        Help.ShowHelp(Me.ParentForm, fnamepath, HelpNavigator.Topic, "software_license_agreement.htm")
    End Sub

    Private Sub mnuregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuregister.Click
        Dim frm = New frmhelpregister()
        frm.ShowDialog()
    End Sub

    Private Sub mnuabt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabt.Click
        Dim frm As New frmabout()
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads labs-sim.txt, a key=value file, line by line. sectionname sets the current section and
    ''' labindex the current lab number; each labname line in the section equal to searchkey inserts
    ''' a lab_conf row for the latest labindex. intprofind is never assigned and stays 0, so every
    ''' row gets profind 7; e.g. labindex=12 followed by a labname line in that section inserts (7,
    ''' 12).
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)




        Dim searchkey As String = "Scenario labs - Home and Small Office Networks"
        searchkey = Trim(searchkey)
        Dim tmp_protocol As String
        Dim intprofind As Integer
        Dim tmp_testfilename As String = ""
        Dim tmp_filename As String = "labs-sim.txt"
        Dim strarr1() As String
        Dim rowindex As Integer
        Dim strtmpsec_name As String = ""

        tmp_testfilename = modroutsim.App_path() & "\" & tmp_filename
        If File.Exists(tmp_testfilename) Then
            Dim fstream As New System.IO.FileStream(tmp_testfilename, FileMode.Open, FileAccess.Read)
            Dim tmpreader As New System.IO.StreamReader(fstream)


            While tmpreader.Peek <> -1

                ' Split cuts at every "=", and only strarr1(1) is read, so a value containing "="
                ' keeps only its text up to the second one; "labindex=12=x" gives 12.
                strarr1 = Split(Trim(tmpreader.ReadLine), "=")
                strarr1(0) = Trim(strarr1(0))
                If strarr1(0) = "sectionname" Then
                    strtmpsec_name = strarr1(1)
                    strtmpsec_name = Trim(strtmpsec_name)
                ElseIf strarr1(0) = "labindex" Then
                    rowindex = strarr1(1)
                ElseIf strarr1(0) = "labname" Then


                    If strtmpsec_name = searchkey Then
                        tmp_protocol = Trim(strarr1(1))


                        Dim command As New OleDbCommand("insert into lab_conf(profind,labind) values(" & intprofind + 7 & "," & rowindex & ")", modroutsim.con)
                        command.ExecuteNonQuery()

                    End If
                End If
            End While
            tmpreader.Close()

        End If
    End Sub
    ''' <summary>
    ''' CheckExamEngineUpdates fills DwLink when it returns True. url is set on frmdownload's
    ''' default instance before ShowDialog because that window starts downloading url as soon as it
    ''' becomes visible. After the dialog returns the main window is hidden: a cancelled or failed
    ''' download shows it again, and a finished one starts the downloaded file and stops the process
    ''' with End, which skips FormClosing and its saving of the window bounds.
    ''' </summary>
    Private Sub mnucheckforupdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucheckforupdates.Click
        If CheckExamEngineUpdates() Then
            If MsgBox("New version of Network+ Labsimulator is available.Do you want to update now?", MsgBoxStyle.YesNo, "Updates Available") = MsgBoxResult.Yes Then
                frmdownload.url = Trim(DwLink)
                frmdownload.ShowDialog()
                Me.Hide()
                ' DwCancel is True for a user cancel and for a failed download alike, so both get
                ' the cancelled message.
                If frmdownload.DwCancel = True Then
                    MsgBox("Download cancelled by user", MsgBoxStyle.Information, "Download Updates Cancelled")
                    Me.Show()
                Else 'successfully downloaded and closing the main app   

                    MsgBox("Closing the Network+ Labsimulator for updation " & DownloadedFileLink, MsgBoxStyle.Information, "Closing Application")
                    ' Process.Start opens the downloaded file with the program the system
                    ' associates with it; End then stops this process at once.
                    System.Diagnostics.Process.Start(Trim(DownloadedFileLink))
                    End


                End If
            End If
        Else
            MsgBox("You have latest Network+ Labsimulator", MsgBoxStyle.Information, "Check For Updates")
        End If

    End Sub
   
    ''' <summary>
    ''' Starts ProcessPath and returns immediately: Close only releases this Process object's
    ''' resources and does not wait for or stop the started program. A failure to start shows a
    ''' message box instead of throwing.
    ''' </summary>
    Private Sub ShellandWait(ByVal ProcessPath As String)
        Try
            Dim myProcess As New Process
            myProcess.StartInfo.FileName = ProcessPath
            myProcess.Start()
            myProcess.Close()

        Catch
            MessageBox.Show("Could not start process ", "Error")
        End Try

    End Sub
    ''' <summary>
    ''' True only when the update list offers a higher version of this program. Order: delete any
    ''' old netsims.xml, download a fresh one with GetFile, read the matching product entry, delete
    ''' the file, then compare versions. With no network, or when GetFile fails, it returns False
    ''' without its own message (GetFile shows one); any other exception, such as version text that
    ''' is not numeric, shows its message and gives False.
    ''' </summary>
    Private Function CheckExamEngineUpdates() As Boolean
        Dim sLink As String
        Dim xmlfilename As String
        Dim sRemoteVersion As String = ""
        Dim sLocalVersion As String

        xmlfilename = modroutsim.App_path() & "\" & "netsims.xml"
        ' The old copy has to go first: GetFile opens with OpenOrCreate, which does not truncate,
        ' so a shorter new list would otherwise keep the old file's tail.
        If File.Exists(xmlfilename) Then
            File.Delete(xmlfilename)
        End If

        sLink = "https://updates.example/CE-Updates/SE/netsims.xml"
        
        ' The assembly's four-part version, e.g. 3.2.1.0.
        sLocalVersion = My.Application.Info.Version.ToString
        Try
            ' Connect the Internet

            If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then
                If GetFile(sLink, xmlfilename) Then
                    Dim xmldoc = New XmlDocument()
                    xmldoc.Load(xmlfilename)
                    Dim xmnods As XmlNodeList
                    ' Each productinfo entry is read by child position: 0 the product name, 1 its
                    ' version, 4 the download link that goes into DwLink. The first entry whose
                    ' name matches wins; with no match sRemoteVersion stays empty and DwLink keeps
                    ' its old value.
                    xmnods = xmldoc.SelectNodes("product/productinfo")
                    For Each xmnod As XmlNode In xmnods
                        If xmnod.ChildNodes.Item(0).InnerText = "NetplusLabSim" Then
                            sRemoteVersion = xmnod.ChildNodes.Item(1).InnerText
                            Dim dwnldlink = xmnod.ChildNodes.Item(3).InnerText
                            DwLink = xmnod.ChildNodes.Item(4).InnerText
                            Exit For
                        End If
                    Next
                    ' Deleting the list right after reading means netsims.xml only exists during a
                    ' check.
                    If File.Exists(xmlfilename) Then
                        File.Delete(xmlfilename)
                    End If

                Else
                    Return False
                End If


                Dim dwversionarr() As String = Split(Trim(sRemoteVersion), ".")
                Dim curversionarr() As String = Split(Trim(sLocalVersion), ".")
                If New Version(CInt(dwversionarr(0)), CInt(dwversionarr(1)), CInt(dwversionarr(2))) > New Version(CInt(curversionarr(0)), CInt(curversionarr(1)), CInt(curversionarr(2))) Then
                    Return True
                Else
                    Return False

                End If
            Else
                Return False
            End If

        Catch ee As Exception
            MsgBox(ee.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Downloads the URL in filename to the path in newFile in one pass. The response goes into a
    ''' 1,000,001-byte buffer (VB arrays run from 0 to the bound) until the stream ends or the
    ''' buffer is full, and only the bytes received are written. It returns True on success; any
    ''' exception shows its message and returns False, and the Finally closes the file, stream and
    ''' response either way.
    ''' </summary>
    Private Function GetFile(ByVal filename As String, ByVal newFile As String) As Boolean
        ' This is a process-wide setting, so it also holds for every later request the program
        ' makes.
        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
        Dim request As HttpWebRequest = HttpWebRequest.Create(filename)
        Dim response As HttpWebResponse = Nothing
        Dim str As Stream = Nothing
        Dim sw As FileStream = Nothing
        Try

            response = DirectCast(request.GetResponse(), HttpWebResponse)
            str = response.GetResponseStream()

            Dim temp(1000000) As Byte
            Dim length As Integer = temp.Length
            Dim offset As Integer = 0

            Do While length > 0

                ' Read can return fewer bytes than asked, so offset and length track the filled
                ' and free parts: reads of 4096 and then 1200 bytes leave offset at 5296 and
                ' length at 994,705.
                Dim l As Integer = str.Read(temp, offset, length)

                If l = 0 Then
                    Exit Do
                End If

                offset += l
                length -= l

            Loop

            ' The file is opened only after the whole response has been read, so an exception
            ' while reading leaves no new file behind.
            sw = New FileStream(newFile, FileMode.OpenOrCreate, FileAccess.Write)

            sw.Write(temp, 0, offset)

            Return True

        Catch ex As Exception

            MsgBox(ex.Message)
            Return False

        Finally
            If sw IsNot Nothing Then sw.Close()
            If str IsNot Nothing Then str.Close()
            If response IsNot Nothing Then response.Close()
        End Try

    End Function
    ''' <summary>
    ''' The menu item and butbackuplabconf_Click run the same backup.
    ''' </summary>
    Private Sub mnubackuplabconf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnubackuplabconf.Click
        procto_backuplabconf()
    End Sub

    Private Sub mnurestorelabconf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnurestorelabconf.Click
        procto_restorebackup()
    End Sub
    ''' <summary>
    ''' Loads the eleven tables below into the shared DataSet ds, writes them to backup.xml in the
    ''' user_backup\se-netpluslabsim folder under common application data, then copies the user_conf
    ''' files beside it. The Finally restores the cursor even when a step throws; the exception
    ''' itself is not caught here.
    ''' </summary>
    Private Sub procto_backuplabconf()
        Cursor = Cursors.WaitCursor
        Try
            proctoadd_dataset("Lab_Exercises")
            proctoadd_dataset("Lab_Answers")
            proctoadd_dataset("Lab_GUIAnswers")
            proctoadd_dataset("LabConsole_Answers")
            proctoadd_dataset("lab_conf")
            proctoadd_dataset("lab_profconfig")
            proctoadd_dataset("Lab_DemoAnswers")
            proctoadd_dataset("Lab_DemoExercises")
            proctoadd_dataset("Lab_DemoGUIAnswers")
            proctoadd_dataset("LabConsole_DemoAnswers")
            proctoadd_dataset("labcpex_answers")

            ' Both folder levels are created before anything is written, because WriteXml and
            ' File.Copy need the target folder to exist.
            If Not Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\user_backup") Then
                Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\user_backup")

            End If
            If Not Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\user_backup\se-netpluslabsim") Then
                Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\user_backup\se-netpluslabsim")

            End If

            ' WriteXml to a path writes no schema, so restore gets every column back as text. ds
            ' is emptied straight after, since a second backup adding a table of the same name to
            ' ds would throw.
            ds.WriteXml(app_progdatapath() & "\backup.xml")
            ds.Tables.Clear()
            ds.Clear()
            ds.Dispose()
            copy_thefilesfrom_labconf_toprogdatapath()
            MsgBox("Backedup successfuly" & vbCrLf & "Backup files stored in the location: " & app_progdatapath())
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' The backup folder used by both backup and restore. The function has no declared type, so it
    ''' returns an Object holding the path string.
    ''' </summary>
    Private Function app_progdatapath()
        app_progdatapath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\user_backup\se-netpluslabsim"
    End Function
    ''' <summary>
    ''' Shared across proctoadd_dataset calls: cmdsel is reused with new CommandText each time, and
    ''' ds gathers one DataTable per call until procto_backuplabconf writes and clears it.
    ''' </summary>
    Dim cmdsel As New OleDbCommand
    Dim ds As New DataSet
    ''' <summary>
    ''' Loads every row of strtblname into a new DataTable named after the table, so backup.xml
    ''' holds one element per table name for get_backuptable to find again. The name is joined
    ''' straight into the SQL; the callers pass fixed table names.
    ''' </summary>
    Private Sub proctoadd_dataset(ByVal strtblname As String)
        cmdsel.Connection = modroutsim.con
        cmdsel.CommandText = "select * from " & strtblname
        Dim da As OleDbDataAdapter = New OleDbDataAdapter(cmdsel)
        Dim dtbl As New DataTable
        da.Fill(dtbl)
        dtbl.TableName = strtblname
        ds.Tables.Add(dtbl)
        Return
    End Sub
    ''' <summary>
    ''' Copies every non-.xml file in user_conf into the backup folder, replacing any copy already
    ''' there. GetFiles lists only the top level, so subfolders are not copied.
    ''' </summary>
    Private Sub copy_thefilesfrom_labconf_toprogdatapath()
        Dim srcPath As String = modroutsim.App_path() & "\user_conf\"
        Dim dstPath As String = app_progdatapath()
        Dim files As String() = Directory.GetFiles(srcPath)
        For Each s In files
            Dim fileName = Path.GetFileName(s)
            Dim destinFile As String = Path.Combine(dstPath, fileName)
            If Path.GetExtension(s) <> ".xml" Then
                If Not File.Exists(destinFile) Then
                    File.Copy(s, destinFile)
                ElseIf File.Exists(destinFile) Then

                    File.Delete(destinFile)
                    File.Copy(s, destinFile)

                End If
            End If

        Next

    End Sub
    ''' <summary>
    ''' Restores from backup.xml. Each table is found by name and its rows are written into existing
    ''' database rows that match their keys; rows are updated, never added, except user profiles in
    ''' lab_profconfig. A table missing from the file gives an empty table and changes nothing. The
    ''' saved user_conf files are copied back last, and with no backup.xml nothing is touched.
    ''' </summary>
    Private Sub procto_restorebackup()
        Cursor = Cursors.WaitCursor
        Dim ds1 As New DataSet()
        Dim dtbl As New DataTable()
        If File.Exists(app_progdatapath() & "\backup.xml") Then
            ' With no schema in the file, ReadXml infers every column as a string; the update
            ' methods convert them through VB's implicit conversion when assigning to Integer,
            ' Boolean or String.
            ds1.ReadXml(app_progdatapath() & "\backup.xml")

            dtbl = get_backuptable(ds1, "Lab_Exercises")
            proctoupdate_Lab_Exercisestable(dtbl)
            dtbl.Rows.Clear()

            dtbl = get_backuptable(ds1, "Lab_Answers")
            proctoupdate_Lab_Answerstable(dtbl)
            dtbl.Rows.Clear()

            dtbl = get_backuptable(ds1, "Lab_GUIAnswers")
            proctoupdate_Lab_GUIAnswerstable(dtbl)
            dtbl.Rows.Clear()

            dtbl = get_backuptable(ds1, "LabConsole_Answers")
            proctoupdate_LabConsole_Answerstable(dtbl)
            dtbl.Rows.Clear()

            dtbl = get_backuptable(ds1, "lab_conf")
            proctoupdate_lab_conftable(dtbl)
            dtbl.Rows.Clear()

            dtbl = get_backuptable(ds1, "lab_profconfig")
            proctoupdate_lab_profconfigtable(dtbl)
            dtbl.Rows.Clear()

            dtbl = get_backuptable(ds1, "Lab_DemoAnswers")
            proctoupdate_Lab_DemoAnswerstable(dtbl)
            dtbl.Rows.Clear()

            dtbl = get_backuptable(ds1, "Lab_DemoExercises")
            proctoupdate_Lab_DemoExercisestable(dtbl)
            dtbl.Rows.Clear()

            dtbl = get_backuptable(ds1, "Lab_DemoGUIAnswers")
            proctoupdate_Lab_DemoGUIAnswerstable(dtbl)
            dtbl.Rows.Clear()

            dtbl = get_backuptable(ds1, "LabConsole_DemoAnswers")
            proctoupdate_LabConsole_DemoAnswerstable(dtbl)
            dtbl.Rows.Clear()

            dtbl = get_backuptable(ds1, "labcpex_answers")
            proctoupdate_labcpex_answerstable(dtbl)
            procto_restorefiles()

            MsgBox("Lab configuration restored successfuly")
            Cursor = Cursors.Default
        Else
            MsgBox("Could not restore ,backup files not exists")
            Cursor = Cursors.Default
        End If


    End Sub
    ''' <summary>
    ''' A backup without a given table still restores the others, because a missing table comes back
    ''' as an empty DataTable of that name.
    ''' </summary>
    Private Function get_backuptable(ByVal dsbackup As DataSet, ByVal strtblname As String) As DataTable
        If dsbackup.Tables.Contains(strtblname) Then
            Return dsbackup.Tables(strtblname)
        End If
        Return New DataTable(strtblname)
    End Function
    ''' <summary>
    ''' Restores last_attempted, lab_completed, lab_conf_filename and lab_bookmarked for each
    ''' labind. The Booleans and labind are joined into the SQL text, a Boolean joining as True or
    ''' False, and only the file name goes as a parameter. OleDb parameters are positional, so they
    ''' have to be added in the order of the ? marks.
    ''' </summary>
    Private Sub proctoupdate_Lab_Exercisestable(ByVal dttable As DataTable)

        Dim labindx As Integer

        Dim last_attempted As Boolean
        Dim lab_completed As Boolean
        Dim lab_conf_filename As String
        Dim lab_bookmarked As Boolean


        For Each row As DataRow In dttable.Rows()
            labindx = row("labind")
            last_attempted = row("last_attempted")
            lab_completed = row("lab_completed")
            lab_conf_filename = row("lab_conf_filename")

            lab_bookmarked = row("lab_bookmarked")

            Dim command As New OleDbCommand("update Lab_Exercises set last_attempted=" & last_attempted & ",lab_completed=" & lab_completed & ",lab_conf_filename=?,lab_bookmarked=" & lab_bookmarked & " where labind=" & labindx, modroutsim.con)
            command.Parameters.AddWithValue("@lab_conf_filename", lab_conf_filename)
            command.ExecuteNonQuery()

        Next

    End Sub
    ''' <summary>
    ''' Matches on labind and devname and restores only labsuccess; a backup row with no matching
    ''' database row changes nothing.
    ''' </summary>
    Private Sub proctoupdate_Lab_Answerstable(ByVal dttable As DataTable)

        Dim tmplabsuccess As Boolean
        Dim labindx As Integer
        Dim devname As String
        For Each row1 As DataRow In dttable.Rows()
            tmplabsuccess = row1("labsuccess")
            labindx = row1("labind")
            devname = row1("devname")

            Dim command1 As New OleDbCommand("update Lab_Answers set labsuccess=" & tmplabsuccess & " where labind=" & labindx & " and devname=?", modroutsim.con)
            command1.Parameters.AddWithValue("@devname", devname)
            command1.ExecuteNonQuery()
        Next


    End Sub
    ''' <summary>
    ''' The key is labind, devname, devtype and labtype; the three parameters are added in the order
    ''' their ? marks appear.
    ''' </summary>
    Private Sub proctoupdate_Lab_GUIAnswerstable(ByVal dttable As DataTable)
        Dim tmplabsuccess As Boolean
        Dim labindx As Integer
        Dim devname As String
        Dim devtype As String = ""
        Dim labtype As String = ""
        For Each row1 As DataRow In dttable.Rows()
            tmplabsuccess = row1("labsuccess")
            labindx = row1("labind")
            devname = row1("devname")
            devtype = row1("devtype")
            labtype = row1("labtype")


            Dim command1 As New OleDbCommand("update Lab_GUIAnswers set labsuccess=" & tmplabsuccess & " where labind=" & labindx & " and devname=? and devtype=? and labtype=?", modroutsim.con)
            command1.Parameters.AddWithValue("@devname", devname)
            command1.Parameters.AddWithValue("@devtype", devtype)
            command1.Parameters.AddWithValue("@labtype", labtype)
            command1.ExecuteNonQuery()
        Next


    End Sub
    ''' <summary>
    ''' Matches on command text, labind and DevName. The command parameter is added before devname
    ''' because the first ? in the SQL is command=?.
    ''' </summary>
    Private Sub proctoupdate_LabConsole_Answerstable(ByVal dttable As DataTable)
        Dim tmpuserans As Boolean
        Dim strcmdstr As String
        Dim labindx As Integer
        Dim devname As String
        For Each row1 As DataRow In dttable.Rows()
            strcmdstr = row1("Command")
            tmpuserans = row1("userans")
            labindx = row1("labind")
            devname = row1("DevName")


            Dim command1 As New OleDbCommand("update LabConsole_Answers set userans=" & tmpuserans & " where command=? and labind=" & labindx & " and devname=?", modroutsim.con)
            command1.Parameters.AddWithValue("@command", strcmdstr)
            command1.Parameters.AddWithValue("@devname", devname)
            command1.ExecuteNonQuery()
        Next


    End Sub
    ''' <summary>
    ''' lab_conf rows are keyed by labind and profind together; the four progress fields are
    ''' restored for each pair.
    ''' </summary>
    Private Sub proctoupdate_lab_conftable(ByVal dttable As DataTable)
        Dim tmplabind As Integer
        Dim tmpprofind As Integer
        Dim tmp_lab_conf_filename As String = ""
        Dim tmplast_attempted As Boolean
        Dim tmplab_completed As Boolean
        Dim tmplab_bookmarked As Boolean
        For Each row1 As DataRow In dttable.Rows()
            tmplabind = row1("labind")
            tmpprofind = row1("profind")
            tmplast_attempted = row1("last_attempted")
            tmplab_completed = row1("lab_completed")
            tmplab_bookmarked = row1("lab_bookmarked")
            tmp_lab_conf_filename = row1("lab_conf_filename")


            Dim command1 As New OleDbCommand("update lab_conf set last_attempted=" & tmplast_attempted & ",lab_bookmarked=" & tmplab_bookmarked & ",lab_completed=" & tmplab_completed & ",lab_conf_filename=? where labind=" & tmplabind & " and profind=" & tmpprofind, modroutsim.con)
            command1.Parameters.AddWithValue("@lab_conf_filename", tmp_lab_conf_filename)
            command1.ExecuteNonQuery()
        Next

    End Sub
    ''' <summary>
    ''' Only rows with userprof set are restored, and other profiles are left as they are. A profile
    ''' of the same name is updated (showanswer, verifyans, viewlab); a missing one is inserted
    ''' without profind, which is not in the column list, so the database supplies it.
    ''' </summary>
    Private Sub proctoupdate_lab_profconfigtable(ByVal dttable As DataTable)

        Dim tmpprofindex As Integer
        Dim tmpprofname As String
        Dim tmpshowanswer As Boolean
        Dim tmpverifyans As Boolean
        Dim tmpviewlab As Boolean
        Dim tmpuserprof As Boolean
        For Each row1 As DataRow In dttable.Rows()
            tmpprofindex = row1("profind")
            tmpprofname = row1("profname")
            tmpshowanswer = row1("showanswer")
            tmpverifyans = row1("verifyans")
            tmpviewlab = row1("viewlab")
            tmpuserprof = row1("userprof")

            If tmpuserprof Then
                ' check_userprofnameexists matches any profile with this name, whether or not it
                ' is a user profile.
                If Not check_userprofnameexists(tmpprofname) Then
                    Dim command1 As New OleDbCommand("insert into lab_profconfig(profname,showanswer,verifyans,viewlab,userprof) values(?," & tmpshowanswer & "," & tmpverifyans & "," & tmpviewlab & "," & tmpuserprof & ")", modroutsim.con)
                    command1.Parameters.AddWithValue("@profname", tmpprofname)
                    command1.ExecuteNonQuery()

                Else
                    Dim command1 As New OleDbCommand("update lab_profconfig set showanswer=" & tmpshowanswer & ",verifyans=" & tmpverifyans & ",viewlab=" & tmpviewlab & " where profname=?", modroutsim.con)
                    command1.Parameters.AddWithValue("@profname", tmpprofname)
                    command1.ExecuteNonQuery()
                End If

            End If

        Next

    End Sub
    ''' <summary>
    ''' Demo counterpart of proctoupdate_Lab_Answerstable, with the same key and field.
    ''' </summary>
    Private Sub proctoupdate_Lab_DemoAnswerstable(ByVal dttable As DataTable)
        Dim tmplabsuccess As Boolean
        Dim labindx As Integer
        Dim devname As String
        For Each row1 As DataRow In dttable.Rows()
            tmplabsuccess = row1("labsuccess")
            labindx = row1("labind")
            devname = row1("devname")

            Dim command1 As New OleDbCommand("update Lab_DemoAnswers set labsuccess=" & tmplabsuccess & " where labind=" & labindx & " and devname=?", modroutsim.con)
            command1.Parameters.AddWithValue("@devname", devname)
            command1.ExecuteNonQuery()
        Next


    End Sub
    ''' <summary>
    ''' Demo counterpart of proctoupdate_Lab_Exercisestable, restoring the same four fields by
    ''' labind.
    ''' </summary>
    Private Sub proctoupdate_Lab_DemoExercisestable(ByVal dttable As DataTable)
        Dim labindx As Integer

        Dim last_attempted As Boolean
        Dim lab_completed As Boolean
        Dim lab_conf_filename As String
        Dim lab_bookmarked As Boolean


        For Each row As DataRow In dttable.Rows()

            labindx = row("labind")

            last_attempted = row("last_attempted")
            lab_completed = row("lab_completed")
            lab_conf_filename = row("lab_conf_filename")

            lab_bookmarked = row("lab_bookmarked")
            Dim command As New OleDbCommand("update Lab_DemoExercises set last_attempted=" & last_attempted & ",lab_completed=" & lab_completed & ",lab_conf_filename=?,lab_bookmarked=" & lab_bookmarked & " where labind=" & labindx, modroutsim.con)
            command.Parameters.AddWithValue("@lab_conf_filename", lab_conf_filename)
            command.ExecuteNonQuery()

        Next

    End Sub
    ''' <summary>
    ''' Demo counterpart of proctoupdate_Lab_GUIAnswerstable, with the same four-part key.
    ''' </summary>
    Private Sub proctoupdate_Lab_DemoGUIAnswerstable(ByVal dttable As DataTable)
        Dim tmplabsuccess As Boolean
        Dim labindx As Integer
        Dim devname As String
        Dim devtype As String = ""
        Dim labtype As String = ""
        For Each row1 As DataRow In dttable.Rows()
            tmplabsuccess = row1("labsuccess")
            labindx = row1("labind")
            devname = row1("devname")
            devtype = row1("devtype")
            labtype = row1("labtype")

            Dim command1 As New OleDbCommand("update Lab_DemoGUIAnswers set labsuccess=" & tmplabsuccess & " where labind=" & labindx & " and devname=? and devtype=? and labtype=?", modroutsim.con)
            command1.Parameters.AddWithValue("@devname", devname)
            command1.Parameters.AddWithValue("@devtype", devtype)
            command1.Parameters.AddWithValue("@labtype", labtype)
            command1.ExecuteNonQuery()
        Next


    End Sub
    ''' <summary>
    ''' Demo counterpart of proctoupdate_LabConsole_Answerstable; the parameters follow the same ?
    ''' order.
    ''' </summary>
    Private Sub proctoupdate_LabConsole_DemoAnswerstable(ByVal dttable As DataTable)

        Dim tmpuserans As Boolean
        Dim strcmdstr As String
        Dim labindx As Integer
        Dim devname As String
        For Each row1 As DataRow In dttable.Rows()
            strcmdstr = row1("Command")
            tmpuserans = row1("userans")
            labindx = row1("labind")
            devname = row1("DevName")

            Dim command1 As New OleDbCommand("update LabConsole_DemoAnswers set userans=" & tmpuserans & " where command=? and labind=" & labindx & " and devname=?", modroutsim.con)
            command1.Parameters.AddWithValue("@command", strcmdstr)
            command1.Parameters.AddWithValue("@devname", devname)
            command1.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Restores labuseranswers by labind; the answers text goes in as a parameter, so any quotes or
    ''' symbols in it are stored as they are.
    ''' </summary>
    Private Sub proctoupdate_labcpex_answerstable(ByVal dttable As DataTable)
        Dim labindx As Integer
        Dim labanswers As String
        For Each row1 As DataRow In dttable.Rows()
            labindx = row1("labind")
            labanswers = row1("labuseranswers")

            Dim command1 As New OleDbCommand("update labcpex_answers set labuseranswers=? where labind=" & labindx, modroutsim.con)
            command1.Parameters.AddWithValue("@labuseranswers", labanswers)
            command1.ExecuteNonQuery()
        Next

    End Sub
    ''' <summary>
    ''' HasRows tells whether at least one profile has the name; the reader is closed before the
    ''' function returns.
    ''' </summary>
    Private Function check_userprofnameexists(ByVal strprfname As String) As Boolean
        Dim command As OleDbCommand = New OleDbCommand("Select * from lab_profconfig where profname=?", modroutsim.con)
        command.Parameters.AddWithValue("@profname", strprfname)
        ' Create a DataReader 


        Dim reader As OleDbDataReader = command.ExecuteReader()

        If reader.HasRows = True Then
            check_userprofnameexists = True
        Else
            check_userprofnameexists = False
        End If
        reader.Close()

    End Function
    ''' <summary>
    ''' Reverse of copy_thefilesfrom_labconf_toprogdatapath: every non-.xml file in the backup
    ''' folder joins or replaces its namesake in user_conf, so backup.xml stays behind, and files in
    ''' user_conf with no backup copy are kept.
    ''' </summary>
    Private Sub procto_restorefiles()
        Dim srcPath As String = app_progdatapath()

        Dim dstPath As String = modroutsim.App_path() & "\user_conf\"

        Dim files As String() = Directory.GetFiles(srcPath)
        For Each s In files
            Dim fileName = Path.GetFileName(s)
            Dim destinFile As String = Path.Combine(dstPath, fileName)
            If Path.GetExtension(s) <> ".xml" Then

                If Not File.Exists(destinFile) Then
                    File.Copy(s, destinFile)
                ElseIf File.Exists(destinFile) Then
                    File.Delete(destinFile)
                    File.Copy(s, destinFile)
                End If
            End If

        Next

    End Sub
    ''' <summary>
    ''' Button form of the backup menu item; butrestorelabconf_Click below does the same for
    ''' restore.
    ''' </summary>
    Private Sub butbackuplabconf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butbackuplabconf.Click
        procto_backuplabconf()
    End Sub

    Private Sub butrestorelabconf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butrestorelabconf.Click
        procto_restorebackup()


    End Sub

    ''' <summary>
    ''' The backup and restore items show their hints the same way as the other menu items.
    ''' </summary>
    Private Sub mnubackuplabconf_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnubackuplabconf.MouseHover
        statusBar1.Visible = True
        panel1.Text = "Allows to take full backup of Lab configuration."
    End Sub

   
    Private Sub mnurestorelabconf_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnurestorelabconf.MouseHover
        statusBar1.Visible = True
        panel1.Text = "Allows to restore lab configuration from previous backup file."
    End Sub

    ''' <summary>
    ''' Same check and download sequence as mnucheckforupdates_Click, for the item on the other
    ''' menu.
    ''' </summary>
    Private Sub mnucheckforupdates1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucheckforupdates1.Click
        If CheckExamEngineUpdates() Then
            If MsgBox("New version of Network+ Labsimulator is available.Do you want to update now?", MsgBoxStyle.YesNo, "Updates Available") = MsgBoxResult.Yes Then
                frmdownload.url = Trim(DwLink)
                frmdownload.ShowDialog()
                Me.Hide()
                If frmdownload.DwCancel = True Then
                    MsgBox("Download cancelled by user", MsgBoxStyle.Information, "Download Updates Cancelled")
                    Me.Show()
                Else 'successfully downloaded and closing the main app   

                    MsgBox("Closing the Network+ Labsimulator for updation " & DownloadedFileLink, MsgBoxStyle.Information, "Closing Application")
                    System.Diagnostics.Process.Start(Trim(DownloadedFileLink))
                    End


                End If
            End If
        Else
            MsgBox("You have latest Network+ Labsimulator", MsgBoxStyle.Information, "Check For Updates")
        End If

    End Sub
End Class
