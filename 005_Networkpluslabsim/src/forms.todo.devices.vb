' TEMPORARY placeholder form so that the build compiles while it is written; the owner of the
' devices area replaces it with the real form (own .vb and .Designer.vb) and deletes this file.
Public Class frmipv4properties : Inherits Form : End Class
