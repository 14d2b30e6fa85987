' The lab manual and the main window: start, menus, lab tree, bookmarks, resets, profiles, logins,
' the networking essentials manual, backup and restore of the lab tables.
Public Class LabsTests
    Implements IDisposable

    Public Sub New()
        TestDb.Fresh()
        mnulabmanual = False : from_exlabs = False : blnisfrunning = False : gintlabind = 0 : lab_name = "" : strparentnode = ""
        Modsaveconf.blnconfiglabopen = False : Modsaveconf.gstrlabprofile = "" : Modsaveconf.IsProfileLoading = False
        ' The install step of the Adobe Reader stand-in (stubs/AxAcroPDF-install.sh) sets this key.
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Adobe\Acrobat Reader\11.0\InstallPath").SetValue("", App_path())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            frm.Dispose()
        Next
        Deactivate()
    End Sub

    Private Shared Function Tree(ByVal frm As Form) As TreeView
        Return Member(frm, "trlabexercise")
    End Function

    Private Shared Sub ClickNode(ByVal frm As Form, ByVal node As TreeNode, ByVal button As MouseButtons)
        Run(frm, "trlabexercise_NodeMouseClick", Tree(frm), New TreeNodeMouseClickEventArgs(node, button, 1, 0, 0))
    End Sub

    ' The lab manual as the main window's Lab Workout menu opens it.
    Private Shared Function OpenLabManual() As frmlabs
        Return OpenFromMenu(Of frmlabs)("mnulabex")
    End Function

    ' Lab Profiles > Select Profiles: picks the profile and presses the given button of the dialog.
    Private Shared Sub SelectProfile(ByVal labs As frmlabs, ByVal strprofile As String, ByVal button As Func(Of frmselectprofiles, Button))
        Using OnDialog("frmselectprofiles", Sub(d)
                                                 CType(d, frmselectprofiles).cboprofile.SelectedItem = strprofile
                                                 button(CType(d, frmselectprofiles)).PerformClick()
                                             End Sub)
            labs.mnuselprofiles.PerformClick()
        End Using
    End Sub

    ' Left-clicks a lab in the manual's tree and presses Load Lab in its dialog; returns the messages.
    Private Shared Function LoadLab(ByVal labs As frmlabs, ByVal node As TreeNode) As List(Of String)
        Using OnDialog("frmviewandloadlab", Sub(d) CType(d, frmviewandloadlab).butloadlab.PerformClick())
            Return ModalCloser.Shown(Sub() ClickNode(labs, node, MouseButtons.Left))
        End Using
    End Function

    ' The program exits at once without an argument; with one it opens the database and keeps the
    ' main window up, whose Load has run its SQL (lab_reset cleared) against the shipped database.
    <Fact>
    Public Sub ProgramStartsOnlyWithAnArgument()
        Exec("update Lab_Exercises set lab_reset=1")
        con.Close()
        Dim exe As String = Path.Combine(App_path(), "Networkpluslabsim-demo.exe")
        Using p = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
            Assert.True(p.WaitForExit(20000))
            Assert.Equal(0, p.ExitCode)
        End Using
        Using p = Process.Start(New ProcessStartInfo("mono", """" & exe & """ labsimdemo") With {.UseShellExecute = False})
            Assert.False(p.WaitForExit(8000))
            p.Kill()
        End Using
        procto_accdatabase()
        Assert.Equal(0L, Scalar("select count(*) from Lab_Exercises where lab_reset=1"))
    End Sub

    ' Help > About and Register open their windows, Contents and Disclaimer run without error,
    ' hovering a menu item shows its hint in the status bar, Exit refuses while a window is open.
    <Fact>
    Public Sub MainWindowMenusOpenTheirWindowsAndShowHints()
        Dim main As New frmnetsimmain
        Dim seen As New List(Of String)
        Using OnDialog("frmabout", Sub(d) seen.Add(d.Text & "|" & CType(d, frmabout).lblversion.Text & "|" & CType(d, frmabout).lblcopyright.Text))
            main.mnuabout.PerformClick()
        End Using
        Using OnDialog("frmhelpregister", Sub(d) seen.Add(d.Text))
            main.mnureg.PerformClick()
        End Using
        main.mnucont.PerformClick()
        main.mnudiscl.PerformClick()
        Assert.Equal({"About Network+ Labsimulator|Version 3.9.0.0|Copyright © 2023 QuadeRen.com. All rights reserved", "Register"}, seen)

        Run(main.mnulabex, "OnMouseHover", EventArgs.Empty)
        Assert.True(CType(Member(main, "statusBar1"), StatusBar).Visible)
        Assert.Equal("Opens Lab Manual. You will find several pre-defined labs for hands-on practice.", CType(Member(main, "panel1"), StatusBarPanel).Text)
        ' Exit refuses while the lab manual is open.
        mnulabmanual = True
        Run(main, "CreateHandle")
        Assert.Equal({"Please close all the opened windows before exiting the main window"}, ModalCloser.Shown(AddressOf main.mnuexit.PerformClick))
        Assert.False(main.IsDisposed)
        main.Dispose()
    End Sub

    ' Lab Workout opens the manual: sections and labs of labs-sim.txt coloured by status, the
    ' manual in the viewer; clicking a lab and View Lab shows the lab's place in the manual and
    ' gives the window back.
    <Fact>
    Public Sub LabWorkoutShowsLabTreeWithStatusAndLabPlace()
        Exec("update Lab_Exercises set last_attempted=1, lab_completed=1 where labind=1")
        Exec("update Lab_Exercises set last_attempted=1 where labind=2")
        Dim labs = OpenLabManual()
        Dim tv = Tree(labs)
        Assert.True(mnulabmanual)
        Assert.Equal({"Router Configuration and Troubleshooting Labs", "Switch Configuration and Troubleshooting Labs"}, tv.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
        Assert.Equal({Drawing.Color.LightGreen, Drawing.Color.Orange}, tv.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.ForeColor))
        Assert.Equal(Drawing.Color.Black, tv.Nodes(1).Nodes(0).ForeColor)
        Assert.EndsWith("Complab-Manual.pdf: first page", labs.adobereader.Text)

        Using OnDialog("frmviewandloadlab", Sub(d) CType(d, frmviewandloadlab).butviewlab.PerformClick())
            ClickNode(labs, tv.Nodes(0).Nodes(1), MouseButtons.Left)
        End Using
        Assert.EndsWith("named destination lab2", labs.adobereader.Text)
        Assert.True(labs.Enabled)
        ClickNode(labs, tv.Nodes(1), MouseButtons.Left)
        Assert.EndsWith("named destination switchconflabs", labs.adobereader.Text)
    End Sub

    ' Bookmarking a lab and a whole section from the tree's popup menu, and clearing them.
    <Fact>
    Public Sub BookmarksOnALabAndOnASection()
        Dim labs = OpenLabManual()
        Dim tv = Tree(labs)
        Dim mnubookmark As ToolStripMenuItem = labs.mnubookmarklab
        ClickNode(labs, tv.Nodes(0).Nodes(0), MouseButtons.Right)
        Assert.Equal("Bookmark lab", mnubookmark.Text)
        mnubookmark.PerformClick()
        Assert.True(CBool(Scalar("select lab_bookmarked from Lab_Exercises where labind=1")))
        Assert.True(tv.Nodes(0).Nodes(0).NodeFont.Bold)

        ClickNode(labs, tv.Nodes(0), MouseButtons.Right)
        Assert.Equal("Clear all bookmarks", mnubookmark.Text)
        ClickNode(labs, tv.Nodes(1), MouseButtons.Right)
        Assert.Equal("Bookmark all labs", mnubookmark.Text)
        mnubookmark.PerformClick()
        Assert.True(CBool(Scalar("select lab_bookmarked from Lab_Exercises where labind=3")))
        Assert.False(CBool(Scalar("select lab_bookmarked from Lab_Exercises where labind=2")))
    End Sub

    ' Reset of one lab from the tree, the lab last loaded in a simulator that is closed now, then
    ' of all labs from the File menu.
    <Fact>
    Public Sub ResetOneLabAndAllLabs()
        gintlabind = 1 : gstrlabtype = "CG"
        Exec("update Lab_Exercises set last_attempted=1, lab_completed=1")
        Exec("update LabConsole_Answers set userans=1")
        Dim labs = OpenLabManual()
        Dim tv = Tree(labs)
        Using closer As New ModalCloser With {.Answer = DialogResult.Yes}
            ClickNode(labs, tv.Nodes(0).Nodes(0), MouseButtons.Right)
            labs.mnuresetlabs.PerformClick()
            Assert.Contains("Lab has been reset to default values", closer.Messages)
        End Using
        Assert.Equal(Drawing.Color.Black, tv.Nodes(0).Nodes(0).ForeColor)
        Assert.Equal(Drawing.Color.LightGreen, tv.Nodes(0).Nodes(1).ForeColor)
        Assert.Equal(0L, Scalar("select count(*) from LabConsole_Answers where labind=1 and userans=1"))

        labs.mnufile.PerformClick()
        labs.mnuresetalllabs.PerformClick()
        Assert.Equal(0L, Scalar("select count(*) from Lab_Exercises where last_attempted=1 or lab_completed=1"))
        Assert.Equal(0L, Scalar("select count(*) from LabConsole_Answers where userans=1"))
        Assert.All(tv.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()), Sub(n) Assert.Equal(Drawing.Color.Black, n.ForeColor))
    End Sub

    ' A lab completed under the Student profile is completed there only: the default profile's
    ' status stays apart, and labs the profile does not enable are greyed. Cancel keeps the
    ' profile in use.
    <Fact>
    Public Sub AProfileKeepsItsOwnLabStatus()
        Dim labs = OpenLabManual()
        Dim tv = Tree(labs)
        SelectProfile(labs, "Student", Function(d) d.butcancel)
        Assert.Equal("", Modsaveconf.gstrlabprofile)
        SelectProfile(labs, "Student", Function(d) d.butloadprof)
        Assert.Equal("Student", Modsaveconf.gstrlabprofile)
        Assert.Equal(Drawing.Color.DarkGray, tv.Nodes(1).Nodes(0).ForeColor)
        ' Lab 1 done under Student: all its answers right, then the progress is saved (with the
        ' variables table the simulator names at its start).
        gintlabind = 1 : expfilepath = "\labs\lab1.exp" : rvblestble = "routervariables"
        Exec("update Lab_Answers set labsuccess=1 where labind=1")
        Modsaveconf.save_labcompleted()
        labs.proctochange_forecolorof_particularnode()
        Assert.True(CBool(Scalar("select lab_completed from lab_conf where profind=1 and labind=1")))
        Assert.False(CBool(Scalar("select lab_completed from Lab_Exercises where labind=1")))
        Assert.Equal(Drawing.Color.LightGreen, tv.Nodes(0).Nodes(0).ForeColor)
        Assert.Equal(Drawing.Color.DarkGray, tv.Nodes(1).Nodes(0).ForeColor)

        Modsaveconf.gstrlabprofile = "DefaultProfile" : Modsaveconf.IsProfileLoading = True : gintlabind = 0
        labs.proctochange_forecolorof_particularnode()
        Assert.Equal(Drawing.Color.Black, tv.Nodes(0).Nodes(0).ForeColor)
        Assert.Equal(Drawing.Color.Black, tv.Nodes(1).Nodes(0).ForeColor)
    End Sub

    ' Lab Configuration > Add: the administrator login refuses an empty or wrong entry, then a new
    ' profile is saved with the labs ticked; Edit/Delete changes and deletes it.
    <Fact>
    Public Sub AdminLoginAddsEditsAndDeletesProfiles()
        Dim adm As New frmadminlogin("a")
        adm.Show()
        Dim login As Button = adm.butlogin
        Using closer As New ModalCloser
            login.PerformClick()
            adm.txtuname.Text = "admin" : adm.txtpass.Text = "wrong"
            login.PerformClick()
            Assert.Equal({"User Name cannot be empty,Please enter user name", "Invalid user name or password"}, closer.Messages)
            Assert.False(Modsaveconf.blnconfiglabopen)
            adm.txtpass.Text = "admin"
            login.PerformClick()
            Assert.True(Modsaveconf.blnconfiglabopen)
            adm.txtprofile.Text = "Tutor"
            adm.chklabs.SetItemChecked(2, True)
            adm.butsave.PerformClick()
        End Using
        adm.Close()
        Assert.False(Modsaveconf.blnconfiglabopen)
        Dim tutor As Long = Scalar("select profind from lab_profconfig where profname='Tutor' and userprof=1")
        Assert.Equal(3L, Scalar("select labind from lab_conf where profind=" & tutor))

        adm = New frmadminlogin("e")
        adm.Show()
        adm.txtuname.Text = "admin" : adm.txtpass.Text = "admin"
        Using closer As New ModalCloser With {.Answer = DialogResult.Yes}
            adm.butlogin.PerformClick()
            adm.cboprofile.SelectedItem = "Tutor"
            Dim chk As CheckedListBox = adm.chklabs
            Assert.Equal({2}, chk.CheckedIndices.Cast(Of Integer)())
            chk.SetItemChecked(0, True) : chk.SetItemChecked(2, False)
            adm.butsave.PerformClick()
            Assert.Equal(1L, Scalar("select labind from lab_conf where profind=" & tutor))
            adm.butdelete.PerformClick()
        End Using
        Assert.Equal(0L, Scalar("select count(*) from lab_profconfig where profname='Tutor'"))
        Assert.Equal(0L, Scalar("select count(*) from lab_conf where profind=" & tutor))
    End Sub

    ' The user login's Enter refuses an empty name: nothing is recorded and no main window opens.
    <Fact>
    Public Sub UserLoginRefusesAnEmptyName()
        Dim frm As New frmuserlogin
        frm.Show()
        ' Its Load makes the product id from the database's code and the drive's serial number.
        Assert.Matches("^NETPLUSLABSIM-01[0-9]+$", StrPid)
        frm.txtuname.Text = ""
        Using closer As New ModalCloser
            frm.butenter.PerformClick()
            Assert.Equal({"User Name cannot be empty,Please enter user name"}, closer.Messages)
        End Using
        Assert.Equal(0L, Scalar("select count(*) from Singuser_login"))
        Assert.Empty(Application.OpenForms.OfType(Of frmnetsimmain)())
        frm.Dispose()
    End Sub

    ' Networking Essentials opens its topic tree and manual; clicking a topic or a section goes
    ' to its place.
    <Fact>
    Public Sub NetworkingEssentialsGoesToTopics()
        Dim ess = OpenFromMenu(Of frmnetworkess)("mnunetess")
        Dim tv = Tree(ess)
        Dim viewer As Control = Member(ess, "adobreader")
        Assert.True(blnisfrunning)
        Assert.Equal({"Introduction", "Numbering Systems and Conversion"}, tv.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
        Assert.EndsWith("Basic-Networking-Lab-Manual.pdf: first page", viewer.Text)
        ClickNode(ess, tv.Nodes(0).Nodes(1), MouseButtons.Left)
        Assert.EndsWith("named destination osimodel", viewer.Text)
        ClickNode(ess, tv.Nodes(1), MouseButtons.Left)
        Assert.EndsWith("named destination NumberingSystemsandConversion", viewer.Text)
        ess.Close()
        Assert.False(blnisfrunning)
    End Sub

    ' Backup writes the lab tables and the saved configurations; after a lab is completed and
    ' bookmarked and a profile's lab attempted, Restore brings them back and the tree shows it.
    ' Restore without a backup says so. A table left empty (no profile) is left out of the backup
    ' file and restored as empty.
    <Fact>
    Public Sub BackupAndRestoreTheLabTables()
        Dim backupdir As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "/user_backup/se-netpluslabsim"
        If Directory.Exists(backupdir) Then Directory.Delete(backupdir, True)
        Dim main As New frmnetsimmain
        Assert.Equal({"Could not restore ,backup files not exists"}, ModalCloser.Shown(AddressOf main.mnurestorelabconf.PerformClick))
        File.WriteAllText(Path.Combine(App_path(), "user_conf", "lab2_2-def.con"), "saved")
        Exec("update Lab_Exercises set last_attempted=1, lab_conf_filename='lab2_2-def.con' where labind=2")
        Exec("delete from lab_profconfig")
        Assert.StartsWith("Backedup successfuly", ModalCloser.Shown(AddressOf main.mnubackuplabconf.PerformClick).Single())
        Assert.True(File.Exists(backupdir & "/backup.xml"))
        Assert.Equal("saved", File.ReadAllText(backupdir & "/lab2_2-def.con"))

        Exec("update Lab_Exercises set last_attempted=1, lab_completed=1, lab_bookmarked=1 where labind=1")
        Exec("update Lab_Exercises set last_attempted=0, lab_conf_filename='NA' where labind=2")
        Exec("update lab_conf set last_attempted=1 where profind=1")
        File.Delete(Path.Combine(App_path(), "user_conf", "lab2_2-def.con"))
        Assert.Equal({"Lab configuration restored successfuly"}, ModalCloser.Shown(AddressOf main.mnurestorelabconf.PerformClick))
        Assert.Equal(0L, Scalar("select count(*) from Lab_Exercises where labind=1 and (lab_completed=1 or lab_bookmarked=1)"))
        Assert.Equal("lab2_2-def.con", Scalar("select lab_conf_filename from Lab_Exercises where labind=2"))
        Assert.Equal(0L, Scalar("select count(*) from lab_conf where last_attempted=1"))
        Assert.True(File.Exists(Path.Combine(App_path(), "user_conf", "lab2_2-def.con")))
        Dim tv = Tree(OpenLabManual())
        Assert.Equal({Drawing.Color.Black, Drawing.Color.Orange}, tv.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.ForeColor))
        File.Delete(Path.Combine(App_path(), "user_conf", "lab2_2-def.con"))
    End Sub

    ' Loading lab 1 from the tree (its dialog's Load Lab) opens the simulator on the lab's network
    ' with its steps; typing the lab's console answers on R1 advances them and completes the lab,
    ' whose node then turns green.
    <Fact>
    Public Sub LoadALabAndCompleteItByTypingItsAnswers()
        Dim labs = OpenLabManual()
        Dim tv = Tree(labs)
        Assert.Equal({"Lab has been Successfully loaded into the Simulator"}, LoadLab(labs, tv.Nodes(0).Nodes(0)))
        Assert.EndsWith("named destination lab1", labs.adobereader.Text)
        Dim sim = OpenForm(Of frmroutsim)()
        Activate(sim)
        Dim steps() As Label = Member(sim, "txtlabsteps")
        Assert.Equal("0/2", steps(0).Text)
        ' Enter starts the console on the lab's first device, R1.
        TypeLine("", "enable", "conf t")
        Assert.Equal("1/2", steps(0).Text)
        TypeLine("hostname Router1")
        Assert.Equal("2/2", steps(0).Text)
        Assert.True(CBool(Scalar("select lab_completed from Lab_Exercises where labind=1")))
        Assert.Equal(Drawing.Color.LightGreen, tv.Nodes(0).Nodes(0).ForeColor)
        ' The tree's reset of the loaded lab resets the simulator on screen.
        ModalCloser.Shown(Sub()
                              ClickNode(labs, tv.Nodes(0).Nodes(0), MouseButtons.Right)
                              labs.mnuresetlabs.PerformClick()
                          End Sub, DialogResult.Yes)
        Assert.Equal("0/2", steps(0).Text)
        Assert.EndsWith("Press ""Enter"" to start", sim.txtconsole.Text)
    End Sub

    ' In the simulator: Reset lab starts the lab's steps again, Next lab loads lab 2 (with its
    ' manual), and loading lab 1 again resumes its last attempt with the steps done in it; the
    ' counter follows each at once.
    <Fact>
    Public Sub SimulatorResetNextAndLastAttemptedLab()
        Dim labs = OpenLabManual()
        LoadLab(labs, Tree(labs).Nodes(0).Nodes(0))
        Dim sim = OpenForm(Of frmroutsim)()
        Activate(sim)
        Dim steps() As Label = Member(sim, "txtlabsteps")
        TypeLine("", "enable", "conf t")
        Assert.Equal("1/2", steps(0).Text)
        Assert.Equal({"Do you want to reset the current lab?", "Lab has been reset to default values"}, ModalCloser.Shown(AddressOf sim.butreset.PerformClick, DialogResult.Yes))
        Assert.Equal("0/2", steps(0).Text)
        Activate(sim)
        TypeLine("", "enable", "conf t")
        Assert.Equal("1/2", steps(0).Text)

        Assert.Equal({"Lab Exercise has been Successfully loaded into the Simulator"}, ModalCloser.Shown(AddressOf sim.butnext.PerformClick))
        Assert.Equal(2, gintlabind)
        Assert.Equal("0/1", steps(0).Text)
        Assert.True(CBool(Scalar("select last_attempted from Lab_Exercises where labind=1")))
        Dim labs2 = Application.OpenForms.OfType(Of frmlabs)().Single(Function(f) f.Visible)
        Assert.EndsWith("named destination lab2", labs2.adobereader.Text)

        Assert.Equal({"Previous Lab Exercise has been Successfully loaded into the Simulator"}, LoadLab(labs2, Tree(labs2).Nodes(0).Nodes(0)))
        Assert.Equal(1, gintlabind)
        Assert.Equal("1/2", steps(0).Text)
        ' Another lab loaded into the open simulator shows its own counter at once.
        Assert.Equal({"Lab has been Successfully loaded into the Simulator"}, LoadLab(labs2, Tree(labs2).Nodes(1).Nodes(0)))
        Assert.Equal("0/2", steps(0).Text)
    End Sub
End Class
