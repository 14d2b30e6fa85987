' Simulator core: procedures of the simulator's start.
Partial Public Module modroutsim

    ' Rebuilds sw_riplist from eth_iplist: the networks of the routers' ethernet interfaces,
    ' each network once, as the switches pass them on.
    Public Sub add_sw_riplist()
        Dim dbcmd As OleDbCommand
        Dim rstd, rstd1 As OleDbDataReader
        Dim ipadd, maskadd, nwnum As String

        dbcmd = New OleDbCommand("delete * from sw_riplist", con)
        dbcmd.ExecuteNonQuery()
        dbcmd = New OleDbCommand("select ip_add,mask_add from eth_iplist", con)
        rstd = dbcmd.ExecuteReader
        Do While rstd.Read()
            ipadd = rstd(0) : maskadd = rstd(1)
            nwnum = functoget_nwnum(ipadd, maskadd)
            dbcmd = New OleDbCommand("select * from sw_riplist where nwnum = ? and mask_add = ?", con)
            dbcmd.Parameters.AddWithValue("?", nwnum)
            dbcmd.Parameters.AddWithValue("?", maskadd)
            rstd1 = dbcmd.ExecuteReader
            If rstd1.HasRows = False Then
                dbcmd = New OleDbCommand("insert into sw_riplist(nwnum,mask_add) values(?,?)", con)
                dbcmd.Parameters.AddWithValue("?", nwnum)
                dbcmd.Parameters.AddWithValue("?", maskadd)
                dbcmd.ExecuteNonQuery()
            End If
            rstd1.Close()
        Loop
        rstd.Close()
    End Sub
End Module
