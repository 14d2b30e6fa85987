' TEMPORARY placeholders so that the build compiles while this area is written.
' The helper that owns the saveload area replaces each one with the real procedure and deletes this file.
Partial Public Module modroutsim
    Public Sub openfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub fetch_netdesfromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub subint_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub switchmacaddr_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub devcoordinates_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub devconntype_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub pcipv4prop_fomfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub pcipv4wirelessprop_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub accpointautoconfdhcp_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub accpointstaticip_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub accpointwirelessconf_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub dhcpserverparameters_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub dhcpuserlogin_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub accpointmacfilter_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub fetch_netdgmpathfromlabpath(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub net_des_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub vlanadd_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub macadd_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub port_security_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub framemap_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub intdev_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub intdet_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub vlink_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub nat_device_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub natmap_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub acclist_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub ExtAclistfromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub mac_add_from_fileforrouter(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub IPv6info_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub DHCPinfo_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub bgpinfo_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub bgpneginfo_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub routeredistinfo_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub devcoordinates_fromconfigfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub eigrpasnum_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub deviceconntype_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub exppathfromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub natpool_fromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub pcipv4propfromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub pcipv4wirelesspropfromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub accpointautoconfdhcpfromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub accpointstaticipfromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub accpointwirelessfromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub dhcpserverparametersfromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub dhcpserveruserloginfromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub accpointmacfilterfromfile(ByVal strpath As String)
        Throw New NotImplementedException()
    End Sub
    Public Sub delcolumn()
        Throw New NotImplementedException()
    End Sub
    Public Function configstr(ByVal value As String, ByVal typename As String) As String
        Throw New NotImplementedException()
    End Function
End Module
