' Runs the lab-manual window. At load it restores the saved window placement, decrypts the bundled
' manual into a PDF, shows it in an embedded viewer, and builds a two-level tree of sections and
' labs from labs-sim.txt. Each lab node's colour, font and tooltip show its status. Status comes
' from the Lab_Exercises table, or from lab_conf when a custom lab profile is active
' (gstrlabprofile neither empty nor DefaultProfile). Clicks and menu items load, view, reset and
' bookmark labs, write flags back through the shared OleDb connection, then repaint the tree. Much
' of the coordination runs through shared variables such as lab_name, strparentnode, gintlabind
' and gintprevlabind, which the tree click handler sets before the menu handlers read them.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices

Public Class frmlabs
    Dim strFileToEncrypt As String
    ''' <summary>
    ''' Holds the encrypted manual's path; decrypt_pdffile sets it just before calling
    ''' EncryptOrDecryptFile.
    ''' </summary>
    Dim strFileToDecrypt As String
    Dim strOutputEncrypt As String
    Dim strOutputDecrypt As String
    ''' <summary>
    ''' Input and output streams of EncryptOrDecryptFile; each call opens both and closes both
    ''' before it returns normally.
    ''' </summary>
    Dim fsInput As FileStream
    Dim fsOutput As FileStream
    ''' <summary>
    ''' The viewer is created at run time in procto_disp_labmanual and docked into paneladobereader.
    ''' Every manual jump here goes through setNamedDest on it, so it must exist before any tree or
    ''' menu action that scrolls the manual.
    ''' </summary>
    Public adobereader As AxAcroPDFLib.AxAcroPDF

    ''' <summary>
    ''' Selects the transform EncryptOrDecryptFile builds: ActionEncrypt wraps the output stream in
    ''' an encryptor and ActionDecrypt in a decryptor.
    ''' </summary>
    Private Enum CryptoAction

        ActionEncrypt = 1
        ActionDecrypt = 2

    End Enum
    ''' <summary>
    ''' Form.Close raises FormClosing with CloseReason.UserClosing, so the menu exit runs the same
    ''' cleanup as closing the window by hand.
    ''' </summary>
    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Each time the window regains focus, the node of the current lab (gintlabind) is repainted,
    ''' so progress made in a lab window shows up here. Nothing happens until some tree node has
    ''' been selected.
    ''' </summary>
    Private Sub frmlabs_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If trlabexercise.SelectedNode IsNot Nothing Then
            'activated the form+  last attempted lab name is available in trlabexercise
            proctochange_forecolorof_particularnode()
        End If

    End Sub

    Private Sub frmlabs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cleanup runs only for user-initiated closes, including Me.Close. Closes caused by
        ' Windows shutdown or application exit skip saving placement and deleting the data folder.
        If e.CloseReason = CloseReason.UserClosing Then
            ' Placement is saved first, while the form still has its final bounds and window
            ' state.
            save_formsettingstoregistry()
            mnulabmanual = False
            ' Releases the viewer that was created in code and added to paneladobereader. This
            ' happens before the data folder is removed and the lab variables are cleared.
            adobereader.Dispose()
            procto_deleteafile()
            procto_make_control_invisible()
            ' The main simulator window is shown again only if the manual was not opened from the
            ' simulator (from_exlabs False). It also requires that no drag-and-drop lab window is
            ' marked as running; mnuloadlab_Click sets blnisfrunning when it opens one.
            If from_exlabs = False Then
                If blnisfrunning = False Then
                    frmnetsimmain.Show()
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns the per-lab variables to their start values, so reopening the manual begins with no
    ''' lab loaded, no experiment file, no console result and no profile selected.
    ''' </summary>
    Private Sub procto_make_control_invisible()
        prev_expfilepath = ""
        gblnopenexp = False
        'lab variables
        intlabattemptedcnt = 0
        gintlabcomplete = 0
        gintlabind = 0
        gintprevlabind = 0
        gblnlabsuccess = False

        'lab configuration module
        strconsoleres1 = ""
        gstrlabprofile = ""
    End Sub
    Private Sub procto_deleteafile()
        ' Deletes the NetplusLabsim folder under the machine-wide application data folder, with
        ' everything in it; this is the folder procto_create_directory makes at load.
        Dim strfilepath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\NetplusLabsim"
        If Directory.Exists(strfilepath) Then
            Directory.Delete(strfilepath, True)
        End If
    End Sub
    ''' <summary>
    ''' Creates the same NetplusLabsim folder if it is absent. CreateDirectory also succeeds on an
    ''' existing folder, so the Exists test only skips needless work.
    ''' </summary>
    Private Sub procto_create_directory()

        If Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\NetplusLabsim") = False Then
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\NetplusLabsim")

        End If

    End Sub
    ''' <summary>
    ''' Leaves at most one lab flagged as last attempted. Every row is cleared first, then only
    ''' gintlabind's row is set, so check_lastattemptedlab never finds more than one candidate from
    ''' this path.
    ''' </summary>
    Private Sub save_lastattemptedlab()
        'labs7,8,9 & 18 are not included in Lab_Exercises table and so lastattempedlab is not required
        'update the lastattemptedlab as No in table to avoid the infinte loop of confirming to continue unsaved lab when you attempt a new lab.
        Dim cmdemptylastatmplab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set last_attempted=No", con)
        cmdemptylastatmplab.ExecuteNonQuery()
        ' Example: with gintlabind = 8 only the clearing update runs and no lab stays flagged;
        ' with gintlabind = 12 the row whose labind is 12 is set to yes.
        If gintlabind <> 7 And gintlabind <> 8 And gintlabind <> 9 And gintlabind <> 18 Then
            Dim cmdsavelastattempt As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set last_attempted=yes where labind=" & gintlabind, con)
            cmdsavelastattempt.ExecuteNonQuery()
        End If


    End Sub
    ''' <summary>
    ''' Start-up order matters. The data folder is created and the manual decrypted before the
    ''' viewer is told to load the PDF, and the tree is filled from the file before it is coloured
    ''' from the database.
    ''' </summary>
    Private Sub frmlabs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        restore_formsettings()
        'create new folder for main data folder
        procto_create_directory()
        ' Must run before procto_disp_labmanual, which opens the Complab-Manual.pdf this step
        ' writes.
        decrypt_pdffile()
        'add the lab names to treeview control
        proctoadd_labnametotreeviewcontrol()
        'display the manual in pdf viewer
        procto_disp_labmanual()

        ' An empty strparentnode matches no section title in the colouring pass, so that pass ends
        ' by trying to reveal the lab named by lab_name instead of opening a section.
        strparentnode = ""
        procto_changeforecolor_oftreenode()
        trlabexercise.CollapseAll()
    End Sub

    Private Sub decrypt_pdffile()
        ' Output is Complab-Manual.pdf under app_path1(), the same path procto_disp_labmanual and
        ' display_bookmarkedpage open; the encrypted input sits under App_path().
        Dim strinpfilepath As String = app_path1() & "\Complab-Manual.pdf"

        Dim bytKey1() As Byte
        ' The key and the IV come from the same fixed password and salt, so every run reproduces
        ' the values the shipped file was encrypted with. Changing either string makes decryption
        ' of the existing file fail.
        bytKey1 = CreateKey("lanmelio")

        Dim bytIV1() As Byte
        bytIV1 = CreateIV("lanmelio")

        strFileToDecrypt = App_path() & "\Complab-Manual_pdf.encrypt"


        'Decrypt the encrypted manual to the pdf file
        EncryptOrDecryptFile(strFileToDecrypt, strinpfilepath, bytKey1, bytIV1, CryptoAction.ActionDecrypt)

    End Sub

    ' Creating the Cryptographic Key
    Private Function CreateKey(ByVal strPassword As String) As Byte()

        ' Runs PBKDF2 through Rfc2898DeriveBytes (HMAC-SHA1 with its default iteration count) over
        ' the password and a fixed ASCII salt, then takes 32 bytes, the size of a 256-bit Rijndael
        ' key.
        Dim bytSalt() As Byte = System.Text.Encoding.ASCII.GetBytes("salt1234")
        Dim objPDB As New System.Security.Cryptography.Rfc2898DeriveBytes(strPassword, bytSalt)
        Dim bytKey() As Byte = objPDB.GetBytes(32)
        Return bytKey
    End Function

    ' Creating the Initialization Vector
    Private Function CreateIV(ByVal strPassword As String) As Byte()
        ' Same derivation as CreateKey, but asking for 16 bytes, which matches RijndaelManaged's
        ' default 128-bit block size that the IV length must equal.
        Dim bytSalt() As Byte = System.Text.Encoding.ASCII.GetBytes("salt1234")
        Dim objPDB As New System.Security.Cryptography.Rfc2898DeriveBytes(strPassword, bytSalt)
        Dim bytIV() As Byte = objPDB.GetBytes(16)
        Return bytIV
    End Function
    ''' <summary>
    ''' Streams strInputFile through a Rijndael transform into strOutputFile. RijndaelManaged keeps
    ''' its defaults (CBC mode, PKCS7 padding), so a file only decrypts with the same key and IV it
    ''' was encrypted with.
    ''' </summary>
    Private Sub EncryptOrDecryptFile(ByVal strInputFile As String, _
                              ByVal strOutputFile As String, _
                              ByVal bytKey() As Byte, _
                              ByVal bytIV() As Byte, _
                              ByVal Direction As CryptoAction)
        ' Opening for read only, with FileMode.Open, throws if the encrypted manual is missing,
        ' and that exception is not caught here or in the caller.
        fsInput = New FileStream(strInputFile, _
                                 FileMode.Open, FileAccess.Read)

        fsOutput = New FileStream(strOutputFile, _
                                  FileMode.OpenOrCreate, FileAccess.Write)
        ' OpenOrCreate keeps an existing file's bytes, so the file is truncated to zero. Otherwise
        ' a shorter result would leave the tail of an older output behind.
        fsOutput.SetLength(0) 'clear the content if there is any

        ' VB array bounds are inclusive, so this array holds 4097 bytes; each read asks for at
        ' most 4096 of them.
        Dim bytBuffer(4096) As Byte 'holds a block of bytes for processing
        Dim lngBytesProcessed As Long = 0 'running count of bytes processed
        Dim lngFileLength As Long = fsInput.Length 'the input file's length
        Dim intBytesInCurrentBlock As Integer 'current bytes being processed
        Dim csCryptoStream As CryptoStream = Nothing
        ' The key and IV passed to CreateEncryptor or CreateDecryptor set the key size (here 256
        ' bits); the manager's own generated key is not used.
        Dim rmCrypto As RijndaelManaged = New RijndaelManaged()


        ' Both directions wrap fsOutput in write mode. For decryption the ciphertext is read
        ' plainly from fsInput, and only plaintext reaches the output file.
        Select Case Direction
            Case CryptoAction.ActionEncrypt
                csCryptoStream = New CryptoStream(fsOutput, _
                   rmCrypto.CreateEncryptor(bytKey, bytIV), _
                   CryptoStreamMode.Write)
                Exit Select

            Case CryptoAction.ActionDecrypt
                csCryptoStream = New CryptoStream(fsOutput, _
                   rmCrypto.CreateDecryptor(bytKey, bytIV), _
                   CryptoStreamMode.Write)
                Exit Select

        End Select

        ' The loop runs until the counted bytes reach the input length taken before the loop.
        ' Example: a 10,000-byte file is read as 4096, 4096 and 1808 bytes, and the total 10,000
        ' ends it.
        While lngBytesProcessed < lngFileLength
            intBytesInCurrentBlock = _
                fsInput.Read(bytBuffer, 0, 4096)
            ' Only the bytes actually read are passed on, so the short final block is not padded
            ' with stale buffer contents.
            csCryptoStream.Write(bytBuffer, 0, _
                intBytesInCurrentBlock)
            lngBytesProcessed = lngBytesProcessed + _
                                CLng(intBytesInCurrentBlock)

        End While
        ' Closing the CryptoStream flushes the final block: padding is added on encrypt, and
        ' checked and removed on decrypt. It also closes fsOutput. A wrong key or damaged input
        ' usually shows up here as a CryptographicException.
        csCryptoStream.Close()
        fsInput.Close()
        fsOutput.Close()

    End Sub
    ''' <summary>
    ''' Builds the tree from labs-sim.txt, a key=value file read line by line. A sectionname line
    ''' adds a top-level node. NumberOfLabs caps how many of the following labname lines become
    ''' children of the latest section. Other keys are ignored here but used by
    ''' fetch_labindexfor_labname, View_LabManual and proctocheck_labsenabledinsection.
    ''' </summary>
    Private Sub proctoadd_labnametotreeviewcontrol()
        Dim labsid As Integer
        Dim subnodeno As Integer = 0
        Dim strlblinfofilename As String = "labs-sim.txt"

        Dim strlblinfofile As String = ""
        strlblinfofile = App_path() & "\" & strlblinfofilename
        Dim Aryline() As String
        Dim nodecnt As Integer = 0
        If File.Exists(strlblinfofile) = True Then
            ' The file is opened read-only and the reader is closed once the loop ends; a missing
            ' file leaves the tree empty without any message.
            Dim objfileread As New FileStream(strlblinfofile, FileMode.Open, FileAccess.Read)
            Dim Readinfo As New StreamReader(objfileread)

            'Under upgrade the variable labsid is increased by +1 for next lab
            While Readinfo.Peek <> -1

                ' Aryline(0) is the key and Aryline(1) the text up to any second '='. Values keep
                ' their inner spacing, so the other routines Trim node text before comparing it
                ' with lab_name or strparentnode.
                Aryline = Split(Trim(Readinfo.ReadLine), "=")
                Aryline(0) = Trim(Aryline(0))

                ' A new section resets the child counter, so each section's NumberOfLabs limit
                ' counts only its own labs.
                If Aryline(0) = "sectionname" Then
                    'load the lab nodes
                    subnodeno = 0
                    nodecnt += 1
                    trlabexercise.Nodes.Add(Aryline(1))

                ElseIf Aryline(0) = "NumberOfLabs" Then
                    ' The string is converted to Integer on assignment. Example: NumberOfLabs=3
                    ' followed by four labname lines adds only the first three, because the fourth
                    ' sees subnodeno = 3, which is not less than 3.
                    labsid = Aryline(1)
                ElseIf Aryline(0) = "labname" And subnodeno < labsid Then
                    ' Children always attach to the most recently added section, index nodecnt -
                    ' 1, so labname lines must come after their section's sectionname line.
                    trlabexercise.Nodes(nodecnt - 1).Nodes.Add(Aryline(1))
                    subnodeno += 1
                End If
            End While
            Readinfo.Close()
        End If
    End Sub
    ''' <summary>
    ''' Creates the viewer in code, docks it to fill paneladobereader, and opens the decrypted
    ''' manual at its first page. A COM failure, for example when the viewer component is not
    ''' registered, is shown in a message box instead of stopping the form load.
    ''' </summary>
    Private Sub procto_disp_labmanual()

        'create instance of adobereader
        Try
            adobereader = New AxAcroPDFLib.AxAcroPDF
            paneladobereader.Controls.Add(adobereader)
            adobereader.Visible = True
            adobereader.Dock = DockStyle.Fill
            ' CreateControl forces the ActiveX control's handle to exist, which the control needs
            ' before LoadFile and the page calls that follow.
            adobereader.CreateControl()
            adobereader.LoadFile(app_path1() & "\" & "Complab-Manual.pdf")
            adobereader.gotoFirstPage()
            adobereader.Refresh()


        Catch ex As COMException
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Offers to resume the lab flagged last_attempted=yes. Only the first row the reader returns
    ''' is used. Ordinal column 0 is read as the lab index, 2 as the named destination in the
    ''' manual, and 3 as the lab's file name, so these positions depend on the Lab_Exercises column
    ''' order.
    ''' </summary>
    Private Sub check_lastattemptedlab()
        'last_attempted means labs attempted and not completed.
        ' in lab_exercises table last attempted field is updated as true in case of labs attempted but not completed. So we need to check for the records with lastattempted field as true. If multiple records are there then most recent attempted lab name needs to checked and diaply the lab manual contents.
        Dim strlabfilepath As String = ""
        Dim namedestforlab As String = ""
        Dim intlabind As Integer
        Dim blnlabisattempted As Boolean


        Dim cmdchecklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("select * from Lab_Exercises where last_attempted=yes", con)
        Dim datareaderforchecklab As OleDb.OleDbDataReader = cmdchecklab.ExecuteReader

        ' With no flagged row, blnlabisattempted stays False and the method returns without a
        ' prompt.
        If datareaderforchecklab.HasRows Then
            datareaderforchecklab.Read()
            blnlabisattempted = True
            intlabind = datareaderforchecklab.Item(0)
            namedestforlab = datareaderforchecklab.Item(2)
            strlabfilepath = datareaderforchecklab.Item(3)
            ' Only a non-empty file name gets the \labs\ prefix, so a blank stays blank instead of
            ' becoming a bare folder path.
            If strlabfilepath <> "" Then
                strlabfilepath = "\labs\" & strlabfilepath
            End If

        End If
        ' The reader is closed before any further command runs on the same connection in the
        ' branches below.
        datareaderforchecklab.Close()
        If blnlabisattempted Then
            Cursor = Cursors.WaitCursor
            ' Yes hands the saved file and destination to the simulator and moves the manual to
            ' that lab. No clears every last_attempted flag and sets gintlabind to 0, so the same
            ' prompt is not raised again.
            If MessageBox.Show("Do you want to continue with the previous Lab Exercise?", "Network+ LabSim", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                'here open the lab form and load the lastattemptedlab
                gintlabind = intlabind

                'load the lab

                If mnulabmanual = True And from_exlabs = False Then
                    from_exlabs = True
                    Dim objmanual As New frmroutsim()
                    objmanual.Show()

                End If

                frmroutsim.proctoload_lastattemptedlab(strlabfilepath, namedestforlab)
                ' Moves the manual to the lab's named destination read from column 2 of the
                ' flagged row.
                adobereader.setNamedDest(namedestforlab)
                Cursor = Cursors.Default
            Else
                gintlabind = 0
                Dim cmdemptylastatmplab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set last_attempted=No", con)
                cmdemptylastatmplab.ExecuteNonQuery()
                Cursor = Cursors.Default
            End If

        End If

    End Sub
    ''' <summary>
    ''' Maps a section title, after trimming, to the named destination that marks that section in
    ''' the manual. Titles must match the labs-sim.txt section names exactly; any other title leaves
    ''' the result Nothing.
    ''' </summary>
    Private Function functoretbookmarkname(ByVal labname As String) As String
        labname = Trim(labname)

        If labname = "Networking Fundamental Labs" Then
            functoretbookmarkname = "networktroubleshootinglabs"
        ElseIf labname = "Wired (Ethernet) WorkStation Configuration" Then
            functoretbookmarkname = "Wiredethernetworkstationconfiglabs"
        ElseIf labname = "Wireless WorkStation Configuration" Then
            functoretbookmarkname = "wirelesswsconflabs"
        ElseIf labname = "Access Point and DHCP Configuration Labs" Then
            functoretbookmarkname = "apdhcpconflabs"
        ElseIf labname = "Router Configuration and Troubleshooting Labs" Then
            functoretbookmarkname = "routerconflabs"
        ElseIf labname = "Switch Configuration and Troubleshooting Labs" Then
            functoretbookmarkname = "switchconflabs"
        ElseIf labname = "Scenario labs - Home and Small Office Networks" Then
            functoretbookmarkname = "ScenarioLabs"
        End If
    End Function

    ''' <summary>
    ''' Sections tagged by check_labenabled_foreachsection, where every lab is disabled, refuse to
    ''' expand. A Tag of Nothing compares equal to an empty string in VB, so sections never tagged
    ''' still expand.
    ''' </summary>
    Private Sub trlabexercise_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trlabexercise.BeforeExpand
        If e.Node.Tag <> "" Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Handles both mouse buttons on both tree levels. Every branch stores the clicked node's
    ''' section title in strparentnode, and lab clicks also store the trimmed lab title in lab_name.
    ''' The popup-menu handlers and the reset and bookmark helpers later read these variables, not
    ''' the node.
    ''' </summary>
    Private Sub trlabexercise_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trlabexercise.NodeMouseClick
        'view lab or load the lab using popup menu. Selected node has to be marked selected
        Dim strbookmarkname As String = ""
        Dim strnamedest As String = ""

        ' Selecting the clicked node first makes a right-click act on the node under the mouse
        ' rather than on whichever node was selected before.
        trlabexercise.SelectedNode = e.Node
        trlabexercise.Select()
        'in case of parent node click right button then popup is shown.

        strparentnode = e.Node.Text
        ' The popup is shown at the click point in tree coordinates, which is why it is passed
        ' trlabexercise as the reference control.
        If e.Button = MouseButtons.Right Then
            Dim pt As Point = New Point(e.X, e.Y)
            If e.Node.Parent IsNot Nothing Then
                'enable only  the view and load lab
                strparentnode = e.Node.Parent.Text
                lab_name = e.Node.Text
                lab_name = Trim(lab_name)



                mnuviewlab.Enabled = True
                mnuloadlab.Enabled = True
                mnuresetlabs.Enabled = True
                mnubookmarklab.Enabled = True

                ' Node colour encodes the status set by the colouring routines: LightGreen means
                ' completed and Orange means attempted, so only those labs can be reset. Black
                ' (not attempted) and DarkGray (disabled) labs keep Reset greyed out.
                If (e.Node.ForeColor = Color.LightGreen Or e.Node.ForeColor = Color.Orange) Then
                    mnuresetlabs.Enabled = True
                    mnuresetlabs.Text = "Reset the lab to default values"

                Else
                    mnuresetlabs.Enabled = False
                    mnuresetlabs.Text = "Reset the lab to default values"
                End If
                'check for labs bookmarked
                If check_labisbookmarked() Then
                    ' The caption set here is the state mnubookmarklab_Click branches on, so these
                    ' strings must match the ones tested there exactly.
                    mnubookmarklab.Text = "Clear bookmark"

                Else
                    mnubookmarklab.Text = "Bookmark lab"
                End If

                'check for labs enabled
                If checkloadlabenabled() Then
                    ' Reached only when checkloadlabenabled allows the lab under the active
                    ' profile. Viewing further depends on the profile's viewlab flag, checked
                    ' through checkviewlabenabled.
                    mnuloadlab.Enabled = True
                    mnuviewlab.Enabled = True
                    mnubookmarklab.Enabled = True
                    If checkviewlabenabled() Then
                        mnuviewlab.Enabled = True
                    Else
                        mnuviewlab.Enabled = False
                    End If
                Else
                    mnuloadlab.Enabled = False
                    mnuviewlab.Enabled = False
                    mnubookmarklab.Enabled = False
                End If

                'need to enable load configuration if config lab is opened early other than default profile we have to prevent user from loading the labs not in that profile.
                'modified profile contains view loadlab false for disabled labs

                popupmenu.Show(trlabexercise, pt)

                trlabexercise.SelectedNode = e.Node
                trlabexercise.Select()
            ElseIf e.Node.Parent Is Nothing Then
                'enable bookmark labs only

                strparentnode = e.Node.Text

                ' For a section node only reset and bookmark apply. mnuresetlabs_Click and
                ' mnubookmarklab_Click tell section actions from lab actions purely by these
                ' captions.
                mnuviewlab.Enabled = False
                mnuloadlab.Enabled = False
                mnuresetlabs.Text = "Reset all labs"
                mnubookmarklab.Text = "Bookmark all labs"

                ' The caption flips to Clear all bookmarks as soon as any one lab in the section
                ' is bookmarked, so a partly bookmarked section offers clearing, not bookmarking.
                If parentnode_checkforbookmark() = True Then
                    mnubookmarklab.Text = "Clear all bookmarks"
                Else
                    mnubookmarklab.Text = "Bookmark all labs"

                End If

                ' Reset all labs is enabled only if at least one lab in the section is completed
                ' or attempted, as parentnode_checkforreset reports.
                If parentnode_checkforreset() Then
                    mnuresetlabs.Enabled = True
                Else
                    mnuresetlabs.Enabled = False

                End If
                popupmenu.Show(trlabexercise, pt)


            End If

        ElseIf e.Button = MouseButtons.Left Then
            ' A left click on a lab first repaints the current lab's node. It then opens
            ' frmviewandloadlab modally. On return it moves the manual to the clicked lab and
            ' repaints the node of gintprevlabind, the lab loaded before the current one.
            If e.Node.Parent IsNot Nothing Then
                'parent node is found
                proctochange_forecolorof_particularnode()
                strparentnode = e.Node.Parent.Text
                lab_name = e.Node.Text
                lab_name = Trim(lab_name)
                Dim objloadlabconsole As New frmviewandloadlab()
                ' ShowDialog blocks until the dialog closes, so the manual jump and the repaint
                ' below see whatever lab state the dialog left behind.
                objloadlabconsole.ShowDialog()
                'open the lab
                Cursor = Cursors.Default
                View_LabManual()
                proctochange_forecolorof_previousnode()
            ElseIf e.Node.Parent Is Nothing Then
                'bookmark of parent nodeto be searched and load the page
                strbookmarkname = e.Node.Text
                ' A section tagged disabled does not move the manual; an untagged section jumps to
                ' the destination functoretbookmarkname gives for its title.
                If e.Node.Tag = "" Then
                    'bookmark only if not disabled..if disabled no bookmarking is allowed
                    strnamedest = functoretbookmarkname(strbookmarkname)
                    adobereader.setNamedDest(strnamedest)
                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Tells whether the lab named by lab_name may be loaded. With no profile or DefaultProfile
    ''' every lab is allowed. With a custom profile the lab needs a lab_conf row for both its index
    ''' and the profile's index.
    ''' </summary>
    Private Function checkloadlabenabled() As Boolean
        'check the lab_conf table for the labind and profind.if found then show label else disable load lab and view lab in popup menu
        Dim tmplabind As Integer = fetch_labindexfor_labname(lab_name)


        If gstrlabprofile <> "" Then

            If gstrlabprofile <> "DefaultProfile" Then
                'customized profile
                Dim tmpprofileind As Integer = fetch_profindex()
                Dim cmdchecklabenable As OleDb.OleDbCommand = New OleDb.OleDbCommand("select * from lab_conf where labind=" & tmplabind & " and profind=" & tmpprofileind, con)
                Dim dreader As OleDb.OleDbDataReader = cmdchecklabenable.ExecuteReader
                ' Only the presence of a row matters here; none of its columns are read.
                If dreader.HasRows Then
                    checkloadlabenabled = True
                Else
                    checkloadlabenabled = False
                End If
                dreader.Close()
            Else
                'default profile
                checkloadlabenabled = True
            End If
        Else
            checkloadlabenabled = True
        End If
    End Function
    ''' <summary>
    ''' Looks up the index of the profile named gstrlabprofile, passing the name as a bound
    ''' parameter. With no return type it returns an Object holding an Integer. That value is 0 when
    ''' no profile row matches, and callers then query lab_conf with profind=0.
    ''' </summary>
    Private Function fetch_profindex()
        'fetch the profile index from lab_profconfig table
        Dim cmdprefile As OleDb.OleDbCommand = New OleDb.OleDbCommand("select * from lab_profconfig where profname=?", con)
        cmdprefile.Parameters.AddWithValue("@profname", gstrlabprofile)
        Dim dbreader As OleDb.OleDbDataReader = cmdprefile.ExecuteReader
        Dim tmpprofind As Integer
        If dbreader.HasRows = True Then
            dbreader.Read()
            tmpprofind = dbreader.Item("profind")
        End If
        dbreader.Close()
        fetch_profindex = tmpprofind

    End Function
    ''' <summary>
    ''' Reads the viewlab flag from the active custom profile's lab_profconfig row. The flag belongs
    ''' to the profile, so it gives the same answer for every lab. A missing row, no profile, or
    ''' DefaultProfile all allow viewing.
    ''' </summary>
    Private Function checkviewlabenabled() As Boolean

        'if prof is loaded and view lab = false then skip the view lab in case of loading lab or view lab
        Dim tmplabind As Integer = fetch_labindexfor_labname(lab_name)
        Dim tmpviewind As Boolean

        If gstrlabprofile <> "" Then
            'profile is opened
            If gstrlabprofile <> "DefaultProfile" Then

                Dim cmdproindex As OleDb.OleDbCommand = New OleDb.OleDbCommand("select * from lab_profconfig where profname=?", con)
                cmdproindex.Parameters.AddWithValue("@profname", gstrlabprofile)
                Dim dbreader As OleDb.OleDbDataReader = cmdproindex.ExecuteReader
                If dbreader.HasRows = True Then
                    dbreader.Read()
                    tmpviewind = dbreader.Item("viewlab")

                Else
                    tmpviewind = True
                End If
                dbreader.Close()

                'now check whether its false if yes then disable the view lab else enable it

            Else
                'for default profile
                tmpviewind = True
            End If
        Else
            tmpviewind = True
        End If
        If tmpviewind = True Then
            checkviewlabenabled = True
        Else
            checkviewlabenabled = False
        End If
    End Function
    ''' <summary>
    ''' Jumps to a page by setting src to the file path followed by the #Page= open parameter.
    ''' Example: intpgnum 38 gives a src ending in Complab-Manual.pdf#Page=38.
    ''' </summary>
    Private Sub display_bookmarkedpage(ByVal intpgnum As Integer)
        adobereader.Refresh()
        adobereader.src = app_path1() & "\" & "Complab-Manual.pdf" & "#Page=" & intpgnum
    End Sub
    ''' <summary>
    ''' Maps a section title to the manual page where it starts; unmatched titles leave the Integer
    ''' result at 0. Example: Wireless WorkStation Configuration gives page 49.
    ''' </summary>
    Private Function functtoret_pagenumber(ByVal labname As String) As Integer
        'when we bookmark the labs in frmlabs ie select parent nodes or bookmark a particular lab then export the labname and get the pagenumber from pgono() function
        labname = Trim(labname)
        If labname = "Networking Fundamental Labs" Then
            functtoret_pagenumber = 5
        ElseIf labname = "Wired (Ethernet) WorkStation Configuration" Then
            functtoret_pagenumber = 38
        ElseIf labname = "Wireless WorkStation Configuration" Then
            functtoret_pagenumber = 49
        ElseIf labname = "Access Point and DHCP Configuration Labs" Then
            functtoret_pagenumber = 60
        ElseIf labname = "Router Configuration and Troubleshooting Labs" Then
            functtoret_pagenumber = 69
        ElseIf labname = "Switch Configuration and Troubleshooting Labs" Then
            functtoret_pagenumber = 96
        ElseIf labname = "Scenario labs - Home and Small Office Networks" Then
            functtoret_pagenumber = 115
        End If

    End Function

    ''' <summary>
    ''' Tells whether the lab named by lab_name is bookmarked, by reading ordinal column 8 of its
    ''' Lab_Exercises row. It always reads Lab_Exercises, whereas check_lab_bookmarked switches to
    ''' lab_conf under a custom profile. A missing row counts as not bookmarked.
    ''' </summary>
    Private Function check_labisbookmarked() As Boolean
        'fetch the labind for particular lab name
        Dim tmplabind As Integer, tmpbookmarked As Boolean
        tmplabind = fetch_labindexfor_labname(lab_name)

        Dim cmdchkben As OleDb.OleDbCommand = New OleDb.OleDbCommand("select * from Lab_Exercises where labind=" & tmplabind, con)
        Dim dbreader As OleDb.OleDbDataReader = cmdchkben.ExecuteReader
        If dbreader.HasRows = True Then
            dbreader.Read()


            tmpbookmarked = dbreader.Item(8)

        End If

        dbreader.Close()
        If tmpbookmarked = True Then
            check_labisbookmarked = True
        Else
            check_labisbookmarked = False
        End If
    End Function

    ''' <summary>
    ''' Restores placement saved by save_formsettingstoregistry from the per-user Visual Basic
    ''' program settings in the registry. Max = 2 maximises the window and Max = 1 keeps the
    ''' designer placement. Any other stored value applies the four saved bounds when they exist.
    ''' Nothing is restored until Max has been saved once.
    ''' </summary>
    Private Sub restore_formsettings()


        Dim strleft As String = GetSetting("Networkpluslabsim", "frmlabs", "Left", "")
        Dim strtop As String = GetSetting("Networkpluslabsim", "frmlabs", "Top", "")
        Dim strwidth As String = GetSetting("Networkpluslabsim", "frmlabs", "Width", "")
        Dim strheight As String = GetSetting("Networkpluslabsim", "frmlabs", "Height", "")
        Dim strmaxi As String = GetSetting("Networkpluslabsim", "frmlabs", "Max", "")
        If strmaxi <> "" Then


            ' strmaxi is a String, so these comparisons convert it to a number; the stored value
            ' must therefore be numeric.
            If strmaxi = 2 Then
                Me.WindowState = FormWindowState.Maximized


            ElseIf strmaxi = 1 Then


            Else

                ' Bounds are skipped only when all four are empty; save_formsettingstoregistry
                ' always writes the four values together, so they are normally all present or all
                ' absent.
                If strleft = "" And strtop = "" And strwidth = "" And strheight = "" Then

                Else
                    Me.Left = strleft
                    Me.Top = strtop
                    Me.Width = strwidth
                    Me.Height = strheight

                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves placement on close. When maximised it writes Max = 2 plus the maximised bounds; when
    ''' normal it writes the bounds and Max = 0. A minimised window writes nothing, so the previous
    ''' settings stay in force.
    ''' </summary>
    Private Sub save_formsettingstoregistry()
        If Me.WindowState = FormWindowState.Maximized Then
            SaveSetting("Networkpluslabsim", "frmlabs", "Max", 2)
            SaveSetting("Networkpluslabsim", "frmlabs", "Left", Me.Left)
            SaveSetting("Networkpluslabsim", "frmlabs", "Top", Me.Top)
            SaveSetting("Networkpluslabsim", "frmlabs", "Width", Me.Width)
            SaveSetting("Networkpluslabsim", "frmlabs", "Height", Me.Height)


        ElseIf Me.WindowState = FormWindowState.Normal Then

            SaveSetting("Networkpluslabsim", "frmlabs", "Left", Me.Left)
            SaveSetting("Networkpluslabsim", "frmlabs", "Top", Me.Top)
            SaveSetting("Networkpluslabsim", "frmlabs", "Width", Me.Width)
            SaveSetting("Networkpluslabsim", "frmlabs", "Height", Me.Height)
            SaveSetting("Networkpluslabsim", "frmlabs", "Max", 0)

        End If

    End Sub
    ''' <summary>
    ''' Records the current lab's completion before the manual moves to the lab selected in the
    ''' tree.
    ''' </summary>
    Private Sub mnuviewlab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuviewlab.Click
        'view the lab
        'save lab attempted and lab answers
        save_labcompleted()

        View_LabManual()

    End Sub
    ''' <summary>
    ''' Moves the manual to the lab named by lab_name. It scans labs-sim.txt for the matching
    ''' labname line, then uses the next labpath line to derive the named destination. If no lab
    ''' matches, namedestname stays empty and setNamedDest receives an empty string.
    ''' </summary>
    Private Sub View_LabManual()
        Dim strlblinfofilename As String
        Dim strlblinfofile As String
        Dim aryline() As String
        Dim namedestname As String = ""

        Dim blnfoundlabname As Boolean = False

        strlblinfofilename = "labs-sim.txt"
        strlblinfofile = App_path() & "\" & strlblinfofilename

        If File.Exists(strlblinfofile) = True Then
            Dim objfileread As New FileStream(strlblinfofile, FileMode.Open, FileAccess.Read)
            Dim Readinfo As New StreamReader(objfileread)
            While Readinfo.Peek <> -1
                ' The key is trimmed before testing, and the lab title is trimmed before it is
                ' compared with lab_name, which is stored trimmed.
                aryline = Split(Trim(Readinfo.ReadLine), "=")
                aryline(0) = Trim(aryline(0))
                If aryline(0) = "labname" Then
                    If Trim(aryline(1)) = lab_name Then
                        blnfoundlabname = True
                    End If
                ElseIf aryline(0) = "labpath" Then
                    'if lab name found then find the named destination in the lab manual
                    If blnfoundlabname = True Then
                        namedestname = Trim(aryline(1))
                        ' The destination is the second space-separated word of the path with its
                        ' first character dropped. Example: a value of abc #router5 splits into
                        ' abc and #router5, and Mid from position 2 gives router5.
                        namedestname = Split(namedestname, " ")(1)
                        namedestname = Mid(Trim(namedestname), 2)


                        'display the manual
                        Exit While
                    End If
                End If
            End While
            Readinfo.Close()
        End If
        adobereader.setNamedDest(namedestname)

    End Sub
    ''' <summary>
    ''' Loads the lab named by lab_name. It saves progress, remembers the outgoing lab in
    ''' gintprevlabind, closes leftover dialogs, refuses while the network designer is open, hides
    ''' the main window, and clears per-lab state. It then branches on gstrlabtype: CG labs open in
    ''' frmroutsim, resuming a saved configuration when there is one, and the other listed types
    ''' open in a new frmdraganddroptype.
    ''' </summary>
    Private Sub mnuloadlab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuloadlab.Click
        Cursor = Cursors.WaitCursor

        save_labcompleted()
        save_labanswers()

        ' Zero means no lab is loaded, so the previous index is kept rather than overwritten with
        ' 0.
        If gintlabind <> 0 Then
            gintprevlabind = gintlabind

        End If
        ' Leftover dialogs are closed before the designer check, so they are gone even when the
        ' load is refused.
        procto_closeopenedforms()
        If check_networkdesigner_opened() = True = True Then
            MsgBox("Please close the network designer to load the next lab")
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' The forms are reached late-bound through Object. The empty Catch ignores any failure
        ' while the main window is hidden, so the load continues regardless.
        Dim fc As Object
        Try
            For Each fc In Application.OpenForms
                If fc.Name = "frmnetsimmain" Then

                    fc.hide()
                End If
            Next
        Catch ex As Exception

        End Try

        ' Clears the outgoing lab's completion count, success flag, console result and command
        ' history before the new lab's path and type are fetched.
        gintlabcomplete = 0
        gblnlabsuccess = False
        gblnopenexp = False
        frm_load_labs = True
        Dim strexppath As String = ""
        intlabattemptedcnt = 0
        strconsoleres1 = ""
        strtmpuserconsolecommands = ""

        expfilepath = ""
        ' An empty path means the lab is absent from load_labs.txt, or a blank line came first.
        ' The CG branch below then opens nothing.
        strexppath = functoret_labpath()
        expfilepath = strexppath

        'fetch the labind 
        'fetch the labtype

        fetchlabindexfromfile()
        fetchlabtypefromtable()

        ' A non-empty result is the saved configuration of an earlier attempt. For CG labs it is
        ' restored through lastattempted_configfile1 instead of starting the lab from its default
        ' file.
        Dim strtmppreviouslab As String = functocheck_labattempted()
        If strtmppreviouslab <> "" And gstrlabtype = "CG" Then
            Cursor = Cursors.WaitCursor
            ' frmroutsim is created here only when the manual was opened on its own (mnulabmanual)
            ' and not from the simulator; from_exlabs is then set, so later loads do not create
            ' another one.
            If mnulabmanual = True And from_exlabs = False Then
                from_exlabs = True
                Dim objmanual As New frmroutsim()
                objmanual.Show()

            End If
            View_LabManual()
            proctochange_forecolorof_previousnode()
            lastattempted_configfile1(strtmppreviouslab)
            Cursor = Cursors.Default
            Exit Sub
        Else
            expfilepath = strexppath
            ' A CG lab with no path falls through without loading anything and without resetting
            ' the cursor set at the top.
            If gstrlabtype = "CG" Then
                If strexppath <> "" Then
                    If mnulabmanual = True And from_exlabs = False Then
                        from_exlabs = True
                        Dim objmanual As New frmroutsim()
                        objmanual.Show()

                    End If
                    View_LabManual()
                    proctochange_forecolorof_previousnode()
                    Cursor = Cursors.WaitCursor
                    loadlab_click1()
                    Cursor = Cursors.Default

                    Exit Sub
                End If
            Else

                Select Case gstrlabtype
                    ' Before a drag-and-drop style lab opens, any simulator, drag-and-drop or
                    ' control-panel lab window is closed, so only one lab window stays open.
                    Case "DT1", "DT2", "DT3", "HS", "CP"
                        procto_closeroutsimform()
                        procto_close_dragndropform()
                        procto_closew10labs()
                        fetchlabindexfromfile()
                        ' Setting blnisfrunning stops frmlabs_FormClosing from showing the main
                        ' window again while this lab window is open.
                        blnisfrunning = True
                        Dim objdraganddrop As New frmdraganddroptype
                        objdraganddrop.Show()
                        View_LabManual()
                        proctochange_forecolorof_previousnode()
                        Cursor = Cursors.Default

                End Select
            End If
        End If


    End Sub

    ''' <summary>
    ''' Disposes an open frmwindowscontrolpanellabs and clears blnisfrunning. The empty Catch
    ''' absorbs errors from the late-bound calls and from the form collection changing while it is
    ''' being enumerated.
    ''' </summary>
    Private Sub procto_closew10labs()
        Dim fc As Object
        Try
            For Each fc In Application.OpenForms
                If fc.Name = "frmwindowscontrolpanellabs" Then
                    blnisfrunning = False
                    fc.dispose()
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Closes frmroutsim and clears frm_load_labs and from_exlabs, so the next CG load creates the
    ''' simulator again through the mnulabmanual test.
    ''' </summary>
    Private Sub procto_closeroutsimform()
        Dim fc As Object
        Try
            For Each fc In Application.OpenForms
                If fc.Name = "frmroutsim" Then
                    frm_load_labs = False
                    from_exlabs = False

                    fc.close()
                    fc.dispose()
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Disposes an open frmdraganddroptype and clears blnisfrunning, with the same empty Catch as
    ''' the other close helpers.
    ''' </summary>
    Private Sub procto_close_dragndropform()
        Dim fc As Object
        Try
            For Each fc In Application.OpenForms
                If fc.Name = "frmdraganddroptype" Then
                    blnisfrunning = False

                    fc.dispose()
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reads the single flag in tempnetdes that records whether the network designer is open; with
    ''' no row it returns False.
    ''' </summary>
    Private Function check_networkdesigner_opened() As Boolean


        Dim netdesigcmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("select statusof_netdes from tempnetdes", con)
        Dim datareader As OleDb.OleDbDataReader = netdesigcmd.ExecuteReader
        Dim blnnetdes As Boolean
        If datareader.HasRows Then
            datareader.Read()
            blnnetdes = datareader.Item(0)
        End If

        datareader.Close()
        check_networkdesigner_opened = blnnetdes


    End Function

    Private Sub procto_loadnetworkdesigner()

    End Sub

    ''' <summary>
    ''' Finds the file path for lab_name in load_labs.txt, which uses the same labname-then-labpath
    ''' layout as labs-sim.txt. A blank line anywhere before the match stops the search with a
    ''' not-supported message and returns an empty string. A lab that is never found also returns
    ''' empty, but silently.
    ''' </summary>
    Private Function functoret_labpath() As String

        'load labs path
        Dim aryline() As String
        Dim blnfoundlabname As Boolean = False
        Dim strlblinfofile As String = App_path() & "\load_labs.txt"
        Dim labpath As String = ""
        Dim bln As String

        If File.Exists(strlblinfofile) = True Then
            Dim objfileread As New FileStream(strlblinfofile, FileMode.Open, FileAccess.Read)
            Dim Readinfo As New StreamReader(objfileread)
            While Readinfo.Peek <> -1
                bln = Readinfo.ReadLine()
                bln = Trim(bln)
                ' Example: if the target lab's entry follows a blank separator line, the user sees
                ' the message and mnuloadlab_Click gets no path.
                If bln = "" Then
                    MsgBox("This version doesn't support this lab", MsgBoxStyle.Information)
                    Readinfo.Close()
                    Return bln

                Else

                    ' Unlike the blank test, this line is not trimmed again before splitting; only
                    ' the key and the lab title are trimmed for comparison.
                    aryline = Split(bln, "=")
                    aryline(0) = Trim(aryline(0))
                    If aryline(0) = "labname" Then
                        If Trim(aryline(1)) = lab_name Then
                            blnfoundlabname = True
                        End If
                    ElseIf aryline(0) = "labpath" Then
                        If blnfoundlabname = True Then
                            labpath = Trim(aryline(1))


                            Exit While
                        End If
                    End If

                End If
            End While
            Readinfo.Close()
        End If
        Return labpath

    End Function

    ''' <summary>
    ''' Sets gblnopenexp when the path contains user_conf, the folder where saved lab configurations
    ''' live. InStr is 1-based and returns 0 when the text is absent.
    ''' </summary>
    Private Sub checkforexpfilepathfolder(ByVal filepath As String)
        Dim namesfoundin_strfilepath As Integer = InStr(1, filepath, "user_conf")
        If namesfoundin_strfilepath = 0 Then
            gblnopenexp = False
        ElseIf namesfoundin_strfilepath > 0 Then
            gblnopenexp = True
        End If

    End Sub

    ''' <summary>
    ''' Repaints every lab node from the database, then decides which part of the tree is open. For
    ''' each node it applies the status colour, then bold if bookmarked, then DarkGray if a custom
    ''' profile disables it. A disabled lab therefore loses its bold even when bookmarked. Finally
    ''' it expands the section named by strparentnode, or, if none matches, selects the node named
    ''' by lab_name.
    ''' </summary>
    Public Sub procto_changeforecolor_oftreenode()
        Dim parentnode As TreeNode

        For Each parentnode In trlabexercise.Nodes
            For Each subnode As TreeNode In parentnode.Nodes
                'find the id for subnodeclicked
                Dim subnodeclicked As String = subnode.Text
                subnodeclicked = Trim(subnodeclicked)
                ' Each node is selected in turn so the formatting lines below can reach it through
                ' SelectedNode.
                trlabexercise.SelectedNode = subnode


                trlabexercise.ShowNodeToolTips = True
                Dim labind As Integer = fetch_labindexfor_labname(subnodeclicked)

                Dim strlabattempted As String = check_lab_attempted(labind)
                ' Example: a row with last_attempted and lab_completed both yes gives lc, so the
                ' node turns LightGreen with the tooltip Lab has been completed.
                If strlabattempted = "lc" Then
                    trlabexercise.SelectedNode.ForeColor = Color.LightGreen
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab has been completed"

                ElseIf strlabattempted = "la" Then
                    trlabexercise.SelectedNode.ToolTipText = "Lab attempted but not completed"
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                    trlabexercise.SelectedNode.ForeColor = Color.Orange
                ElseIf strlabattempted = "lna" Then
                    trlabexercise.SelectedNode.ForeColor = Color.Black

                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab not attempted"
                End If
                'need to check for the following conditions;
                'a. check for labsbookmarked or not,  
                'b. disabled labs

                If check_lab_bookmarked(labind) Then
                    ' BeginUpdate and EndUpdate bracket the font change so the tree redraws once.
                    trlabexercise.BeginUpdate()

                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                    trlabexercise.SelectedNode.ToolTipText = "Lab bookmarked"
                    trlabexercise.EndUpdate()
                End If
                'check for labs are disabled while loading lab setting file during startup or once setting is changed

                If gstrlabprofile <> "" Then
                    'profile is opened
                    If gstrlabprofile <> "DefaultProfile" Then
                        ' Runs only under a custom profile. A lab without a lab_conf row for that
                        ' profile is greyed out, and its regular font replaces any bookmark bold.
                        If check_labenabled(labind) = False Then
                            trlabexercise.BeginUpdate()

                            trlabexercise.SelectedNode.ForeColor = Color.DarkGray

                            trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                            trlabexercise.SelectedNode.ToolTipText = "Lab has been disabled"
                            trlabexercise.EndUpdate()
                        End If
                    End If
                End If
            Next
        Next




        ' Section nodes are not restyled by this routine; only their expansion is reset here.
        trlabexercise.CollapseAll()
        Dim node As New TreeNode
        For Each node In trlabexercise.Nodes
            ' Returning at the first matching section means lab_name is used only when
            ' strparentnode names no section, as after form load.
            If Trim(node.Text) = Trim(strparentnode) Then
                trlabexercise.SelectedNode = node
                trlabexercise.SelectedNode.Expand()
                Return
            Else
                trlabexercise.SelectedNode.Collapse()
            End If
            Dim subnode As TreeNode
            For Each subnode In node.Nodes
                'find the id for subnodeclicked
                Dim subnodeclicked As String = subnode.Text
                subnodeclicked = Trim(subnodeclicked)
                If subnodeclicked = lab_name Then
                    trlabexercise.SelectedNode = subnode
                    trlabexercise.SelectedNode.Expand()
                    Exit For
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Classifies a lab from its last_attempted and lab_completed flags. Both true gives lc,
    ''' attempted but not completed gives la, and neither gives lna. The row comes from
    ''' Lab_Exercises with no profile or DefaultProfile, otherwise from lab_conf for the active
    ''' profile. A missing row leaves both flags False, which gives lna.
    ''' </summary>
    Private Function check_lab_attempted(ByVal intlabind As Integer) As String
        Dim strselcmd As String = ""
        Dim tmpprofind As Integer
        Dim blnattempt As Boolean, blncompleted As Boolean
        If gstrlabprofile = "" Then
            strselcmd = "select * from Lab_Exercises where labind=" & intlabind
        ElseIf gstrlabprofile = "DefaultProfile" Then
            strselcmd = "select * from Lab_Exercises where labind=" & intlabind
        ElseIf gstrlabprofile <> "" Then
            tmpprofind = fetch_profindex()
            strselcmd = "select * from lab_conf where labind=" & intlabind & " and profind=" & tmpprofind
        End If
        Dim cmdfetchlab As OleDb.OleDbCommand = New OleDb.OleDbCommand(strselcmd, con)
        Dim datareader As OleDb.OleDbDataReader = cmdfetchlab.ExecuteReader
        If datareader.HasRows Then
            datareader.Read()
            blnattempt = datareader.Item("last_attempted")
            blncompleted = datareader.Item("lab_completed")

        End If
        datareader.Close()
        ' These codes are what every caller tests: lc paints LightGreen, la Orange, lna black.
        If blnattempt = True And blncompleted = True Then
            check_lab_attempted = "lc"
        ElseIf blnattempt = True And blncompleted = False Then
            check_lab_attempted = "la"
        ElseIf blnattempt = False And blncompleted = False Then
            check_lab_attempted = "lna"
        End If
    End Function
    ''' <summary>
    ''' Returns the index for a lab title by scanning labs-sim.txt. It remembers the latest labindex
    ''' line and stops at the labname line equal to strsubnode, so a lab's labindex line must come
    ''' before its labname line. Example: labindex=14 followed by labname=Configure DHCP returns 14
    ''' for Configure DHCP.
    ''' </summary>
    Private Function fetch_labindexfor_labname(ByVal strsubnode As String) As Integer
        Dim labsid As Integer
        Dim strlblinfofilename As String = "labs-sim.txt"
        Dim strlblinfofile As String = ""
        strlblinfofile = App_path() & "\" & strlblinfofilename
        Dim Aryline() As String
        If File.Exists(strlblinfofile) = True Then
            Dim objfileread As New FileStream(strlblinfofile, FileMode.Open, FileAccess.Read)
            Dim Readinfo As New StreamReader(objfileread)
            While Readinfo.Peek <> -1
                Aryline = Split(Trim(Readinfo.ReadLine), "=")
                Aryline(0) = Trim(Aryline(0))
                If Aryline(0) = "labindex" Then
                    labsid = Aryline(1)

                ElseIf Aryline(0) = "labname" Then

                    ' Comparison is on the trimmed title, which is why callers pass trimmed node
                    ' text or lab_name.
                    If Trim(Aryline(1)) = strsubnode Then
                        Exit While
                    End If

                End If
            End While
            Readinfo.Close()
        End If
        Return labsid
    End Function
    ''' <summary>
    ''' Resets every lab for the active profile. Config files are deleted before the tables are
    ''' updated, because proctodelete_configfiles reads each row's lab_conf_filename, which the
    ''' reset then overwrites with NA. It is refused while the lab configuration window is open.
    ''' </summary>
    Private Sub mnuresetalllabs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuresetalllabs.Click
        'delete the config files and reset the values of lab_exercises table and the labs attempted completed and the update the forecolor of the labs in treeview nodes


        If blnconfiglabopen = False Then
            proctodelete_configfiles()

            proctoreset_tables_forlabprofiles()
            gintlabcomplete = 0
            gintlabind = 0
            gblnlabsuccess = False

            'reset check box to unchecked
            update_labanswers_todef()
            ' After the flags are cleared, stored answers are reset and related entries deleted,
            ' then the whole tree is repainted to show every lab as not attempted.
            delete_table_entry()
            del_cptable_entry()

            procto_changeforecolor_oftreenode()
        Else
            MsgBox("Please close Lab Configuration window")

        End If
    End Sub
    ''' <summary>
    ''' With no profile or DefaultProfile, every Lab_Exercises row is reset, including its config
    ''' file name. A custom profile resets only its own lab_conf rows and leaves their file names as
    ''' they are.
    ''' </summary>
    Private Sub proctoreset_tables_forlabprofiles()
        'for default profile delete all the entries in the tables and reset
        'for customized profiles update the lab_conf table in case of labs in the profiles only and if no profiles loaded then update the Lab_exercises

        If gstrlabprofile = "" Then
            Dim cmdresetlab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set last_attempted=no ,lab_completed=no,lab_conf_filename='NA'", con)
            cmdresetlab.ExecuteNonQuery()


        ElseIf gstrlabprofile = "DefaultProfile" Then
            Dim cmdresetlab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set last_attempted=no ,lab_completed=no,lab_conf_filename='NA'", con)
            cmdresetlab.ExecuteNonQuery()


        ElseIf gstrlabprofile <> "" Then
            Dim tmpprofind As Integer = fetch_profindex()
            Dim cmdresetlab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update lab_conf set last_attempted=no ,lab_completed = no where profind=" & tmpprofind, con)
            cmdresetlab.ExecuteNonQuery()

        End If


    End Sub
    Private Sub proctodelete_configfiles()
        'find out the labs modified for the corresponding profile
        'fetch the config file for each labind and delete the file from user_conf folder.

        Dim cmdfetchlabs As OleDb.OleDbCommand
        Dim strfetchquery As String = ""

        If gstrlabprofile = "" Then
            strfetchquery = "select * from Lab_Exercises"
            cmdfetchlabs = New OleDb.OleDbCommand(strfetchquery, con)

        ElseIf gstrlabprofile = "DefaultProfile" Then
            strfetchquery = "select * from Lab_Exercises"
            cmdfetchlabs = New OleDb.OleDbCommand(strfetchquery, con)

        ElseIf gstrlabprofile <> "" Then
            'find profind for the profilename
            Dim tmpprofind As Integer = fetch_profindex()
            strfetchquery = "select * from lab_conf where profind=" & tmpprofind
            cmdfetchlabs = New OleDb.OleDbCommand(strfetchquery, con)
        End If


        Dim strfilename As String
        Dim dbreader As OleDb.OleDbDataReader = cmdfetchlabs.ExecuteReader
        ' This local expfilepath shadows the lab path variable of the same name, so deleting files
        ' here leaves the loaded lab's path unchanged.
        Dim expstrfilename, expfilepath As String
        Dim arystr() As String
        While dbreader.Read
            'fetch the config filename for each labind

            strfilename = IIf(IsDBNull(dbreader.Item("lab_conf_filename")) = True, "NA", dbreader.Item("lab_conf_filename"))


            expfilepath = App_path() & "\user_conf\" & strfilename
            If File.Exists(expfilepath) Then
                File.Delete(expfilepath)
            End If
            ' The base name is the text before the first dot. Example: a.b.cfg gives a.txt as the
            ' companion file to delete.
            arystr = Split(strfilename, ".")
            If UBound(arystr) > 0 Then
                expstrfilename = arystr(0)
                expstrfilename = expstrfilename & ".txt"
                expfilepath = App_path() & "\user_conf\" & expstrfilename
                If File.Exists(expfilepath) Then
                    File.Delete(expfilepath)
                End If
            End If

        End While
        dbreader.Close()



    End Sub

    ''' <summary>
    ''' Resets either the clicked lab or every lab in the clicked section, chosen by the caption
    ''' NodeMouseClick set. Both paths ask for confirmation first, and both are refused while the
    ''' lab configuration window is open.
    ''' </summary>
    Private Sub mnuresetlabs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuresetlabs.Click
        Cursor = Cursors.WaitCursor


        Dim stryesno As String
        'if config window is open then dont allow lab to be reset
        If blnconfiglabopen = True Then
            MsgBox("Please close the Lab Configuration window ")
            Cursor = Cursors.Default
            Exit Sub
        End If

        If mnuresetlabs.Text = "Reset the lab to default values" Then

            Dim tmplabind As Integer = fetch_labindexfor_labname(lab_name)
            ' MsgBox returns a MsgBoxResult that is stored in a String; comparing it with vbNo
            ' converts both sides to numbers.
            stryesno = MsgBox("Do you want to reset this lab?", MsgBoxStyle.YesNo)
            If stryesno = vbNo Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            'delete the configfile for this lab
            fetchconfig_filename_delete(tmplabind)
            ' The file was deleted in the step above, before this update overwrites
            ' lab_conf_filename; the delete needs that name to find the file.
            update_tablefor_resetlabs(tmplabind)
            procto_changeforecolor_oftreenode()

            ' When the reset lab is the one loaded now, the open lab is reset too: CG labs through
            ' the simulator's proctoreset_defvalues, other types by deleting their stored entries.
            If tmplabind = gintlabind Then
                If mnulabmanual = True And from_exlabs = False Then
                    Dim objmanual As New frmroutsim()

                End If
                If gstrlabtype = "CG" Then
                    ' The simulator on screen was made with New; the default instance stands in when none is open.
                    Dim frmsim As frmroutsim = If(functoret_openroutsim(), frmroutsim)
                    frmsim.proctoreset_defvalues()

                Else
                    delete_labtype_entries(tmplabind)
                End If


                ' The manual is moved back to the reset lab so the user sees its instructions from
                ' the start.
                View_LabManual()
                MsgBox("Lab has been reset to default values", MsgBoxStyle.OkOnly, "Reset Lab")

            Else
                MsgBox("Lab has been reset to default values", MsgBoxStyle.OkOnly, "Reset Lab")
            End If
            Cursor = Cursors.Default

        ElseIf mnuresetlabs.Text = "Reset all labs" Then
            stryesno = MsgBox("Do you want to reset all labs in this section ?", MsgBoxStyle.YesNo)
            If stryesno = vbNo Then
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' Works on the section stored in strparentnode by the right-click, not on the
            ' currently selected node.
            proctoreset_labsinsection()
            procto_changeforecolor_oftreenode()
            Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Writes the reset flags for one lab: not attempted, not completed, and lab_reset yes. The
    ''' file name becomes NA, or UA in a custom profile's lab_conf row. The answer tables are keyed
    ''' by labind only, so their reset applies whichever profile is active.
    ''' </summary>
    Private Sub update_tablefor_resetlabs(ByVal intlabind As Integer)
        'update the lab_exercises table for the particular labind
        'update the lab_conf table for the particular labind and profind
        Dim cmdresetlab As OleDb.OleDbCommand

        If gstrlabprofile = "" Then
            cmdresetlab = New OleDb.OleDbCommand("update Lab_Exercises set last_attempted=No,lab_completed=No,lab_reset=yes,lab_conf_filename='NA' where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()
            'delete the corresponding labs from Labs answers table,console_answers and gui answers
            cmdresetlab = New OleDb.OleDbCommand("update Lab_Answers set labsuccess=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()


            cmdresetlab = New OleDb.OleDbCommand("update LabConsole_Answers set userans=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()

            cmdresetlab = New OleDb.OleDbCommand("update Lab_GUIAnswers set labsuccess=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()

        ElseIf gstrlabprofile = "DefaultProfile" Then
            cmdresetlab = New OleDb.OleDbCommand("update Lab_Exercises set last_attempted=No,lab_completed=No,lab_reset=yes,lab_conf_filename='NA' where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()
            'delete the corresponding labs from Labs answers table,console_answers and gui answers
            cmdresetlab = New OleDb.OleDbCommand("update Lab_Answers set labsuccess=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()


            cmdresetlab = New OleDb.OleDbCommand("update LabConsole_Answers set userans=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()

            cmdresetlab = New OleDb.OleDbCommand("update Lab_GUIAnswers set labsuccess=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()

        ElseIf gstrlabprofile <> "" Then
            Dim tmpprofind As Integer = fetch_profindex()
            cmdresetlab = New OleDb.OleDbCommand("update lab_conf set last_attempted=No,lab_completed=No,lab_reset=yes,lab_conf_filename='UA' where labind=" & intlabind & " and profind=" & tmpprofind, con)
            cmdresetlab.ExecuteNonQuery()
            'delete the corresponding labs from Labs answers table,console_answers and gui answers
            cmdresetlab = New OleDb.OleDbCommand("update Lab_Answers set labsuccess=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()


            cmdresetlab = New OleDb.OleDbCommand("update LabConsole_Answers set userans=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()

            cmdresetlab = New OleDb.OleDbCommand("update Lab_GUIAnswers set labsuccess=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()
        End If

    End Sub
    ''' <summary>
    ''' Deletes one lab's saved configuration file and its .txt companion from user_conf. The name
    ''' comes from Lab_Exercises, or from lab_conf under a custom profile. With no row the name
    ''' stays empty and the path is the user_conf folder itself, which File.Exists reports as not a
    ''' file.
    ''' </summary>
    Private Sub fetchconfig_filename_delete(ByVal intlabind As Integer)
        ' find out the corresponding profindex for the selected profname and then fetch the configfilename for particular labind and profind
        Dim strselcmd As String

        Dim configfile_name As String = ""
        strselcmd = ""
        If gstrlabprofile = "" Then
            strselcmd = "select * from Lab_Exercises where labind=" & intlabind
        ElseIf gstrlabprofile = "DefaultProfile" Then
            strselcmd = "select * from Lab_Exercises where labind=" & intlabind
        ElseIf gstrlabprofile <> "" Then
            'find profind for the profilename
            Dim tmpprofind As Integer = fetch_profindex()

            strselcmd = "select * from lab_conf where labind=" & intlabind & " and profind=" & tmpprofind
        End If


        Dim cmdfetch As OleDb.OleDbCommand = New OleDb.OleDbCommand(strselcmd, con)
        Dim dbreader As OleDb.OleDbDataReader = cmdfetch.ExecuteReader
        If dbreader.HasRows = True Then
            dbreader.Read()
            configfile_name = IIf(IsDBNull(dbreader.Item("lab_conf_filename")) = True, "NA", dbreader.Item("lab_conf_filename"))
        End If
        dbreader.Close()


        Dim filepath As String = App_path() & "\user_conf\" & configfile_name

        If File.Exists(filepath) = True Then

            File.Delete(filepath)

        End If
        Dim arystr() As String
        Dim configfile As String

        arystr = Split(configfile_name, ".")
        ' UBound above 0 means the name contained at least one dot; NA and empty names skip the
        ' companion delete.
        If UBound(arystr) > 0 Then
            configfile = arystr(0)
            configfile = configfile & ".txt"
            filepath = App_path() & "\user_conf\" & configfile
            If File.Exists(filepath) = True Then

                File.Delete(filepath)

            End If
        End If


    End Sub
    ''' <summary>
    ''' Opening the File menu recomputes which items apply. Reset all labs needs at least one row
    ''' with last_attempted set. View bookmarked labs and Clear bookmarks need at least one
    ''' bookmarked row. Both scans cover only the active profile's rows.
    ''' </summary>
    Private Sub mnufile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnufile.Click
        'enable or disable reset all or only for the view labs bookmarks only based on that condition
        Dim strselcmd As String = ""
        Dim blnattempt As Boolean
        Dim blnbookmark As Boolean
        Dim tmpprofind As Integer

        If gstrlabprofile = "" Then
            strselcmd = "select * from Lab_Exercises"
        ElseIf gstrlabprofile = "DefaultProfile" Then
            strselcmd = "select * from Lab_Exercises"
        ElseIf gstrlabprofile <> "" Then
            tmpprofind = fetch_profindex()
            strselcmd = "select * from lab_conf where profind=" & tmpprofind
        End If
        Dim cmdfetchlab As OleDb.OleDbCommand = New OleDb.OleDbCommand(strselcmd, con)
        Dim datareader As OleDb.OleDbDataReader = cmdfetchlab.ExecuteReader
        ' The scan stops at the first True; when it reaches the end instead, the flag holds the
        ' last row's value, which is False. With no rows it stays False.
        While datareader.Read
            blnattempt = datareader.Item("last_attempted")
            If blnattempt = True Then
                Exit While
            End If
        End While
        datareader.Close()

        'in case of bookmarks check for the fields in lab_conf also
        If gstrlabprofile = "" Then
            strselcmd = "select * from Lab_Exercises"
        ElseIf gstrlabprofile = "DefaultProfile" Then
            strselcmd = "select * from Lab_Exercises"
        ElseIf gstrlabprofile <> "" Then
            tmpprofind = fetch_profindex()
            strselcmd = "select * from lab_conf where profind=" & tmpprofind
        End If

        Dim cmdfetchbookmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand(strselcmd, con)
        Dim bookmarkreader As OleDb.OleDbDataReader = cmdfetchbookmarklab.ExecuteReader
        While bookmarkreader.Read
            blnbookmark = bookmarkreader.Item("lab_bookmarked")
            If blnbookmark = True Then
                Exit While
            End If
        End While
        bookmarkreader.Close()


        If blnattempt = True Then
            mnuresetalllabs.Enabled = True

        Else
            mnuresetalllabs.Enabled = False
        End If
        If blnbookmark = True Then
            mnuviewbookmarklabs.Enabled = True
            mnuclearbookmarks.Enabled = True

        Else
            mnuviewbookmarklabs.Enabled = False
            mnuclearbookmarks.Enabled = False
        End If
    End Sub

    Private Sub mnuresetalllabs_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuresetalllabs.MouseHover
        mnuresetalllabs.ToolTipText = "Resets to default values"
    End Sub

    Private Sub mnuexit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuexit.MouseHover
        mnuexit.ToolTipText = "Closes Lab Workout Manual"
    End Sub

    ''' <summary>
    ''' Acts on the caption NodeMouseClick set. Single-lab captions update the row for lab_name and
    ''' restyle its node; section captions hand off to the section helpers. It is refused while the
    ''' lab configuration window is open.
    ''' </summary>
    Private Sub mnubookmarklab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnubookmarklab.Click
        Dim stryesno As String
        Dim tmplabind As Integer
        Dim tmpprofind As Integer

        ''fetch the lab index for particular lab name from popup menu
        tmplabind = fetch_labindexfor_labname(lab_name)
        If blnconfiglabopen = False Then
            ' Only clearing asks for confirmation; adding a bookmark, or bookmarking or clearing a
            ' whole section, runs at once.
            If mnubookmarklab.Text = "Clear bookmark" Then
                stryesno = MsgBox("Do you want to clear the bookmark ?", MsgBoxStyle.YesNo)
                If stryesno = vbNo Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                If gstrlabprofile = "" Then
                    Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set lab_bookmarked=no where labind=" & tmplabind, con)
                    cmdmarklab.ExecuteNonQuery()
                ElseIf gstrlabprofile = "DefaultProfile" Then
                    Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set lab_bookmarked=no where labind=" & tmplabind, con)
                    cmdmarklab.ExecuteNonQuery()
                ElseIf gstrlabprofile <> "" Then
                    tmpprofind = fetch_profindex()
                    Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update lab_conf set lab_bookmarked=no where labind=" & tmplabind & " and profind=" & tmpprofind, con)
                    cmdmarklab.ExecuteNonQuery()
                End If
                'remove the bold font for this labname
                update_nodefont_afterbookmark("cl")

            ElseIf mnubookmarklab.Text = "Bookmark lab" Then
                'bookmark this lab in lab_exercises
                If gstrlabprofile = "" Then
                    Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set lab_bookmarked=yes where labind=" & tmplabind, con)
                    cmdmarklab.ExecuteNonQuery()
                ElseIf gstrlabprofile = "DefaultProfile" Then
                    Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set lab_bookmarked=yes where labind=" & tmplabind, con)
                    cmdmarklab.ExecuteNonQuery()
                ElseIf gstrlabprofile <> "" Then
                    tmpprofind = fetch_profindex()
                    Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update lab_conf set lab_bookmarked=yes where labind=" & tmplabind & " and profind=" & tmpprofind, con)
                    cmdmarklab.ExecuteNonQuery()
                End If
                'make the bookmarked labs in bold letters
                update_nodefont_afterbookmark("bk")

            ElseIf mnubookmarklab.Text = "Bookmark all labs" Then
                update_tablefor_bookmarked_section()
            ElseIf mnubookmarklab.Text = "Clear all bookmarks" Then
                update_tablefor_clearedbookmarked_section()
            End If
        Else
            MsgBox("Please close Lab Configuration window")

        End If
    End Sub
    ''' <summary>
    ''' Restyles the node titled lab_name: cl sets it regular and bk sets it bold. The node is then
    ''' expanded and deselected if selected, and the search stops at the first match in its section.
    ''' </summary>
    Private Sub update_nodefont_afterbookmark(ByVal strtmpstat As String)
        Dim node As TreeNode
        For Each node In trlabexercise.Nodes
            Dim subnode As TreeNode
            For Each subnode In node.Nodes
                'find the id for subnodeclicked
                If Trim(subnode.Text) = lab_name Then
                    If strtmpstat = "cl" Then
                        subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                    ElseIf strtmpstat = "bk" Then
                        trlabexercise.BeginUpdate()
                        subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                        trlabexercise.EndUpdate()
                    End If
                    subnode.Expand()
                    If subnode.IsSelected = True Then
                        trlabexercise.SelectedNode = Nothing


                    End If
                    Exit For
                End If

            Next
        Next
    End Sub
    ''' <summary>
    ''' Bookmarks every lab in the section named by strparentnode, in the table for the active
    ''' profile. It bolds each node and expands the section. Under a custom profile fetch_profindex
    ''' runs once per lab.
    ''' </summary>
    Private Sub update_tablefor_bookmarked_section()

        Dim parentnode As TreeNode
        Dim strlabname As String = ""
        Dim tmplabind As Integer = 0
        Dim tmpprofind As Integer
        For Each parentnode In trlabexercise.Nodes
            If Trim(parentnode.Text) = Trim(strparentnode) Then
                Dim tmpparentname As String = Trim(parentnode.Text)

                Dim subnode As TreeNode
                For Each subnode In parentnode.Nodes
                    'find the id for subnodeclicked
                    strlabname = subnode.Text
                    strlabname = Trim(strlabname)
                    tmplabind = fetch_labindexfor_labname(strlabname)

                    If gstrlabprofile = "" Then
                        Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set lab_bookmarked=yes where labind=" & tmplabind, con)
                        cmdmarklab.ExecuteNonQuery()
                    ElseIf gstrlabprofile = "DefaultProfile" Then
                        Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set lab_bookmarked=yes where labind=" & tmplabind, con)
                        cmdmarklab.ExecuteNonQuery()
                    ElseIf gstrlabprofile <> "" Then
                        tmpprofind = fetch_profindex()
                        Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update lab_conf set lab_bookmarked=yes where labind=" & tmplabind & " and profind=" & tmpprofind, con)
                        cmdmarklab.ExecuteNonQuery()
                    End If
                    trlabexercise.BeginUpdate()
                    subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                    trlabexercise.EndUpdate()
                    parentnode.Expand()
                Next

            End If
        Next
    End Sub
    ''' <summary>
    ''' Resets every lab in the section named by strparentnode. For each lab the config file is
    ''' deleted before its row is reset, since the delete reads lab_conf_filename.
    ''' </summary>
    Private Sub proctoreset_labsinsection()
        'fetch the labid
        'delete the config files
        'update the values in the table
        Dim parentnode As TreeNode
        Dim strlabname As String = ""
        Dim tmplabind As Integer = 0
        For Each parentnode In trlabexercise.Nodes
            If Trim(parentnode.Text) = Trim(strparentnode) Then

                Dim tmpparentname As String = Trim(parentnode.Text)
                Dim subnode As TreeNode
                For Each subnode In parentnode.Nodes

                    strlabname = subnode.Text
                    strlabname = Trim(strlabname)

                    'fetch the labindex for labname
                    tmplabind = fetch_labindexfor_labname(strlabname)
                    ''delete the configfile for this lab
                    fetchconfig_filename_delete(tmplabind)

                    'update the lab table
                    proctoreset_labsinsection_forprofile(tmplabind)
                Next

            End If
        Next

    End Sub
    ''' <summary>
    ''' Makes the same table updates as update_tablefor_resetlabs, applied to one lab of a section
    ''' being reset.
    ''' </summary>
    Private Sub proctoreset_labsinsection_forprofile(ByVal intlabind As Integer)
        'fetch the labind & profind
        Dim cmdresetlab As OleDb.OleDbCommand

        If gstrlabprofile = "" Then
            cmdresetlab = New OleDb.OleDbCommand("update Lab_Exercises set last_attempted=No,lab_completed=No,lab_reset=yes,lab_conf_filename='NA' where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()
            'delete the corresponding labs from Labs answers table,console_answers and gui answers
            cmdresetlab = New OleDb.OleDbCommand("update Lab_Answers set labsuccess=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()


            cmdresetlab = New OleDb.OleDbCommand("update LabConsole_Answers set userans=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()

            cmdresetlab = New OleDb.OleDbCommand("update Lab_GUIAnswers set labsuccess=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()

        ElseIf gstrlabprofile = "DefaultProfile" Then
            cmdresetlab = New OleDb.OleDbCommand("update Lab_Exercises set last_attempted=No,lab_completed=No,lab_reset=yes,lab_conf_filename='NA' where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()
            'delete the corresponding labs from Labs answers table,console_answers and gui answers
            cmdresetlab = New OleDb.OleDbCommand("update Lab_Answers set labsuccess=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()


            cmdresetlab = New OleDb.OleDbCommand("update LabConsole_Answers set userans=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()

            cmdresetlab = New OleDb.OleDbCommand("update Lab_GUIAnswers set labsuccess=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()

        ElseIf gstrlabprofile <> "" Then
            Dim tmpprofind As Integer = fetch_profindex()
            cmdresetlab = New OleDb.OleDbCommand("update lab_conf set last_attempted=No,lab_completed=No,lab_reset=yes,lab_conf_filename='UA' where labind=" & intlabind & " and profind=" & tmpprofind, con)
            cmdresetlab.ExecuteNonQuery()
            'delete the corresponding labs from Labs answers table,console_answers and gui answers
            cmdresetlab = New OleDb.OleDbCommand("update Lab_Answers set labsuccess=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()


            cmdresetlab = New OleDb.OleDbCommand("update LabConsole_Answers set userans=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()

            cmdresetlab = New OleDb.OleDbCommand("update Lab_GUIAnswers set labsuccess=no where labind=" & intlabind, con)
            cmdresetlab.ExecuteNonQuery()

        End If

    End Sub
    ''' <summary>
    ''' Repaints the node of the lab loaded before the current one (gintprevlabind), whose title is
    ''' looked up in Lab_Exercises. The status colour is applied first and bookmark bold after it.
    ''' Nothing happens while gintprevlabind is 0, which is the case until a second lab has been
    ''' loaded.
    ''' </summary>
    Private Sub proctochange_forecolorof_previousnode()
        Dim parentnode As TreeNode
        Dim tmpint As Integer
        If gintprevlabind <> 0 Then
            tmpint = gintprevlabind
            If tmpint > 0 And tmpint <> 0 Then
                Dim strsplabname As String
                strsplabname = fetchlabnameforlabind(tmpint)
                strsplabname = Trim(strsplabname)
                For Each parentnode In trlabexercise.Nodes
                    Dim subnode As TreeNode
                    For Each subnode In parentnode.Nodes
                        Dim tmplabstr As String
                        ' Nodes are matched by trimmed title, so a lab title repeated in another
                        ' section would be repainted there as well.
                        If Trim(subnode.Text) = strsplabname Then
                            tmplabstr = check_lab_attempted(tmpint)
                            If tmplabstr = "lc" Then
                                subnode.ForeColor = Color.LightGreen
                                subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                                subnode.ToolTipText = "Lab has been completed"
                            ElseIf tmplabstr = "la" Then
                                subnode.ToolTipText = "Lab attempted but not completed"
                                subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                                subnode.ForeColor = Color.Orange
                            ElseIf tmplabstr = "lna" Then
                                subnode.ForeColor = Color.Black

                                subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                                subnode.ToolTipText = "Lab not attempted"
                            End If

                            If check_lab_bookmarked(tmpint) = True Then

                                trlabexercise.BeginUpdate()
                                subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                                subnode.ToolTipText = "Lab bookmarked"
                                trlabexercise.EndUpdate()


                            End If
                            Exit For

                        End If
                    Next
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the labname column for a lab index from Lab_Exercises. With no row it returns
    ''' Nothing, which the callers' Trim turns into an empty string that matches no node.
    ''' </summary>
    Private Function fetchlabnameforlabind(ByVal intlabind As Integer) As String
        Dim tmplabname As String
        Dim labnamecmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("select labname from Lab_Exercises where labind=" & intlabind, con)
        Dim dbreader As OleDb.OleDbDataReader = labnamecmd.ExecuteReader
        If dbreader.HasRows Then
            dbreader.Read()
            tmplabname = dbreader.Item(0)
        End If
        dbreader.Close()
        fetchlabnameforlabind = tmplabname
    End Function
    ''' <summary>
    ''' Repaints only the current lab's node (gintlabind) with status and bookmark styling. It then
    ''' expands the section named by strparentnode, or selects the node named by lab_name.
    ''' </summary>
    Public Sub proctochange_forecolorof_particularnode1()
        ' collapse all parents so that selected node is viewed
        Dim node As TreeNode, strlabname As String = ""
        If gintlabind <> 0 Then
            For Each node In trlabexercise.Nodes
                Dim parentnodeclicked As String = node.Text
                parentnodeclicked = Trim(parentnodeclicked)

                Dim subnode As TreeNode
                For Each subnode In node.Nodes
                    'find the id for subnodeclicked
                    Dim subnodeclicked As String = subnode.Text
                    subnodeclicked = Trim(subnodeclicked)
                    strlabname = fetchlabnameforlabind(gintlabind)
                    strlabname = Trim(strlabname)

                    If subnodeclicked = Trim(strlabname) Then
                        Dim tmplab As String = check_lab_attempted(gintlabind)

                        If tmplab = "lc" Then
                            subnode.ForeColor = Color.LightGreen

                            subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                            subnode.ToolTipText = "Lab has been completed"
                        ElseIf tmplab = "la" Then
                            subnode.ToolTipText = "Lab attempted but not completed"
                            subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                            subnode.ForeColor = Color.Orange
                        ElseIf tmplab = "lna" Then
                            subnode.ForeColor = Color.Black
                            subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                            subnode.ToolTipText = "Lab not attempted"
                        End If

                        'also update for labs bookmarked in the node values

                        If check_lab_bookmarked(gintlabind) = True Then
                            trlabexercise.BeginUpdate()

                            subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                            subnode.ToolTipText = "Lab bookmarked"
                            trlabexercise.EndUpdate()

                        End If
                        ' The node is expanded and then deselected if it was selected, so its new
                        ' colour and font are not covered by the selection highlight.
                        subnode.Expand()
                        If subnode.IsSelected = True Then

                            trlabexercise.SelectedNode = Nothing

                        End If

                        Exit For

                    End If

                Next
            Next


        End If
        Dim node1 As New TreeNode
        For Each node1 In trlabexercise.Nodes
            If Trim(node1.Text) = Trim(strparentnode) Then
                trlabexercise.SelectedNode = node1
                trlabexercise.SelectedNode.Expand()
                Exit For
            Else
                If trlabexercise.SelectedNode IsNot Nothing Then

                    trlabexercise.SelectedNode.Collapse()

                End If
            End If

            Dim subnode As TreeNode
            For Each subnode In node1.Nodes
                'find the id for subnodeclicked
                Dim subnodeclicked As String = subnode.Text
                subnodeclicked = Trim(subnodeclicked)

                If Trim(subnodeclicked) = lab_name Then
                    trlabexercise.SelectedNode = subnode
                    trlabexercise.SelectedNode.Expand()
                    Exit For
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Repaints the current lab's node like proctochange_forecolorof_particularnode1, and also
    ''' greys it when a custom profile disables it. When IsProfileLoading is set, it then repaints
    ''' the whole tree once through the custom or default profile routine. It clears the flag so
    ''' later calls skip that work.
    ''' </summary>
    Public Sub proctochange_forecolorof_particularnode()
        ' collapse all parents so that selected node is viewed
        Dim node As TreeNode, strlabname As String = ""
        If gintlabind <> 0 Then
            For Each node In trlabexercise.Nodes
                Dim parentnodeclicked As String = node.Text
                parentnodeclicked = Trim(parentnodeclicked)

                Dim subnode As TreeNode
                For Each subnode In node.Nodes
                    'find the id for subnodeclicked
                    Dim subnodeclicked As String = subnode.Text
                    subnodeclicked = Trim(subnodeclicked)
                    strlabname = fetchlabnameforlabind(gintlabind)
                    strlabname = Trim(strlabname)

                    If subnodeclicked = Trim(strlabname) Then
                        Dim tmplab As String = check_lab_attempted(gintlabind)

                        If tmplab = "lc" Then
                            subnode.ForeColor = Color.LightGreen

                            subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                            subnode.ToolTipText = "Lab has been completed"
                        ElseIf tmplab = "la" Then
                            subnode.ToolTipText = "Lab attempted but not completed"
                            subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                            subnode.ForeColor = Color.Orange
                        ElseIf tmplab = "lna" Then
                            subnode.ForeColor = Color.Black
                            subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                            subnode.ToolTipText = "Lab not attempted"
                        End If

                        'also update for labs bookmarked in the node values

                        If check_lab_bookmarked(gintlabind) = True Then
                            trlabexercise.BeginUpdate()

                            subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                            subnode.ToolTipText = "Lab bookmarked"
                            trlabexercise.EndUpdate()

                        End If
                        'if labs are disabled then adjust the forcolor  of the labs here
                        If gstrlabprofile <> "" Then
                            'profile is opened
                            If gstrlabprofile <> "DefaultProfile" Then
                                ' Disabled styling is applied last, so it overrides both the
                                ' status colour and the bookmark bold.
                                If check_labenabled(gintlabind) = False Then
                                    trlabexercise.BeginUpdate()

                                    subnode.ForeColor = Color.DarkGray

                                    subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                                    subnode.ToolTipText = "Lab has been disabled"
                                    trlabexercise.EndUpdate()

                                End If
                            End If
                        End If
                        subnode.Expand()

                        If subnode.IsSelected = True Then

                            trlabexercise.SelectedNode = Nothing

                        End If

                        Exit For

                    End If

                Next
            Next


        End If

        If gstrlabprofile <> "" Then

            If gstrlabprofile <> "DefaultProfile" Then
                ' IsProfileLoading makes the full repaint happen once per profile change instead
                ' of on every activation.
                If IsProfileLoading = True Then
                    proctochecklabenabled_foralllabs()
                    IsProfileLoading = False
                End If
            Else
                If IsProfileLoading = True Then
                    proctochecklabenabled_fordefprofile()
                    IsProfileLoading = False
                End If
            End If


        End If
        Dim node1 As New TreeNode

        ' Unlike procto_changeforecolor_oftreenode, this pass only expands the section named by
        ' strparentnode; it does not look for lab_name.
        For Each node1 In trlabexercise.Nodes
            If Trim(node1.Text) = Trim(strparentnode) Then
                trlabexercise.SelectedNode = node1

                trlabexercise.SelectedNode.Expand()

                Exit For
            Else
                If trlabexercise.SelectedNode IsNot Nothing Then

                    trlabexercise.SelectedNode.Collapse()

                End If
            End If

        Next

    End Sub
    ''' <summary>
    ''' Repaints all lab nodes for DefaultProfile, where no lab is disabled: status colour first,
    ''' then bold for bookmarks. Section nodes are then reset to black and untagged, so BeforeExpand
    ''' lets them open. Finally the node named lab_name is revealed without staying selected.
    ''' </summary>
    Private Sub proctochecklabenabled_fordefprofile()
        Dim labstr As String
        Dim labind As Integer

        Dim tmptreenodes As TreeNodeCollection = trlabexercise.Nodes

        Dim parentnode As TreeNode
        For Each parentnode In tmptreenodes
            For Each subnode As TreeNode In parentnode.Nodes
                'find the id for subnodeclicked
                labstr = subnode.Text
                labstr = Trim(labstr)


                trlabexercise.SelectedNode = subnode
                trlabexercise.ShowNodeToolTips = True
                labind = fetch_labindexfor_labname(labstr)

                Dim strlabattempted As String = check_lab_attempted(labind)
                If strlabattempted = "lc" Then
                    trlabexercise.SelectedNode.ForeColor = Color.LightGreen
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab has been completed"

                ElseIf strlabattempted = "la" Then
                    trlabexercise.SelectedNode.ToolTipText = "Lab attempted but not completed"
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                    trlabexercise.SelectedNode.ForeColor = Color.Orange
                ElseIf strlabattempted = "lna" Then
                    trlabexercise.SelectedNode.ForeColor = Color.Black

                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab not attempted"
                End If
                'check for labs bookmarked or not



                If check_lab_bookmarked(labind) Then
                    trlabexercise.BeginUpdate()
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                    trlabexercise.SelectedNode.ToolTipText = "Lab bookmarked"
                    trlabexercise.EndUpdate()
                End If

            Next
        Next

        'reset the forecolor of the sections for the default profile
        proctocheck_labsenabledinsection_defprofile()

        ' Everything is collapsed before the lab_name node is expanded, so only the current lab's
        ' branch is left open.
        trlabexercise.CollapseAll()

        Dim node1 As TreeNode
        For Each parentnode In tmptreenodes
            For Each node1 In parentnode.Nodes
                If Trim(node1.Text) = Trim(lab_name) Then
                    trlabexercise.SelectedNode = node1
                    trlabexercise.SelectedNode.Expand()

                    If trlabexercise.SelectedNode.IsSelected = True Then
                        trlabexercise.SelectedNode = Nothing

                    End If

                    Exit For
                End If
            Next
        Next


    End Sub
    ''' <summary>
    ''' A lab is enabled under the active profile when lab_conf has a row for its index and the
    ''' profile's index. Every caller in this form reaches it only under a custom profile, where
    ''' fetch_profindex has a name to look up.
    ''' </summary>
    Private Function check_labenabled(ByVal intlabind As Integer) As Boolean
        Dim tmpprofind As Integer = fetch_profindex()

        Dim cmdsellab As OleDb.OleDbCommand = New OleDb.OleDbCommand("select * from lab_conf where labind=" & intlabind & " and profind=" & tmpprofind, con)
        Dim dbreader As OleDb.OleDbDataReader = cmdsellab.ExecuteReader
        If dbreader.HasRows Then
            check_labenabled = True
        Else
            check_labenabled = False
        End If
        dbreader.Close()
    End Function
    ''' <summary>
    ''' Repaints the previous lab's node like proctochange_forecolorof_previousnode, with an extra
    ''' disabled-lab step under a custom profile.
    ''' </summary>
    Private Sub proctochange_forcolorof_previousnode()
        Dim parentnode As TreeNode
        Dim tmpint As Integer
        If gintprevlabind <> 0 Then
            tmpint = gintprevlabind
            If tmpint > 0 And tmpint <> 0 Then
                Dim strsplabname As String
                strsplabname = fetchlabnameforlabind(tmpint)
                strsplabname = Trim(strsplabname)
                For Each parentnode In trlabexercise.Nodes
                    Dim subnode As TreeNode
                    For Each subnode In parentnode.Nodes
                        Dim tmplabstr As String
                        If Trim(subnode.Text) = strsplabname Then
                            tmplabstr = check_lab_attempted(tmpint)
                            If tmplabstr = "lc" Then
                                subnode.ForeColor = Color.LightGreen
                                subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                                subnode.ToolTipText = "Lab has been completed"
                            ElseIf tmplabstr = "la" Then
                                subnode.ToolTipText = "Lab attempted but not completed"
                                subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                                subnode.ForeColor = Color.Orange
                            ElseIf tmplabstr = "lna" Then
                                subnode.ForeColor = Color.Black

                                subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                                subnode.ToolTipText = "Lab not attempted"
                            End If

                            'also update for labs bookmarked in the node values

                            If check_lab_bookmarked(tmpint) = True Then

                                trlabexercise.BeginUpdate()

                                subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                                subnode.ToolTipText = "Lab bookmarked"
                                trlabexercise.EndUpdate()

                            End If
                            'if labs are disabled then adjust the forcolor  of the labs here
                            If gstrlabprofile <> "" Then
                                'profile is opened
                                If gstrlabprofile <> "DefaultProfile" Then
                                    If check_labenabled(tmpint) = False Then
                                        trlabexercise.BeginUpdate()
                                        trlabexercise.SelectedNode.ForeColor = Color.DarkGray
                                        trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                                        trlabexercise.SelectedNode.ToolTipText = "Lab has been disabled"
                                        trlabexercise.EndUpdate()
                                        Exit For

                                    End If
                                End If


                            End If

                            Exit For


                        End If
                    Next
                Next
            End If
        End If


    End Sub
    ''' <summary>
    ''' Clears the bookmark of every lab in the section named by strparentnode, in the table for the
    ''' active profile. It sets each node regular and expands the section.
    ''' </summary>
    Private Sub update_tablefor_clearedbookmarked_section()

        Dim parentnode As TreeNode
        Dim strlabname As String = ""
        Dim tmplabind As Integer = 0
        Dim tmpprofind As Integer

        For Each parentnode In trlabexercise.Nodes
            If Trim(parentnode.Text) = Trim(strparentnode) Then
                Dim tmpparentname As String = Trim(parentnode.Text)

                Dim subnode As TreeNode
                For Each subnode In parentnode.Nodes
                    'find the id for subnodeclicked
                    strlabname = subnode.Text
                    strlabname = Trim(strlabname)

                    'find the labind for strlabname
                    tmplabind = fetch_labindexfor_labname(strlabname)

                    If gstrlabprofile = "" Then
                        Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set lab_bookmarked=no where labind=" & tmplabind, con)
                        cmdmarklab.ExecuteNonQuery()
                    ElseIf gstrlabprofile = "DefaultProfile" Then
                        Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set lab_bookmarked=no where labind=" & tmplabind, con)
                        cmdmarklab.ExecuteNonQuery()
                    ElseIf gstrlabprofile <> "" Then
                        tmpprofind = fetch_profindex()
                        Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update lab_conf set lab_bookmarked=no where labind=" & tmplabind & " and profind=" & tmpprofind, con)
                        cmdmarklab.ExecuteNonQuery()
                    End If
                    'mark the node font style  for the selected node as cleared
                    subnode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                    parentnode.Expand()
                Next

            End If
        Next

    End Sub
    ''' <summary>
    ''' Shows bookmarks across the whole tree. Each lab node is set bold or regular in the tree's
    ''' own font, according to check_lab_bookmarked. Then only the sections holding at least one
    ''' bold lab are expanded.
    ''' </summary>
    Private Sub mnuviewbookmarklabs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuviewbookmarklabs.Click
        ''' sets bold for those nodes if bookmarked
        'for each node in the trlabs node set the font style to bold and expand only bookmark nodes are only set to bold period
        'parent nodes expand individually eg parent1 bold then expand all parents based on
        Dim tmptreenodes As TreeNodeCollection = trlabexercise.Nodes
        trlabexercise.CollapseAll()
        Dim parentnode As TreeNode
        For Each parentnode In tmptreenodes

            For Each subnode As TreeNode In parentnode.Nodes
                'find the id for subnodeclicked
                Dim subnodeclicked As String = subnode.Text
                subnodeclicked = Trim(subnodeclicked)
                trlabexercise.SelectedNode = subnode
                trlabexercise.ShowNodeToolTips = True

                Dim labind As Integer = fetch_labindexfor_labname(subnodeclicked)

                If check_lab_bookmarked(labind) = True Then
                    ' The tree's own font is used here, not the fixed font the colouring routines
                    ' set, so node size can change after this view.
                    trlabexercise.SelectedNode.NodeFont = New Font(trlabexercise.Font, FontStyle.Bold)
                Else
                    trlabexercise.SelectedNode.NodeFont = New Font(trlabexercise.Font, FontStyle.Regular)
                End If
            Next
        Next
        'after all the labexercises are bookmarked then expand only those bookmark labs using the font style  value

        trlabexercise.CollapseAll()
        Dim parent As TreeNode

        For Each parent In tmptreenodes

            Dim subnode As TreeNode
            For Each subnode In parent.Nodes
                ' The first pass gave every lab node a NodeFont, so reading its Style here never
                ' meets a node without one.
                If subnode.NodeFont.Style = FontStyle.Bold Then
                    parent.Expand()
                    Exit For
                End If

            Next


        Next

    End Sub
    ''' <summary>
    ''' Profile-aware bookmark test. It reads lab_bookmarked from Lab_Exercises with no profile or
    ''' DefaultProfile, and from lab_conf for the active profile otherwise. A missing row counts as
    ''' not bookmarked.
    ''' </summary>
    Private Function check_lab_bookmarked(ByVal intlabind As Integer) As Boolean
        Dim labcmd As OleDb.OleDbCommand
        ' check for labs bookmarked or not,
        Dim tmpprofind As Integer, tmpstrquery As String, tmpbookmark As Boolean = False
        tmpstrquery = ""
        If gstrlabprofile = "" Then
            tmpstrquery = "select * from Lab_Exercises where labind=" & intlabind
        ElseIf gstrlabprofile = "DefaultProfile" Then
            tmpstrquery = "select * from Lab_Exercises where labind=" & intlabind
        ElseIf gstrlabprofile <> "" Then
            'need to fetch the lab configuration from the lab_conf file
            tmpprofind = fetch_profindex()
            tmpstrquery = "select * from lab_conf where labind=" & intlabind & " and profind=" & tmpprofind



        End If
        labcmd = New OleDb.OleDbCommand(tmpstrquery, con)
        Dim dbreader As OleDb.OleDbDataReader = labcmd.ExecuteReader
        If dbreader.HasRows Then
            dbreader.Read()
            tmpbookmark = dbreader.Item("lab_bookmarked")
        End If
        dbreader.Close()
        If tmpbookmark = True Then
            check_lab_bookmarked = True
        Else
            check_lab_bookmarked = False
        End If

    End Function

    ''' <summary>
    ''' Focus moving into the viewer panel hides the tree's popup menu.
    ''' </summary>
    Private Sub paneladobereader_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles paneladobereader.Enter
        'hide the popup whenever click on pdf viewer area
        If popupmenu.Visible = True Then
            popupmenu.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clears every bookmark for the active profile in one update, then repaints the whole tree. It
    ''' is refused while the lab configuration window is open.
    ''' </summary>
    Private Sub mnuclearbookmarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuclearbookmarks.Click
        Dim tmpprofind As Integer
        If blnconfiglabopen = False Then
            If gstrlabprofile = "" Then
                Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set lab_bookmarked=no", con)
                cmdmarklab.ExecuteNonQuery()
            ElseIf gstrlabprofile = "DefaultProfile" Then
                Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update Lab_Exercises set lab_bookmarked=no", con)
                cmdmarklab.ExecuteNonQuery()
            ElseIf gstrlabprofile <> "" Then
                tmpprofind = fetch_profindex()
                Dim cmdmarklab As OleDb.OleDbCommand = New OleDb.OleDbCommand("update lab_conf set lab_bookmarked=no where profind=" & tmpprofind, con)
                cmdmarklab.ExecuteNonQuery()
            End If
            procto_changeforecolor_oftreenode()
        Else
            MsgBox("Please close Lab Configuration window")

        End If
    End Sub
    ''' <summary>
    ''' True when any lab in the section named by strparentnode is bookmarked; the scan over that
    ''' section stops at the first one.
    ''' </summary>
    Private Function parentnode_checkforbookmark() As Boolean
        Dim parentnode As TreeNode

        Dim strlabname As String = ""
        Dim tmplabind As Integer = 0
        parentnode_checkforbookmark = False
        For Each parentnode In trlabexercise.Nodes
            If Trim(parentnode.Text) = Trim(strparentnode) Then
                Dim tmpparentname As String = Trim(parentnode.Text)
                Dim subnode As TreeNode
                For Each subnode In parentnode.Nodes
                    strlabname = subnode.Text
                    strlabname = Trim(strlabname)

                    tmplabind = fetch_labindexfor_labname(strlabname)
                    If check_lab_bookmarked(tmplabind) Then
                        parentnode_checkforbookmark = True
                        Exit For
                    End If

                Next

            End If
        Next


    End Function
    ''' <summary>
    ''' True when any lab in the section named by strparentnode is completed or attempted; this
    ''' decides whether Reset all labs is enabled.
    ''' </summary>
    Private Function parentnode_checkforreset() As Boolean
        Dim parentnode As TreeNode

        Dim strlabname As String = ""
        Dim tmplabind As Integer = 0
        parentnode_checkforreset = False
        For Each parentnode In trlabexercise.Nodes
            If Trim(parentnode.Text) = Trim(strparentnode) Then
                Dim tmpparentname As String = Trim(parentnode.Text)
                Dim subnode As TreeNode
                For Each subnode In parentnode.Nodes
                    strlabname = subnode.Text
                    strlabname = Trim(strlabname)

                    tmplabind = fetch_labindexfor_labname(strlabname)
                    Dim tmpstatus As String
                    tmpstatus = check_lab_attempted(tmplabind)
                    If tmpstatus = "lc" Or tmpstatus = "la" Then
                        'lab is succesful or attempted then only reset
                        parentnode_checkforreset = True
                        Exit For
                    End If
                Next

            End If
        Next


    End Function
    ''' <summary>
    ''' Closes the listed dialog forms and clears blnisfrunning for each one found.
    ''' </summary>
    Private Sub procto_closeopenedforms()

        Dim fc As Object
        Try
            ' The loop walks a copy of OpenForms because closing a form removes it from the live
            ' collection, and changing a collection while enumerating it throws.
            For Each fc In New System.Collections.ArrayList(Application.OpenForms)
                If fc.Name = "frmipv4properties" Then
                    blnisfrunning = False
                    fc.close()
                    fc.dispose()
                End If
                If fc.Name = "frmaccesspoint" Then
                    blnisfrunning = False
                    fc.close()
                    fc.dispose()
                End If
                If fc.Name = "frmdhcpserver" Then
                    blnisfrunning = False
                    fc.close()
                    fc.dispose()
                End If
                If fc.Name = "frmmacaddfilterlist" Then
                    blnisfrunning = False
                    fc.close()
                    fc.dispose()
                End If

            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Saves progress and closes open forms, then opens the admin login modally with mode string a.
    ''' It is refused while the lab configuration module is already open.
    ''' </summary>
    Private Sub mnuaddlabprofiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuaddlabprofiles.Click
        If blnconfiglabopen = False Then

            save_labcompleted()
            save_labanswers()
            closeopenedforms()
            Dim ob As New frmadminlogin("a")
            ob.ShowDialog()
        Else
            MsgBox("Lab configuration module is already opened")
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as adding profiles, but opens the admin login with mode string e.
    ''' </summary>
    Private Sub mnueditprofiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnueditprofiles.Click
        If blnconfiglabopen = False Then
            save_labcompleted()
            save_labanswers()
            closeopenedforms()
            Dim ob As New frmadminlogin("e")
            ob.ShowDialog()
        Else
            MsgBox("Lab configuration module is already opened")
        End If
    End Sub
    ''' <summary>
    ''' Saves progress before the profile dialog opens, because choosing a profile changes which
    ''' table later reads and writes go to.
    ''' </summary>
    Private Sub mnuselprofiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuselprofiles.Click
        save_labcompleted()
        save_labanswers()
        closeopenedforms()
        Dim obj As New frmselectprofiles()
        obj.ShowDialog()
        ' Runs after the dialog closes. If IsProfileLoading is set by then, this repaints the
        ' whole tree for the chosen profile; otherwise only the current lab's node.
        proctochange_forecolorof_particularnode()


    End Sub
    ''' <summary>
    ''' Repaints all lab nodes for a custom profile: status colour, bold for bookmarks, then
    ''' DarkGray for labs with no lab_conf row. It then greys and tags sections whose labs are all
    ''' disabled. Finally it collapses the tree and reveals the lab_name node without leaving it
    ''' selected.
    ''' </summary>
    Private Sub proctochecklabenabled_foralllabs()
        Dim labstr As String
        Dim labind As Integer

        Me.Cursor = Cursors.WaitCursor
        Dim tmptreenodes As TreeNodeCollection = trlabexercise.Nodes

        Dim parentnode As TreeNode
        For Each parentnode In tmptreenodes
            For Each subnode As TreeNode In parentnode.Nodes
                'find the id for subnodeclicked
                labstr = subnode.Text
                labstr = Trim(labstr)


                trlabexercise.SelectedNode = subnode
                trlabexercise.ShowNodeToolTips = True
                labind = fetch_labindexfor_labname(labstr)

                Dim strlabattempted As String = check_lab_attempted(labind)
                If strlabattempted = "lc" Then
                    trlabexercise.SelectedNode.ForeColor = Color.LightGreen
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab has been completed"

                ElseIf strlabattempted = "la" Then
                    trlabexercise.SelectedNode.ToolTipText = "Lab attempted but not completed"
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                    trlabexercise.SelectedNode.ForeColor = Color.Orange
                ElseIf strlabattempted = "lna" Then
                    trlabexercise.SelectedNode.ForeColor = Color.Black

                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab not attempted"
                End If
                'need to check for the following conditions;
                'a. check for labsbookmarked or not,  
                'b. disabled labs



                If check_lab_bookmarked(labind) Then
                    trlabexercise.BeginUpdate()
                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                    trlabexercise.SelectedNode.ToolTipText = "Lab bookmarked"
                    trlabexercise.EndUpdate()
                End If
                ' Unguarded here because the only caller runs it under a custom profile.
                If check_labenabled(labind) = False Then
                    trlabexercise.BeginUpdate()

                    trlabexercise.SelectedNode.ForeColor = Color.DarkGray

                    trlabexercise.SelectedNode.NodeFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                    trlabexercise.SelectedNode.ToolTipText = "Lab has been disabled"
                    trlabexercise.EndUpdate()
                End If
            Next
        Next


        'check the labsenabled in each section and change the forecolor which labenabled value=false
        proctocheck_labsenabledinsection()
        Me.Cursor = Cursors.Default


        trlabexercise.CollapseAll()

        Dim node1 As TreeNode
        For Each parentnode In tmptreenodes
            For Each node1 In parentnode.Nodes
                If Trim(node1.Text) = Trim(lab_name) Then
                    trlabexercise.SelectedNode = node1
                    trlabexercise.SelectedNode.Expand()

                    If trlabexercise.SelectedNode.IsSelected = True Then
                        trlabexercise.SelectedNode = Nothing

                    End If

                    Exit For
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Walks labs-sim.txt, tracking the current section title and its NumberOfLabs, and re-checks
    ''' that section at each of its labname lines. Each re-check of a section gives the same result.
    ''' </summary>
    Private Sub proctocheck_labsenabledinsection()
        Dim strlblinfofilename As String
        Dim strlblinfofile As String
        Dim aryline() As String
        Dim tmpsecname As String = ""
        Dim numlabsinsec As Integer = 0
        Dim tmplabind As Integer

        strlblinfofilename = "labs-sim.txt"
        strlblinfofile = App_path() & "\" & strlblinfofilename

        If File.Exists(strlblinfofile) = True Then
            Dim objfileread As New FileStream(strlblinfofile, FileMode.Open, FileAccess.Read)
            Dim Readinfo As New StreamReader(objfileread)
            While Readinfo.Peek <> -1
                aryline = Split(Trim(Readinfo.ReadLine), "=")
                aryline(0) = Trim(aryline(0))
                If aryline(0) = "sectionname" Then
                    tmpsecname = aryline(1)
                    tmpsecname = Trim(tmpsecname)
                ElseIf aryline(0) = "NumberOfLabs" Then
                    ' The count is taken from the file, matching the cap
                    ' proctoadd_labnametotreeviewcontrol used when it added that section's
                    ' children.
                    numlabsinsec = Trim(aryline(1))

                ElseIf aryline(0) = "labindex" Then
                    tmplabind = aryline(1)

                ElseIf aryline(0) = "labname" Then
                    check_labenabled_foreachsection(tmpsecname, numlabsinsec)

                End If
            End While
            Readinfo.Close()
        End If
    End Sub
    ''' <summary>
    ''' Counts the disabled labs under the section titled tmpsecname, then greys and tags it
    ''' disabled when that count equals intnumlabs. Example: with NumberOfLabs=4 and all four labs
    ''' missing from lab_conf, the section turns DarkGray and BeforeExpand refuses to open it. With
    ''' three of the four missing, it stays black and untagged.
    ''' </summary>
    Private Sub check_labenabled_foreachsection(ByVal tmpsecname As String, ByVal intnumlabs As Integer)
        Dim parentnode As TreeNode

        Dim strlabname As String = ""
        Dim tmplabind As Integer = 0
        Dim tmpcount As Integer = 0

        For Each parentnode In trlabexercise.Nodes
            If Trim(parentnode.Text) = Trim(tmpsecname) Then
                Dim tmpparentname As String = Trim(parentnode.Text)
                Dim subnode As TreeNode
                For Each subnode In parentnode.Nodes
                    strlabname = subnode.Text
                    strlabname = Trim(strlabname)

                    'fetch the labindex for labname
                    tmplabind = fetch_labindexfor_labname(strlabname)
                    If check_labenabled(tmplabind) = False Then
                        tmpcount = tmpcount + 1
                    End If

                Next
                If intnumlabs = tmpcount Then
                    parentnode.ForeColor = Color.DarkGray
                    parentnode.Tag = "disabled"
                    parentnode.ToolTipText = "This section labs are disabled"

                Else
                    parentnode.ForeColor = Color.Black
                    parentnode.Tag = ""
                    parentnode.ToolTipText = ""
                End If

            End If

        Next

    End Sub
    ''' <summary>
    ''' Clears every section's disabled styling and tag, because DefaultProfile disables nothing;
    ''' BeforeExpand then lets every section open again.
    ''' </summary>
    Private Sub proctocheck_labsenabledinsection_defprofile()
        For Each parentnode As TreeNode In trlabexercise.Nodes
            parentnode.ForeColor = Color.Black
            parentnode.Tag = ""
            parentnode.ToolTipText = ""
        Next

    End Sub


    ''' <summary>
    ''' Opens labsimhelp.chm from the application folder at its table of contents.
    ''' </summary>
    Private Sub mnucontent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strhelppath As String = My.Application.Info.DirectoryPath & "\" + "labsimhelp.chm"
        Help.ShowHelp(Me.ParentForm, strhelppath, HelpNavigator.TableOfContents)
    End Sub

    ''' <summary>
    ''' Shows the registration dialog modally.
    ''' </summary>
    Private Sub mnuregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim obj As New frmhelpregister()
        obj.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens the help file directly at its software licence agreement topic.
    ''' </summary>
    Private Sub mnudisclaimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strhelppath As String = My.Application.Info.DirectoryPath & "\" + "labsimhelp.chm"
        Help.ShowHelp(Me.ParentForm, strhelppath, HelpNavigator.Topic, "software_license_agreement.htm")

    End Sub

    ''' <summary>
    ''' Shows the about box modally.
    ''' </summary>
    Private Sub mnuabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim obj As New frmabout()
        obj.ShowDialog()
    End Sub
End Class
