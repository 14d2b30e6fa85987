Namespace My

    Partial Friend Class MyApplication

        ' Mono's Visual Basic runtime ends the program as soon as the main form is gone, whatever
        ' ShutDownStyle says. frmmain shows the main window and disposes itself, so the forms run
        ' here until the last open form has closed or the program calls Application.Exit
        ' (AfterAllFormsClose).
        Protected Overrides Sub OnRun()
            Dim ctx As New ApplicationContext
            OnCreateMainForm()
            AddHandler System.Windows.Forms.Application.Idle, Sub() If OpenForms.Count = 0 Then ctx.ExitThread()
            MainForm.Show()
            System.Windows.Forms.Application.Run(ctx)
        End Sub
    End Class
End Namespace
