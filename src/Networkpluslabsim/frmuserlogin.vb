' Sets up the login form and records who is using the program. On load it reads the user name from
' Profile.txt, or offers "Guest" when that file is absent. It also builds StrPid from the database
' product code and a drive serial number. On Enter it logs any non-guest name to the
' Singuser_login table using the open connection con, stores the name in gstrsuser and opens the
' main form.
Imports System.Management
Imports System.IO
Imports System.Data.OleDb

Public Class frmuserlogin
    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click
        Me.Close()
    End Sub

    Private Sub frmuserlogin_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user-initiated close ends the whole application; closes raised by code do not
        ' come through this branch.
        If e.CloseReason = CloseReason.UserClosing Then
            Dispose(False)
            Application.Exit()
            e.Cancel = False
        End If
    End Sub

    Private Sub frmuserlogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim svr1 As String
        Dim ln As String
        Dim intcnt As Integer
        'Get Product id
        StrPid = Trim(GetProdID())
        'While reading get profile information
        svr1 = ""
        intcnt = 0
        Dim profile_file As String = ""

        If (Not File.Exists(Trim(App_path_profile & "\Profile.txt"))) Then
            ' If the file does not exist then do the default settings
            txtuname.Text = "Guest"
        Else

            StrPid = Trim(GetProdID())

            Dim intfilehandle As FileStream = New FileStream(Trim(App_path_profile & "\Profile.txt"), FileMode.Open, FileAccess.Read)

            Dim sr As New StreamReader(intfilehandle)
            sr.BaseStream.Seek(0, SeekOrigin.Begin)
            ' Each line splits into a key before the first colon and a value after it, e.g.
            ' "Name:Admin" puts "Admin" into profile_file. Any key containing "Name" matches, so
            ' the last such line wins.
            Do While sr.Peek <> -1
                svr1 = (sr.ReadLine)
                intcnt = intcnt + 1
                ln = ProcessLine(svr1)
                If InStr(ln, "Name") <> 0 Then

                    profile_file = ProcessLine1(svr1)
                End If
                If InStr(ln, "Email") <> 0 Then

                    svr1 = ProcessLine1(svr1)
                End If
            Loop
            sr.Close()


            txtuname.Text = Trim(profile_file)


        End If
        gstrsuser = txtuname.Text
    End Sub


    Private Function ProcessLine(ByVal line As String) As String
        Dim linearry As String()
        linearry = line.Split(New Char() {":"c})
        Return linearry(0)
    End Function


    ''' <summary>
    ''' Returns only the text between the first and second colons, so "Name:a:b" gives "a". A line
    ''' with no colon has no second element, and indexing it raises an exception.
    ''' </summary>
    Private Function ProcessLine1(ByVal line As String) As String
        Dim linearry As String()

        linearry = line.Split(New Char() {":"c})

        Return linearry(1)
    End Function


    Public Function GetDriveVolumeNumber(Optional ByVal DriveLetter As String = "") As String
        ' Purpose : Returns a string representing the volume serial number of the specified drive.
        Dim objFS, objDrive, objLetter
        ' The late-bound FileSystemObject supplies the drive lookup and its serial number.
        objFS = CreateObject("Scripting.FileSystemObject")
        GetDriveVolumeNumber = ""
        If DriveLetter <> "" Then
            objDrive = objFS.GetDrive(DriveLetter)
        Else
            ' With no letter given, the drive holding the running executable is used.
            objDrive = objFS.GetDrive(objFS.GetDriveName(System.Windows.Forms.Application.ExecutablePath))
        End If
        ' Returns the absolute serial as text, e.g. -5 gives "5". A drive that is not ready gives
        ' "-1".
        If objDrive.IsReady Then
            GetDriveVolumeNumber = Math.Abs(objDrive.SerialNumber)
        Else
            GetDriveVolumeNumber = -1
        End If
        objDrive = Nothing
        objLetter = Nothing
        objFS = Nothing
    End Function

    Public Function GetProdID() As String
        Dim strprodid As String = ""
        Dim strDrvId As String = ""
        Dim cmdcode As OleDbCommand
        Dim accodelist As OleDbDataReader

        ' Only the first row's Product_Code is used. With no rows the code part stays empty.
        cmdcode = New OleDbCommand("SELECT Product_Code FROM CodeInfo ", con)
        accodelist = cmdcode.ExecuteReader

        If accodelist.HasRows Then
            accodelist.Read()
            strprodid = accodelist.Item(0)
        End If

        accodelist.Close()

        'drive id
        strDrvId = GetDriveVolumeNumber()
        ' The product code and drive number are joined directly, e.g. "AB" and 1234 give "AB1234".
        GetProdID = Trim(Trim(strprodid) & Trim(strDrvId))
    End Function

    Private Sub butenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butenter.Click
        Dim uname As String
        uname = txtuname.Text

        If txtuname.Text = "" Then
            MsgBox("User Name cannot be empty,Please enter user name")
            txtuname.Focus()
            Exit Sub
        Else
            ' "Guest" in any letter case is never written to the login table.
            If uname.ToUpper <> "GUEST" Then
                Dim k As OleDbCommand
                ' OleDb binds "?" placeholders by position, so the parameter name does not matter.
                k = New OleDbCommand("insert into Singuser_login (User_Name) values(?)", con)
                k.Parameters.AddWithValue("@User_Name", uname)
                k.ExecuteNonQuery()
            End If
            gstrsuser = uname
            Dim frmnetsimmain As New frmnetsimmain
            frmnetsimmain.Show()
            ' The login form is disposed after the main form is shown, which leaves the main form
            ' as the active window.
            Dispose(False)
        End If

    End Sub

End Class
