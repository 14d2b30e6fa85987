' TEMPORARY placeholder forms so that the build compiles while they are written; the owner of the
' labs area replaces each with the real form (own .vb and .Designer.vb) and deletes this file.
Public Class frmabout : Inherits Form : End Class
Public Class frmhelpregister : Inherits Form : End Class
Public Class frmadminlogin : Inherits Form
    Public Sub New(ByVal mode As String)
    End Sub
End Class
Public Class frmdraganddroptype : Inherits Form : End Class
Public Class frmwindowscontrolpanellabs : Inherits Form : End Class
