' Stand-in for the outside DLL DllManualSettings (class ClsSettings), which can't be had here.
' The lab simulator calls ChangeSettings once at start, before it opens its manuals; what the
' real DLL changes is not known from this code, so the stand-in changes nothing.
Namespace Global.DllManualSettings
    Public Class ClsSettings
        Public Sub ChangeSettings()
        End Sub
    End Class
End Namespace
