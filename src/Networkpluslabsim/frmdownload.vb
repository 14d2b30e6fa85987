' The updates download window of Check for updates (the lab simulator and the launcher both
' compile this file). The caller sets url and shows it with ShowDialog; it downloads url into the
' application folder with progress. Done: DownloadedFileLink holds the downloaded file and
' DwCancel is False. Cancel (or closing the window, or a failed download): DwCancel is True.
Public Class frmdownload
    Public url As String
    Public DwCancel As Boolean
    Private WithEvents wclient As System.Net.WebClient
    Private strdownfile As String

    ' Each time the window is shown it starts a new download of url.
    Private Sub frmdownload_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        DwCancel = False
        strdownfile = Path.Combine(App_path(), Path.GetFileName(New Uri(url).LocalPath))
        prgdownload.Value = 0
        lblstatus.Text = "Downloading " & url
        wclient = New System.Net.WebClient
        wclient.DownloadFileAsync(New Uri(url), strdownfile)
    End Sub

    Private Sub wclient_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles wclient.DownloadProgressChanged
        prgdownload.Value = e.ProgressPercentage
        lblstatus.Text = "Downloaded " & e.BytesReceived & " of " & e.TotalBytesToReceive & " bytes"
    End Sub

    Private Sub wclient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles wclient.DownloadFileCompleted
        If e.Cancelled Then
            DwCancel = True
        ElseIf e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Critical, "Download Updates")
            DwCancel = True
        Else
            DownloadedFileLink = strdownfile
        End If
        If DwCancel And File.Exists(strdownfile) Then File.Delete(strdownfile)
        wclient.Dispose()
        wclient = Nothing
        Me.Close()
    End Sub

    Private Sub butcancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub

    ' Closing the window while the download runs cancels it; the window closes when it has stopped.
    Private Sub frmdownload_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If wclient IsNot Nothing Then
            e.Cancel = True
            wclient.CancelAsync()
        End If
    End Sub
End Class
