' TEMPORARY placeholder forms so that the build compiles while they are written; each owner
' replaces its form with the real one (own .vb, .Designer.vb) and deletes its lines here.
Public Class frmabout : Inherits Form : End Class
Public Class frmhelpregister : Inherits Form : End Class
Public Class frmadminlogin : Inherits Form
    Public Sub New(ByVal mode As String)
    End Sub
End Class
Public Class frmdraganddroptype : Inherits Form : End Class
Public Class frmwindowscontrolpanellabs : Inherits Form : End Class
Public Class frmipv4properties : Inherits Form : End Class
Public Class frmdownload : Inherits Form
    Public url As String
    Public DwCancel As Boolean
End Class
