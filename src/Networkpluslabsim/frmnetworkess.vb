' Shows a PDF lab manual in an embedded Acrobat ActiveX viewer, next to a tree of sections and
' labs used to move around in it. On load the tree is filled from lab_basic_network.txt in the
' application folder, and then the viewer is created and the manual is opened. Clicking a node
' sends the viewer to a named destination. A child node's destination comes from rereading the
' same text file for that lab's labpath entry, while a top-level node's caption is mapped through
' a fixed table. The adobreader field is shared by loading and clicking, so node clicks depend on
' procto_disp_labmanual having created it.
Imports AxAcroPDFLib
Public Class frmnetworkess
    ''' <summary>
    ''' Assigned only in procto_disp_labmanual; the click handler and display_bookmarkedpage use it
    ''' directly.
    ''' </summary>
    Dim adobreader As AxAcroPDF

    Private Sub frmnetworkess_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, including the one started from mnuexit.
        blnisfrunning = False
    End Sub

    Private Sub frmnetworkess_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tree is built before the viewer, so a COM error while opening the PDF still leaves
        ' the lab list filled.
        proctoadd_labnametotreeviewcontrol()
        procto_disp_labmanual()


    End Sub
    Private Sub procto_disp_labmanual()
        Try
            adobreader = New AxAcroPDF
            ' The control is parented and docked first, so CreateControl builds its window inside
            ' the panel at full size before LoadFile needs it.
            paneladobereader.Controls.Add(adobreader)
            adobreader.Visible = True
            adobreader.Dock = DockStyle.Fill
            adobreader.CreateControl()

            adobreader.LoadFile(App_path() & "\Basic-Networking-Lab-Manual.pdf")
            adobreader.gotoFirstPage()
            adobreader.Refresh()
        Catch com_exe As System.Runtime.InteropServices.COMException
            MsgBox(com_exe.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Reads key=value lines and builds a two-level tree, with sections as root nodes and labs as
    ''' their children.
    ''' </summary>
    Private Sub proctoadd_labnametotreeviewcontrol()
        Dim strfilepath As String = ""
        Dim intnumoflabs As Integer = 0
        Dim numofcounter As Integer = 0
        Dim strfilename As String = ""
        Dim strdatafromfile() As String
        Dim intsectioniter As Integer = 0
        strfilename = "lab_basic_network.txt"
        strfilepath = App_path() & "\" & strfilename
        If (System.IO.File.Exists(strfilepath) = True) Then
            Dim objfile As System.IO.FileStream
            objfile = New System.IO.FileStream(strfilepath, IO.FileMode.Open, IO.FileAccess.Read)
            Dim objstreamreader As New System.IO.StreamReader(objfile)
            ' Peek returns -1 at end of stream, so every line is read once.
            Do While objstreamreader.Peek <> -1
                ' Index 1 is read only for matched keys, so sectionname, NumberOfLabs and labname
                ' lines need text after the "=".
                strdatafromfile = Split(Trim(objstreamreader.ReadLine), "=")
                strdatafromfile(0) = Trim(strdatafromfile(0))
                If (strdatafromfile(0) = "sectionname") Then
                    ' The per-section count restarts, but intnumoflabs carries over until another
                    ' NumberOfLabs line appears. With NumberOfLabs=2 followed by three labname
                    ' lines, the third is dropped.
                    numofcounter = 0
                    intsectioniter = intsectioniter + 1
                    trlabexercise.Nodes.Add(strdatafromfile(1))
                ElseIf (strdatafromfile(0) = "NumberOfLabs") Then
                    intnumoflabs = CInt(strdatafromfile(1))
                ElseIf (strdatafromfile(0) = "labname" And numofcounter < intnumoflabs) Then
                    ' intsectioniter - 1 is the index of the most recently added section, so labs
                    ' attach to the section above them in the file.
                    trlabexercise.Nodes(intsectioniter - 1).Nodes.Add(strdatafromfile(1))
                    numofcounter = numofcounter + 1
                End If
            Loop
            objstreamreader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Turns a top-level caption into the PDF's named destination by exact text match; a caption
    ''' not listed returns Nothing.
    ''' </summary>
    Private Function functoretbookmarkname(ByVal strlabname As String) As String
        Dim strbookmarkname As String
        If (strlabname = "Introduction") Then
            strbookmarkname = "Introduction"
        ElseIf (strlabname = "Additional Resources") Then
            strbookmarkname = "AdditionalResources"
        ElseIf (strlabname = "Numbering Systems and Conversion") Then
            strbookmarkname = "NumberingSystemsandConversion"
        ElseIf (strlabname = "DHCP (Dynamic Host Configuration Protocol)") Then
            strbookmarkname = "DHCP"
        ElseIf (strlabname = "DOS Utilities for Troubleshooting Network problems") Then
            strbookmarkname = "DOS"
        ElseIf (strlabname = "Frequently used TCP/IP Protocols") Then
            strbookmarkname = "Frequently"
        ElseIf (strlabname = "Cisco routers: 3-layer Hierarchical model") Then
            strbookmarkname = "Cisco"
        ElseIf (strlabname = "Connectors and Cabling") Then
            strbookmarkname = "Connectors"
        ElseIf (strlabname = "Cisco Router Connectivity") Then
            strbookmarkname = "CiscoRouter"
        ElseIf (strlabname = "Wireless Connectivity Technologies") Then
            strbookmarkname = "WirelessConTec"
        ElseIf (strlabname = "Appendix") Then
            strbookmarkname = "Appendix"
        End If
        Return strbookmarkname
    End Function
    ''' <summary>
    ''' Scans the file for a labname equal to strlabname and returns the destination taken from the
    ''' first labpath line after it, or "" if none is found.
    ''' </summary>
    Private Function functo_retlabpath(ByVal strlabname As String) As String
        Dim strpath As String = ""
        Dim strdatafromfile() As String
        Dim strfilepath As String = ""
        Dim boolistrue As Boolean
        Dim strfilename As String = "lab_basic_network.txt"
        strfilepath = App_path() & "\" & strfilename
        If (System.IO.File.Exists(strfilepath) = True) Then
            Dim objfile As System.IO.FileStream
            objfile = New System.IO.FileStream(strfilepath, IO.FileMode.Open, IO.FileAccess.Read)
            Dim objstreamreader As New System.IO.StreamReader(objfile)
            Do While objstreamreader.Peek <> -1
                strdatafromfile = Split(Trim(objstreamreader.ReadLine), "=")
                ' Lines with no "=" or more than one are skipped entirely.
                If UBound(strdatafromfile) = 1 Then
                    strdatafromfile(0) = Trim(strdatafromfile(0))
                    strdatafromfile(1) = Trim(strdatafromfile(1))
                    If (strdatafromfile(0) = "labname") Then
                        If (strdatafromfile(1) = strlabname) Then
                            ' The flag stays set after the match, so the next labpath line is used
                            ' even if other labname lines come first.
                            boolistrue = True
                        End If
                    ElseIf (strdatafromfile(0) = "labpath" And boolistrue = True) Then
                        ' Example: labpath = doc #Lab1 #7 becomes ("doc", "#Lab1", "#7"); item 1
                        ' with its first character removed gives Lab1.
                        strdatafromfile = Split(Trim(strdatafromfile(1)), " ")
                        strpath = Trim(strdatafromfile(1))
                        strpath = Mid(strpath, 2)
                        Exit Do
                    End If
                End If
            Loop
            objstreamreader.Close()
        End If
        Return strpath
    End Function
    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Child nodes (labs) take their destination from the text file, and root nodes (sections) take
    ''' it from the fixed caption table.
    ''' </summary>
    Private Sub trlabexercise_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trlabexercise.NodeMouseClick
        Dim strlabname As String = ""
        Dim strbookmarkname As String
        Dim strlabpgnum As String = ""
        If Not e.Node.Parent Is Nothing Then
            strlabname = e.Node.Text
            strlabname = Trim(strlabname)
            strlabpgnum = functo_retlabpath(strlabname)
            ' An empty string is passed through when the lab has no labpath entry.
            adobreader.setNamedDest(strlabpgnum)
        ElseIf (e.Node.Parent Is Nothing) Then
            strbookmarkname = e.Node.Text
            strbookmarkname = Trim(strbookmarkname)
            strlabname = functoretbookmarkname(strbookmarkname)
            adobreader.setNamedDest(strlabname)
        End If
    End Sub
    ''' <summary>
    ''' Navigates by rebuilding src with a #Page= fragment instead of using a named destination.
    ''' </summary>
    Private Sub display_bookmarkedpage(ByVal intpgnum As Integer)
        adobreader.Refresh()
        adobreader.src = App_path() & "\Basic-Networking-Lab-Manual.pdf#Page=" & intpgnum
    End Sub
    ''' <summary>
    ''' Fixed table of page numbers keyed on caption; unmatched captions return 0.
    ''' </summary>
    Private Function functtoret_pagenumber(ByVal strlabname As String) As Integer
        Dim intpagenum As Integer
        If (strlabname = "Introduction") Then
            intpagenum = 3
        ElseIf (strlabname = "Additional Resources") Then
            intpagenum = 47
        ElseIf (strlabname = "Numbering Systems and Conversion") Then
            intpagenum = 3
        ElseIf (strlabname = "DHCP (Dynamic Host Configuration Protocol)") Then
            intpagenum = 6
        ElseIf (strlabname = "DOS Utilities for Troubleshooting Network problems") Then
            intpagenum = 16
        ElseIf (strlabname = "Frequently used TCP/IP Protocols") Then
            intpagenum = 21
        ElseIf (strlabname = "3-layer Hierarchical model") Then
            intpagenum = 24
        ElseIf (strlabname = "Connectors and Cabling") Then
            intpagenum = 25
        ElseIf (strlabname = "Cisco Router Connectivity") Then
            intpagenum = 35
        ElseIf (strlabname = "Wireless Connectivity Technologies") Then
            intpagenum = 38
        ElseIf (strlabname = "Appendix") Then
            intpagenum = 42
        End If
        Return intpagenum
    End Function
    ''' <summary>
    ''' Uses the same scan as functo_retlabpath but returns the number in the third token of the
    ''' labpath value, or 0 if no match is found.
    ''' </summary>
    Private Function functo_retlabexpagenum(ByVal strlabname As String) As Integer
        Dim strpath As String = ""
        Dim strdatafromfile() As String
        Dim strfilepath As String = ""
        Dim boolistrue As Boolean
        Dim intpagenumber As Integer = 0
        Dim strpage() As String
        Dim strfilename As String = "lab_basic_network.txt"
        strfilepath = App_path() & "\" & strfilename
        If (System.IO.File.Exists(strfilepath) = True) Then
            Dim objfile As System.IO.FileStream
            objfile = New System.IO.FileStream(strfilepath, IO.FileMode.Open, IO.FileAccess.Read)
            Dim objstreamreader As New System.IO.StreamReader(objfile)
            Do While objstreamreader.Peek <> -1
                strdatafromfile = Split(Trim(objstreamreader.ReadLine), "=")
                If UBound(strdatafromfile) = 1 Then
                    strdatafromfile(0) = Trim(strdatafromfile(0))
                    strdatafromfile(1) = Trim(strdatafromfile(1))
                    If (strdatafromfile(0) = "labname") Then
                        If (strdatafromfile(1) = strlabname) Then
                            boolistrue = True
                        End If
                    ElseIf (strdatafromfile(0) = "labpath" And boolistrue = True) Then
                        strpage = Split(Trim(strdatafromfile(1)), " ")
                        strpath = Trim(strpage(1))
                        ' A labpath value needs at least three space-separated tokens here, one
                        ' more than functo_retlabpath needs.
                        Dim strlabnumber As String = Trim(strpage(2))
                        strpath = Mid(strpath, 2)
                        ' For doc #Lab1 #7, "#7" loses its first character and CInt gives 7.
                        intpagenumber = CInt(Mid(strlabnumber, 2))
                        Exit Do
                    End If
                End If
            Loop
            objstreamreader.Close()
        End If
        Return intpagenumber
    End Function


End Class
