' The database stand-in (stubs/OleDb.vb) with the program's own statements: add_sw_riplist clears
' sw_riplist with "delete * from", then looks up and inserts each network of eth_iplist with "?"
' placeholders bound by position. (The Yes/No literals, True/False from VB Booleans and named
' placeholders run in LabsTests' resets and restore; Yes/No columns come back as Boolean in
' DevicesTests.)
Public Class DatabaseTests
    <Fact>
    Public Sub SwitchRipListIsMadeFromTheEthernetNetworks()
        TestDb.Fresh()
        Exec("insert into sw_riplist values ('1.1.1.0', '255.255.255.0')")
        Exec("insert into eth_iplist values ('10.0.0.1', '255.0.0.0'), ('10.2.0.9', '255.0.0.0'), ('192.168.1.1', '255.255.255.0')")
        add_sw_riplist()
        Assert.Equal("10.0.0.0 255.0.0.0,192.168.1.0 255.255.255.0", Scalar("select group_concat(nwnum || ' ' || mask_add) from sw_riplist"))
    End Sub
End Class
