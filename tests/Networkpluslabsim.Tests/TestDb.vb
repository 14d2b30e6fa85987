' Test helper: gives each test the lab simulator's database as the shipped SQL makes it.
Public Module TestDb
    ' Closes the program's connection, removes the database file and opens it again, so the
    ' stand-in makes it anew from netsim.sql, as on a clean checkout.
    Public Sub Fresh()
        If Networkpluslabsim.modroutsim.con IsNot Nothing Then Networkpluslabsim.modroutsim.con.Close()
        File.Delete(Path.Combine(Networkpluslabsim.modroutsim.App_path(), "netsim.mdb"))
        Networkpluslabsim.modroutsim.procto_accdatabase()
    End Sub
End Module
