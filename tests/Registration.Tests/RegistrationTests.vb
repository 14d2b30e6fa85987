<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class RegistrationTests
    ' The start: frmReg shows the product ID (with the product code from ProductInfo.mdb) and
    ' opens the activation window in its place.
    <Fact>
    Public Sub ActivateOpensTheActivationWindow()
        Dim email As frmEmail = OpenActivation()
        Assert.StartsWith("NETPLUSLABSIM-01-", Global.Registration.My.MyProject.Forms.frmReg.txtprodid.Text)
        Assert.True(email.Visible)
        Assert.False(Global.Registration.My.MyProject.Forms.frmReg.Visible)
        email.Close()
    End Sub

    ' Continue: the key file can't be had here (or no network is up), so the user is told so and
    ' nothing is activated.
    <Fact>
    Public Sub ContinueWithoutAKeyIsRefused()
        Dim email As frmEmail = OpenActivation()
        Using closer As New ModalCloser
            email.cmdActFullVer.PerformClick()
            Assert.Single(closer.Messages)
            Assert.Contains(closer.Messages(0), {"Please request for the activation key first using above form",
                "Please check your internet connection.You can use 'Print To File' option for manual activation"})
        End Using
        email.Close()
    End Sub

    ' Print To File with no request form loaded (Mono's WebBrowser shows none): the code's own
    ' refusal, and the window stays open.
    <Fact>
    Public Sub PrintToFileWithoutTheFormIsRefused()
        Dim email As frmEmail = OpenActivation()
        Assert.Equal({"Please go to Online activation form and then use this option"},
                     ModalCloser.Shown(Sub() email.cmdPrintToFile.PerformClick()))
        Assert.True(email.Visible)
        email.Close()
    End Sub

    ' Close returns to the registration window.
    <Fact>
    Public Sub CloseReturnsToRegistration()
        Dim email As frmEmail = OpenActivation()
        email.cmdExit.PerformClick()
        Assert.True(email.IsDisposed)
        Assert.True(Global.Registration.My.MyProject.Forms.frmReg.Visible)
    End Sub

    ' Print To File's order number rules: letters, digits, "_" and "-" only, and not one
    ' character repeated.
    <Fact>
    Public Sub OrderNumberRules()
        Dim email As New frmEmail
        Assert.True(email.ValidateString("AB-12_x"))
        Assert.False(email.ValidateString("AB 12"))
        Assert.False(email.ValidateString("AB#12"))
        Assert.Equal(4L, email.CountChars("AAAA", "A"))
        Assert.Equal(3L, email.CountChars("aaAab", "a"))
        email.Dispose()
    End Sub

    ' Print To File's e-mail rules.
    <Fact>
    Public Sub EmailRules()
        Dim email As New frmEmail
        Assert.True(email.IsValidEmail("first.last@mail.example"))
        For Each strmail As String In {"name@example", "name@.example", "name.@example.com", "a@b@example.com",
                "name@example..com", "name@example.com.", "na me@example.com", "name#1@example.com", "name.example.com"}
            Assert.False(email.IsValidEmail(strmail), strmail)
        Next
        email.Dispose()
    End Sub

    ' Print To File writes the details into the shipped User folder, over any earlier file,
    ' ending with a line break.
    <Fact>
    Public Sub WritefileOverwrites()
        Dim email As New frmEmail
        Dim strfile As String = email.App_Path() + "User\ProductCode.txt"
        email.writefile(strfile, "first request, longer")
        email.writefile(strfile, "E-mail ID:a@b.example")
        Assert.Equal("E-mail ID:a@b.example" & vbCrLf, File.ReadAllText(strfile))
        File.Delete(strfile)
        email.Dispose()
    End Sub

    Private Shared Function OpenActivation() As frmEmail
        File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ProductInfo.mdb"))
        Dim reg As frmReg = Global.Registration.My.MyProject.Forms.frmReg
        reg.Show()
        reg.cmdactivate.PerformClick()
        Return Global.Registration.My.MyProject.Forms.frmEmail
    End Function
End Class
