' Runs the activation step of registration, with an embedded browser that shows the online request
' page. Activate downloads an XML key file named after the product id and reads the key from it.
' It checks the key with RegistrationClass against a product code read from a local Access
' database and the drive letter, writes a pass file, then runs the full-version executable and
' waits for it to end. Print To File reads the order reference, product id and email from fields
' of the loaded page, validates them and writes a text request the user can send by hand. The
' strBool field decides what closing the form does afterwards.
Imports System.Xml
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports clsRegistration
Imports System.ComponentModel
Imports System.Net

Public Class frmEmail
    ''' <summary>
    ''' Set True only on the activation path, just before the full version starts. FormClosing reads
    ''' it: True ends the whole application, False returns to frmReg.
    ''' </summary>
    Dim strBool As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Blocks the calling (UI) thread until the started process exits. Any exception while starting
    ''' or waiting is caught and shown as a message, so the caller always carries on after this
    ''' returns.
    ''' </summary>
    Public Sub ShellandWait(ByVal ProcessPath As String)
        Try
            Dim myProcess As New Process
            myProcess.StartInfo.FileName = ProcessPath
            myProcess.Start()
            myProcess.WaitForExit()
            myProcess.Close()
        Catch
            MessageBox.Show("Could not start process " & ProcessPath, "Error")
        End Try
    End Sub

    Public Function App_Path() As String

        ' The trailing backslash lets callers append file names directly, as in App_Path() &
        ' sProdID & ".xml".
        Return My.Application.Info.DirectoryPath & "\"

    End Function

    ''' <summary>
    ''' bAppend False means each call replaces the whole file. The text is written in the system's
    ''' default ANSI code page, and a CRLF is always added after the contents.
    ''' </summary>
    Public Function writefile(ByVal filename As String, ByVal contents As String)
        Dim bAppend = False
        Dim objWriter As New System.IO.StreamWriter(filename, bAppend, System.Text.Encoding.Default)
        objWriter.Write(contents)
        objWriter.Write(vbCrLf)
        objWriter.Close()
        Return 0
    End Function

    ''' <summary>
    ''' Counts exact matches of one character by walking the text with Mid. For example, "aAba" with
    ''' "a" gives 2, and empty text gives 0.
    ''' </summary>
    Public Function CountChars(ByVal sText As String, ByVal iCharacter As String) As Long
        Dim sTmp As String, lCount As Integer, lRet As Integer
        lCount = 0
        For lRet = 1 To Len(sText)
            sTmp = Mid(sText, lRet, 1)
            If sTmp = iCharacter Then lCount = lCount + 1
        Next
        CountChars = lCount
    End Function

    ''' <summary>
    ''' Reads Product_Code for one fixed product name from ProductInfo.mdb in the application
    ''' folder. The result is trimmed, and it is an empty string when no row matches.
    ''' </summary>
    Public Function GetPID() As String
        Dim strProdCode, strProdName, strsysPass As String
        strProdCode = ""
        strProdName = ""
        strsysPass = ""
        Dim GetSysCon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + App_Path() + "\ProductInfo.mdb;Persist Security Info=True;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")

        GetSysCon.Open()
        Dim GetSysStr As String = "Select Product_Code from CodeInfo where product_Name ='netpluswithlabsim'"
        Dim GetSysCmd As New OleDbCommand(GetSysStr, GetSysCon)
        Dim GetSysrdr As OleDbDataReader = GetSysCmd.ExecuteReader()
        ' With several matching rows, each read overwrites the previous one, so the last row wins.
        While GetSysrdr.Read
            strProdCode = GetSysrdr.Item(0)
        End While
        GetSysCon.Close()
        Return Trim(strProdCode)
    End Function

    ''' <summary>
    ''' Allows only ASCII letters, digits, underscore and hyphen, so spaces and dots fail. An empty
    ''' string returns True because the loop never runs.
    ''' </summary>
    Function ValidateString(ByVal strString As String) As Boolean
        Dim strAlpha As String
        Dim strTemp As String
        Dim i As Integer
        strAlpha = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789_-"
        ValidateString = True
        For i = 1 To Len(strString)
            strTemp = Mid(strString, i, 1)
            If InStr(strAlpha, strTemp) = 0 Then
                ValidateString = False
                Exit Function
            End If
        Next i
    End Function

    Function IsAlphaNum(ByVal sString As String) As Boolean
        IsAlphaNum = False

        ' "*[!set]*" matches when at least one character lies outside letters, digits, dot, @,
        ' underscore and hyphen. Negating it gives True only when every character is in the set,
        ' and also for an empty string.
        If sString Like "*[!0-9A-Za-z.@_-]*" = False Then
            IsAlphaNum = True
        Else
            IsAlphaNum = False
        End If
    End Function

    Function IsValidEmail(ByVal Email As String) As Boolean
        If IsAlphaNum(Email) = True Then

            Dim intAtLastPos As Integer
            Dim intAtPos As Integer
            Dim intPeriodPos As Integer
            Dim intDoubleDotPos As Integer
            Dim intDotAtPos As Integer
            Dim intAtDotPos As Integer
            Dim intSpacePos As Integer

            IsValidEmail = True

            intSpacePos = InStr(1, Email, " ", vbTextCompare)
            ' With -1 the search starts from the end, so a value different from intAtPos means the
            ' address has more than one @.
            intAtLastPos = InStrRev(Email, "@", -1, vbTextCompare)
            intAtPos = InStr(1, Email, "@", vbTextCompare)
            intAtDotPos = InStr(1, Email, "@.", vbTextCompare)
            intDotAtPos = InStr(1, Email, ".@", vbTextCompare)
            ' Starting two past the @ requires at least one character between the @ and the domain
            ' dot. When there is no @, the search starts at 2, but intAtPos = 0 already rejects
            ' the address.
            intPeriodPos = InStr(intAtPos + 2, Email, ".", vbTextCompare)
            intDoubleDotPos = InStr(intAtPos + 2, Email, "..", vbTextCompare)

            If intAtDotPos > 0 Or intDotAtPos > 0 Or intAtLastPos <> intAtPos Or intSpacePos > 0 Or intAtPos = 0 Or _
                intPeriodPos = 0 Or intDoubleDotPos > 0 Or Strings.Right(Email, 1) = "." Then
                IsValidEmail = False
            End If

        Else

            IsValidEmail = False

        End If
    End Function

    ''' <summary>
    ''' Close also raises FormClosing, which shows frmReg again while strBool is still False.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        frmReg.Show()
        Me.Close()
    End Sub

    Private Function RemoveAllSpaces(ByVal InputString As String) As String

        Dim NoSpaceString As String
        NoSpaceString = Replace(InputString, " ", vbNullString)
        Return NoSpaceString

    End Function

    ''' <summary>
    ''' GetIsNetworkAvailable only reports that some network interface is up, not that the key
    ''' server is reachable. A False from GetFile is reported as the key not having been requested
    ''' yet.
    ''' </summary>
    Private Sub cmdActFullVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActFullVer.Click

        Dim sProdID As String = frmReg.GetProdID()
        Dim url As String
        Dim strFilePath As String = App_Path() & sProdID & ".xml"

        url = "https://www.keyservice.example/KeysNew/" & sProdID & ".xml"

        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then

            If frmReg.GetFile(url, strFilePath) = True Then
                Dim reader As XmlDocument
                Dim strText As String
                reader = New XmlDocument
                strText = ""
                reader.Load(strFilePath)

                Dim nodeList As XmlNodeList
                Dim node As XmlNode
                ' "/Order" selects only a root element named Order, and the key is the text of its
                ' third child node (index 2). If the root has another name, strText stays empty.
                nodeList = reader.SelectNodes("/Order")
                For Each node In nodeList     ' for each node in the nodelist
                    strText = node.ChildNodes.Item(2).InnerText.ToString
                Next

                ' Spaces are stripped so a key stored as, for example, "AB CD" is passed on as
                ' "ABCD".
                Dim strNewKey As String = RemoveAllSpaces(strText)

                'now call dll function
                Kill(strFilePath)
                ' The downloaded XML is deleted before the key is checked, so every press of the
                ' button downloads it again.
                Dim ManualSettings As New RegistrationClass
                Dim strprodcode As String = GetPID()
                Dim strAppPath As String = My.Application.Info.DirectoryPath
                Dim strAllUserPath As String = App_Path() + "NetplusWithLabSim"
                ' The first character of the application directory, which is the drive letter for
                ' a local install, is part of what the key is checked against.
                Dim chdrive As String = strAppPath.Substring(0, 1)

                Dim bValid As Boolean = ManualSettings.IsKeyValid(strNewKey, strprodcode, chdrive)
                If bValid = True Then

                    MsgBox("Launching the full version", MsgBoxStyle.Information, "Launch Full Version")

                    Dim objWritePass As New RegistrationClass
                    Dim bValidPass As Boolean
                    Dim strprodcodeNew As String = GetPID()
                    Dim strAppPathNew As String = My.Application.Info.DirectoryPath
                    Dim strAllUserPathNew As String = App_Path() + "NetplusWithLabSim"
                    Dim chdriveNew As String = strAppPath.Substring(0, 1)
                    bValidPass = objWritePass.WritePassFile(strprodcode, strAllUserPathNew, chdriveNew)
                    If bValid = True Then
                        ' Set before Hide, so the Close that follows once the full version exits
                        ' takes the Application.Exit branch in FormClosing instead of showing
                        ' frmReg.
                        strBool = True
                        Me.Hide()
                        ShellandWait(App_Path() + "NetplusWithLabSim\CBT-networkplus-Examsim-User.exe")
                        Me.Close()
                    End If

                Else
                    MsgBox("Activation Key Error.You can use 'Print To File' option for manual activation", MsgBoxStyle.Critical, "Activation key Error")
                End If

            Else

                MsgBox("Please request for the activation key first using above form", MsgBoxStyle.Information, "Activation Key Not Requested")
            End If
        Else
            MsgBox("Please check your internet connection.You can use 'Print To File' option for manual activation", MsgBoxStyle.Exclamation, "No Internet Connection")
        End If

    End Sub

    Private Sub cmdPrintToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintToFile.Click

        Dim htmlhead As HtmlElement

        Dim doc As HtmlDocument = WebBrowser1.Document

        ' The fields below are read by id from the request form, so Print To File is refused while
        ' the browser shows no page or the submit page. This is an exact match on the URL text.
        If doc Is Nothing OrElse Trim(doc.Url.ToString()) = Trim("https://www.keyservice.example/submit3.php") Then
            MsgBox("Please go to Online activation form and then use this option", MsgBoxStyle.Exclamation, "Fill the Form")
            Exit Sub
        End If

        Dim strOrderid As String
        htmlhead = WebBrowser1.Document.GetElementById("Orderid")
        strOrderid = htmlhead.GetAttribute("Value")

        Dim strProductid As String
        htmlhead = WebBrowser1.Document.GetElementById("productid")
        strProductid = htmlhead.GetAttribute("Value")

        Dim mail As String
        htmlhead = WebBrowser1.Document.GetElementById("email")
        mail = htmlhead.GetAttribute("value")

        '##################################To validate Serial Number###################################################################
        If strOrderid = "" Then
            MsgBox("Please enter the Order Reference Number", MsgBoxStyle.Exclamation, "Enter Order Reference Number")
            Exit Sub
        End If
        ' The order reference must differ from the product id read from the same page.
        If strProductid = strOrderid Then
            MsgBox("Product id and Order Reference Number cannot be same", MsgBoxStyle.Exclamation, "Invalid Order Reference Number")
            Exit Sub
        End If

        ' The length limit applies to the trimmed value, but ValidateString below checks the
        ' untrimmed value and rejects any space anyway.
        If Len(Trim(strOrderid)) > 30 Then
            MsgBox("Order Reference Number cannot be grater than 30 digits", MsgBoxStyle.Exclamation, "Invalid Order Reference Number")
            Exit Sub
        End If

        If ValidateString(strOrderid) = False Then
            MsgBox("Please check the Order Reference Number", MsgBoxStyle.Exclamation, "Invalid Order Reference Number")
            Exit Sub
        End If

        Dim lngLenSerNum As Integer
        Dim chSerNum As String
        Dim lngCountSerNum As Integer

        ' Rejects references made of one repeated character. For example, "AAAA" gives length 4
        ' and count 4 and is rejected, while "AAAB" gives count 3 and passes.
        lngLenSerNum = Len(Trim(strOrderid))
        chSerNum = Mid(strOrderid, 1, 1)
        lngCountSerNum = CountChars(strOrderid, chSerNum)

        If lngLenSerNum = lngCountSerNum Then
            MsgBox("All characters in Order Reference Number cannot be same", MsgBoxStyle.Exclamation, "Invalid order Reference Number")
            Exit Sub
        End If
        '###################################################################################################################################
        If mail = "" Then
            MsgBox("Please Enter the Email", MsgBoxStyle.Exclamation, "Enter Email id")
            Exit Sub
        End If

        ' Together with the check below, the trimmed email must be 8 to 60 characters long before
        ' the format checks run.
        If Len(Trim(mail)) < 8 Then
            MsgBox("Email cannot be less than 8 characters", MsgBoxStyle.Exclamation, "Invalid Email id")
            Exit Sub
        End If

        If Len(Trim(mail)) > 60 Then
            MsgBox("Email cannot be greater than 60 characters", MsgBoxStyle.Exclamation, "Invalid Email id")
            Exit Sub
        End If

        If IsValidEmail(mail) = False Then
            MsgBox("Please check the email id", MsgBoxStyle.Exclamation, "Invalid Email id")
            Exit Sub
        End If

        Dim finalstring As String
        Dim finalstr1 As String
        Dim finalstr2 As String
        Dim strfilepth As String

        ' Both the country line and the locale language line carry the same text, the current
        ' culture's DisplayName.
        Dim culture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
        Dim strCountry As String = culture.DisplayName
        Dim strCulture As String = culture.DisplayName

        finalstring = "Please copy and paste the information below in to the e-mail body.Please mention the Subject of the mail as Request for Activation Key For Network+ ExamSim with LabSim"
        finalstr1 = "and send the e-mail to cs@keyservice.example"
        finalstr2 = "You will receive activation key in your e-mail id within 24 hours."
        strfilepth = (App_Path() + "User\ProductCode.txt")

        ' The User folder under the application directory must already exist, because StreamWriter
        ' does not create missing folders.
        writefile((App_Path() + "User\ProductCode.txt"), (finalstring & vbCrLf & finalstr1 & vbCrLf & finalstr2 & vbCrLf & vbCrLf & "E-mail ID:" & mail & vbCrLf & "Order Reference Number:" & strOrderid & vbCrLf & "Product ID:" & strProductid & vbCrLf & "Country: " & strCountry & vbCrLf & "Locale Language: " & strCulture & vbCrLf & "File Path: " & strfilepth))

        If MsgBox("Details written to file " + vbCrLf & (App_Path() + "User\ProductCode.txt") & vbCrLf & "Do you want to open file to view?", MsgBoxStyle.YesNo, "Print To File") = MsgBoxResult.Yes Then
            Dim strFile As String
            Dim strCmd As String
            strFile = (App_Path() + "User\ProductCode.txt")
            strCmd = "notepad " & strFile
            ' Shell returns the new process id, so any non-zero id converts to True. The file is
            ' opened without waiting for Notepad to close.
            Dim chk As Boolean = Shell(strCmd, AppWinStyle.NormalFocus)
            Exit Sub
        Else

        End If
    End Sub

    ''' <summary>
    ''' Runs for every close, including Me.Close after the full version exits and the Exit button.
    ''' </summary>
    Private Sub frmEmail_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If strBool = True Then
            Application.Exit()
        Else
            frmReg.Show()
        End If


    End Sub

    Private Sub frmEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The request form loaded here is the page whose Orderid, productid and email fields Print
        ' To File reads later.
        WebBrowser1.Navigate("https://www.keyservice.example/")
    End Sub

    ''' <summary>
    ''' Unlike the interface check used for activation, this makes a real web request. Any
    ''' exception, such as DNS, proxy or timeout failure, yields False.
    ''' </summary>
    Public Shared Function CheckForInternetConnection() As Boolean
        Try
            Using client = New WebClient()
                Using stream = client.OpenRead("http://www.google.com")
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try

    End Function

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim gotInternet As Boolean
        gotInternet = CheckForInternetConnection()
        If gotInternet = True Then
            Dim sUrl As String
            sUrl = "https://www.vendor.example/help/activation_procedure.htm#Automatic%20Activation"
            ' Process.Start with a URL hands it to the system's default browser rather than the
            ' embedded WebBrowser1.
            System.Diagnostics.Process.Start(sUrl)
        Else
            MessageBox.Show("Please check your Internet connection", "No Internet Connection")
        End If
    End Sub
End Class
