' Stand-in for the launcher's outside licence DLL clsRegMain (class clsReg), which can't be had
' here. The real DLL checks that this copy of the product is licensed on this machine; without it
' nothing can be shown licensed, so the stand-in always refuses and the launcher exits.
Namespace Global.clsRegMain
    Public Class clsReg
        Public Function IsMainValid(ByVal prodCode As String, ByVal appPath As String, ByVal drive As String) As Boolean
            Return False
        End Function
    End Class
End Namespace
