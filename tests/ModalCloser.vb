' Test helper: answers the message boxes and dialogs that a job shows on the test's own thread.
' A WinForms timer ticks inside the modal loop, records the text of each message box and presses
' the answer the test gave (Yes, No, OK ...) by closing the box with that result.
Public Class ModalCloser
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Private ReadOnly timer As New Timer With {.Interval = 50}

    Public Sub New()
        AddHandler timer.Tick, AddressOf CloseModals
        timer.Start()
    End Sub

    Private Sub CloseModals(ByVal sender As Object, ByVal e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If frm.Modal AndAlso frm.GetType().Name = "MessageBoxForm" Then
                Messages.Add(MessageText(frm))
                frm.DialogResult = Answer
                frm.Close()
            End If
        Next
    End Sub

    ' Mono's message box paints its text itself; the text is kept in a private field.
    Private Shared Function MessageText(ByVal frm As Form) As String
        Dim fld = frm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fld Is Nothing, frm.Text, CStr(fld.GetValue(frm)))
    End Function

    ' Does the action while answering its message boxes with answer; gives their texts.
    Public Shared Function Shown(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Using closer As New ModalCloser With {.Answer = answer}
            action()
            Return closer.Messages
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
    End Sub
End Class
