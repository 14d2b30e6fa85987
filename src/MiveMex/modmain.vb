' The launcher's shared state and helpers.
Public Module modmain
    Public con As OleDbConnection

    ' Check for updates: the installer's link read from the update list, and where it was saved.
    Public DwLink As String
    Public DownloadedFileLink As String

    ' The launcher's folder, without a trailing separator.
    Public Function App_path() As String
        Return My.Application.Info.DirectoryPath
    End Function

    ' Opens the product database, which holds the product codes (CodeInfo).
    Public Sub procto_accdatabase()
        con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & App_path() & "\ProductInfo.mdb")
        con.Open()
    End Sub
End Module
