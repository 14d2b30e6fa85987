' TEMPORARY placeholders so that the build compiles while this area is written.
' The helper that owns the cli area replaces each one with the real procedure and deletes this file.
Partial Public Module modroutsim
    Public Sub rempcswitchfrom_inttbl()
        Throw New NotImplementedException()
    End Sub
    Public Sub fetchthedevusedandind()
        Throw New NotImplementedException()
    End Sub
    Public Sub fetchdatafrom_ethiplisttable()
        Throw New NotImplementedException()
    End Sub
    Public Sub updateintstatefor_pc()
        Throw New NotImplementedException()
    End Sub
    Public Sub populate_arptable()
        Throw New NotImplementedException()
    End Sub
    Public Sub L2isdn_check()
        Throw New NotImplementedException()
    End Sub
    Public Sub L2frame_check()
        Throw New NotImplementedException()
    End Sub
    Public Sub fetch_runningconfigdetails()
        Throw New NotImplementedException()
    End Sub
    Public Sub commandcheck1()
        Throw New NotImplementedException()
    End Sub
    Public Function syntaxtblecheck(ByVal placeholder As String, ByVal typed As String) As Boolean
        Throw New NotImplementedException()
    End Function
    Public Sub commandcomplete(ByVal cmdrem As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub proctolist_availablecmds1(ByVal cmdrem As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub ip_router_populate_new(ByVal ipadd As String, ByVal maskadd As String)
        Throw New NotImplementedException()
    End Sub
    Public Function proctodisp_ipconfigall() As String
        Throw New NotImplementedException()
    End Function
    Public Function proctodisp_ipconfigrelease() As String
        Throw New NotImplementedException()
    End Function
    Public Function proctodisp_ipconfigrenew() As String
        Throw New NotImplementedException()
    End Function
    Public Function proctodisp_pcarpdet() As String
        Throw New NotImplementedException()
    End Function
    Public Function proctodisp_netstatdet() As String
        Throw New NotImplementedException()
    End Function
End Module
