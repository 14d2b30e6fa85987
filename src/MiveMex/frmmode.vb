' The exam simulator's mode window. The exam engine itself is not part of this code: the window
' holds only the control the chooser uses, rdoprevreport, which the chooser shows.
Public Class frmmode
End Class
