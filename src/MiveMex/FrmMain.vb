' On load, the form looks up the product code for a fixed product name in the CodeInfo table, then
' passes it with the application path and drive letter to clsReg.IsMainValid. A valid result opens
' frmsingleuser and disposes this form; otherwise the application exits.
Imports System.Windows.Forms.Form
Imports System.Data.OleDb

Public Class frmmain
    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs before procto_calldll, whose query uses con.
        procto_accdatabase()

        procto_calldll()
    End Sub
    '----^Private Sub frmmain_Load()^----
    Private Sub procto_calldll()

        Dim strapp_path As String
        Dim strprod_name, strprod_code As String
        Dim ObjRead As OleDbDataReader
        Dim objcmd As OleDbCommand
        strapp_path = App_path()
        strprod_name = "GARTELIXNetwork+"
        Try
            objcmd = New OleDbCommand("select Product_Code from CodeInfo where Product_Name=?", con)
            objcmd.Parameters.AddWithValue("@Product_Name", strprod_name)
            ObjRead = objcmd.ExecuteReader
            ObjRead.Read()
            ' If no row matches, ObjRead(0) throws and the Catch shows the message instead.
            strprod_code = ObjRead(0)
            Dim linkcheck As New clsRegMain.clsReg
            ' Keeps only the first character of the install directory, e.g. "C" for "C:\App".
            Dim varstrdrive = My.Application.Info.DirectoryPath.Substring(0, 1)
            Dim result As Boolean = linkcheck.IsMainValid(strprod_code, strapp_path, varstrdrive)
            If result = True Then
                Dim obj_usr As New frmsingleuser
                obj_usr.Show()
                Me.Dispose(False)
            Else
                Application.Exit()
            End If
            ObjRead.Close()
        Catch ex As Exception
            MsgBox(ex.Message, , "Registration dll error")
        End Try
    End Sub
End Class
