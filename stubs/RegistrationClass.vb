' Stand-in for the outside licence DLL clsRegistration (class RegistrationClass), which can't be
' had here. The real DLL checks an activation key against the product code and this computer, and
' writes the pass file that unlocks the full version. Without it no key can be shown valid, so the
' stand-in always refuses: IsKeyValid and WritePassFile return False.
Namespace Global.clsRegistration
    Public Class RegistrationClass
        Public Function IsKeyValid(ByVal key As String, ByVal prodCode As String, ByVal drive As String) As Boolean
            Return False
        End Function

        Public Function WritePassFile(ByVal prodCode As String, ByVal allUserPath As String, ByVal drive As String) As Boolean
            Return False
        End Function
    End Class
End Namespace
