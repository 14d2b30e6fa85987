Imports System.IO
Imports System.Net

Public Class frmexnetsim
    ''' <summary>
    ''' Opens the single-user form and then disposes this one, so going back replaces the window
    ''' instead of stacking a second one.
    ''' </summary>
    Private Sub butback_Click(sender As Object, e As EventArgs) Handles butback.Click
        Dim newfrm As New frmsingleuser
        newfrm.Show()
        Dispose()
    End Sub

    Private Sub butexit_Click(sender As Object, e As EventArgs) Handles butexit.Click
        Me.Close()
    End Sub

    Private Sub butnext_Click(sender As Object, e As EventArgs) Handles butnext.Click
        If rdonetsim.Checked Then
            Dim newproc As New Process
            ' The lab program is started from the application's own folder with a fixed argument.
            ' While it runs, this form is hidden and WaitForExit blocks the UI thread; the form
            ' reappears only after the program exits.
            Dim startInfo As New ProcessStartInfo(My.Application.Info.DirectoryPath & "/Networkpluslabsim-demo.exe", "labsimdemo")
            Me.Hide()
            newproc.StartInfo = startInfo
            newproc.Start()
            newproc.WaitForExit()
            Me.Show()
            ' Leaving here keeps the second option from being checked in the same click.
            Exit Sub
        End If
        If rdoexsim.Checked Then
            Dim newfrm As New frmmode
            ' The previous-report option on the mode form is made visible when that form is
            ' reached through this path.
            newfrm.rdoprevreport.Visible = True
            newfrm.Show()
            Dispose()

        End If
    End Sub


    ''' <summary>
    ''' A user-initiated close ends the whole application, not just this form. The handler writes
    ''' e.Cancel back with the value it had on entry, so it neither cancels nor forces the close.
    ''' </summary>
    Private Sub frmexnetsim_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim cancelFlag As Boolean = e.Cancel
        If e.CloseReason = CloseReason.UserClosing Then
            Application.Exit()
            e.Cancel = cancelFlag
        End If
    End Sub

    Private Sub mnuabout_Click(sender As Object, e As EventArgs) Handles mnuabout.Click
        Dim newabout As New frmabout
        newabout.ShowDialog()
    End Sub

    ''' <summary>
    ''' CheckExamEngineUpdates sets the shared DwLink as a side effect, and that link becomes the
    ''' download form's url.
    ''' </summary>
    Private Sub mnucheckforupdates_Click(sender As Object, e As EventArgs) Handles mnucheckforupdates.Click
        If CheckExamEngineUpdates() Then
            If MsgBox("New version of Network+ Examsim w/Labsim is available.Do you want to update now?", MsgBoxStyle.YesNo, "Updates Available") = MsgBoxResult.Yes Then
                frmdownload.url = Trim(DwLink)
                frmdownload.ShowDialog()
                Me.Hide()
                ' DwCancel is read from the download form after its dialog closes. When it is set,
                ' this form is shown again and nothing is started.
                If frmdownload.DwCancel Then
                    MsgBox("Download cancelled by user", MsgBoxStyle.Information, "Download Updates Cancelled")
                    Me.Show()
                    Exit Sub
                End If

                MsgBox("Closing the Network+ Examsim w/Labsim for updation " & DownloadedFileLink, MsgBoxStyle.Information, "Closing Application")
                ' The downloaded file is started as a separate process, and End then stops this
                ' application at once, without raising the forms' closing events.
                Process.Start(Trim(DownloadedFileLink))
                End


            End If


        Else
            MsgBox("You have latest Network+ Examsim w/Labsim", MsgBoxStyle.Information, "Check For Updates")
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the remote listing names a newer version than the running assembly. A
    ''' missing network, a failed download or any exception while parsing or comparing leads to
    ''' False; exceptions are also shown in a message box.
    ''' </summary>
    Private Function CheckExamEngineUpdates() As Boolean

        ' Any earlier copy is deleted first, so the downloaded bytes make up the whole file.
        Dim filename As String = App_path() & "\netsims.xml"
        If System.IO.File.Exists(filename) Then
            System.IO.File.Delete(filename)
        End If
        Dim SImsXmlLink As String = "https://updates.example/CE-Updates/SE/netsims.xml"
        Dim NetPlusVersion As String = ""
        Dim NetPlusBuild As String
        Dim curversion As String = My.Application.Info.Version.ToString()
        Try

            If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then

                If GetFile(SImsXmlLink, filename) Then

                    Dim doc As New Xml.XmlDocument
                    doc.Load(filename)
                    Dim mylist As Xml.XmlNodeList = doc.SelectNodes("product/productinfo")

                    For Each node As Xml.XmlNode In mylist
                        ' Children are read by position: item 0 is matched against the product
                        ' key, item 1 gives the version, item 3 the build and item 4 the download
                        ' link. The first matching entry wins.
                        If node.ChildNodes.Item(0).InnerText = "NetplusCBT" Then
                            NetPlusVersion = node.ChildNodes.Item(1).InnerText
                            NetPlusBuild = node.ChildNodes.Item(3).InnerText
                            DwLink = node.ChildNodes.Item(4).InnerText
                            Exit For
                        End If
                    Next
                    If System.IO.File.Exists(filename) Then
                        System.IO.File.Delete(filename)
                    End If

                Else
                    Return False
                End If

                Dim netversion1() As String = Split(Trim(NetPlusVersion), ".")
                Dim curversion1() As String = Split(Trim(curversion), ".")

                If New Version(CInt(Trim(netversion1(0))), CInt(Trim(netversion1(1))), CInt(Trim(netversion1(2)))) > New Version(CInt(Trim(curversion1(0))), CInt(Trim(curversion1(1))), CInt(Trim(curversion1(2)))) Then
                    Return True
                Else
                    Return False
                End If


            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try


    End Function

    Private Function GetFile(ByVal filename As String, ByVal newFile As String) As Boolean
        ' This setting is process-wide, so it also applies to every later request the application
        ' makes.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12 Or System.Net.SecurityProtocolType.Tls11 Or System.Net.SecurityProtocolType.Tls Or System.Net.SecurityProtocolType.Ssl3
        Dim req As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(filename)
        Dim response As System.Net.HttpWebResponse = Nothing
        Dim stream As System.IO.Stream = Nothing
        Dim FS As System.IO.FileStream = Nothing
        Try
            response = req.GetResponse
            stream = response.GetResponseStream
            Dim newbyte(1000000) As Byte
            Dim bytesread As Integer
            Dim offset As Integer = newbyte.Length
            Dim position As Integer = 0
            ' position counts the bytes filled and offset the room still left in the buffer. The
            ' loop stops at the end of the stream or once all 1,000,001 bytes of the buffer are
            ' used.
            While (offset > 0)


                bytesread = stream.Read(newbyte, position, offset)
                If bytesread = 0 Then
                    Exit While

                End If
                position += bytesread
                offset -= bytesread

            End While

            FS = New System.IO.FileStream(newFile, FileMode.OpenOrCreate, FileAccess.Write)
            FS.Write(newbyte, 0, position)
            Return True

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        Finally
            ' Each object is closed only if it was created, in the reverse of the order in which
            ' it was opened.
            If FS IsNot Nothing Then FS.Close()
            If stream IsNot Nothing Then stream.Close()
            If response IsNot Nothing Then response.Close()
        End Try




    End Function

    ''' <summary>
    ''' Starts the given path and blocks until that process exits. Any failure shows a generic error
    ''' box instead of propagating.
    ''' </summary>
    Private Sub ShellandWait(ByVal ProcessPath As String)

        Try

            Dim objProcess As New System.Diagnostics.Process()

            objProcess.StartInfo.FileName = ProcessPath

            objProcess.Start()

            objProcess.WaitForExit()

            objProcess.Close()

        Catch

            MessageBox.Show("Could not start process ", "Error")

        End Try

    End Sub

End Class
