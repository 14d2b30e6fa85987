' TEMPORARY placeholder form so that the build compiles while it is written; the owner of the
' update area replaces it with the real form and deletes this file.
Public Class frmdownload : Inherits Form
    Public url As String
    Public DwCancel As Boolean
End Class
