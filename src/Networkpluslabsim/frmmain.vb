''' <summary>
''' Exits unless command-line arguments are present; otherwise runs procto_accdatabase, shows
''' frmnetsimmain and closes this startup form.
''' </summary>
Public Class frmmain


    Private Sub frmmain_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        If Trim(Command()) = "" Then
            Application.Exit()
            Exit Sub
        End If

        procto_accdatabase()

        Dim frm As New frmnetsimmain
        frm.Show()
        Close()

    End Sub

    Private Sub procto_calldll()

    End Sub
End Class
