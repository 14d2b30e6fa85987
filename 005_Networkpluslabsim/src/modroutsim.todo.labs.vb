' TEMPORARY placeholders so that the build compiles while this area is written.
' The helper that owns the labs area replaces each one with the real procedure and deletes this file.
Partial Public Module modroutsim
    Public Sub update_labanswers_todef()
        Throw New NotImplementedException()
    End Sub
    Public Sub fetchlabindexfromfile()
        Throw New NotImplementedException()
    End Sub
    Public Sub fetchlabtypefromtable()
        Throw New NotImplementedException()
    End Sub
    Public Sub loadlab_click1()
        Throw New NotImplementedException()
    End Sub
    Public Sub lastattempted_configfile1(ByVal strfile As String)
        Throw New NotImplementedException()
    End Sub
End Module
