''' <summary>
''' Registration window (the start): shows the product ID and opens the activation window
''' frmEmail, which returns here when it closes.
''' </summary>
Public Class frmReg
    Private Sub frmReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtprodid.Text = GetProdID()
    End Sub

    Private Sub cmdactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdactivate.Click
        frmEmail.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The product ID that the activation request and the key file name use: the product code
    ''' followed by a number made from this computer's name and the install drive, so that the
    ''' same install always gives the same ID.
    ''' </summary>
    Public Function GetProdID() As String
        Dim strmachine As String = UCase(Environment.MachineName) & My.Application.Info.DirectoryPath.Substring(0, 1)
        Dim lngnum As Long = 0
        Dim i As Integer
        For i = 1 To Len(strmachine)
            lngnum = (lngnum * 31 + AscW(Mid(strmachine, i, 1))) Mod 100000000
        Next i
        Return frmEmail.GetPID() & "-" & Format(lngnum, "00000000")
    End Function

    ''' <summary>
    ''' Downloads url to the file localFile. True on success; any error, such as no connection,
    ''' gives False.
    ''' </summary>
    Public Function GetFile(ByVal url As String, ByVal localFile As String) As Boolean
        Try
            Using client As New System.Net.WebClient()
                client.DownloadFile(url, localFile)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
