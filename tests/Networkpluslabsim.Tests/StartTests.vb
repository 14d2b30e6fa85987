<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub MessageBoxIsAnswered()
        Using closer As New ModalCloser
            Dim result = MsgBox("hello there", MsgBoxStyle.YesNo)
            Assert.Equal(MsgBoxResult.Ok, result)
            Assert.Contains("hello there", closer.Messages)
        End Using
    End Sub
End Class
