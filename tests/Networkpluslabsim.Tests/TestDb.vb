<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Test helper: gives each test the lab simulator's database as the shipped SQL makes it, and runs
' SQL on it through the program's OleDb stand-in (made through Activator: System.Data has classes
' of the same names), with ? parameters.
Public Module TestDb
    ' Closes the program's connection, removes the database file and opens it again, so the
    ' stand-in makes it anew from netsim.sql, as on a clean checkout.
    Public Sub Fresh()
        If con IsNot Nothing Then con.Close()
        File.Delete(Path.Combine(App_path(), "netsim.mdb"))
        procto_accdatabase()
    End Sub

    Private Function Command(ByVal sql As String, ByVal values() As Object) As Object
        Dim con As Object = modroutsim.con
        Dim cmd As Object = Activator.CreateInstance(con.GetType().Assembly.GetType("System.Data.OleDb.OleDbCommand"), sql, con)
        For Each value As Object In values
            cmd.Parameters.AddWithValue("?", value)
        Next
        Return cmd
    End Function

    Public Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        Command(sql, values).ExecuteNonQuery()
    End Sub

    ' The rows a query gives, each as its values.
    Public Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As List(Of Object())
        Dim rows As New List(Of Object())
        Dim dr As Object = Command(sql, values).ExecuteReader()
        While dr.Read()
            rows.Add(Enumerable.Range(0, dr.FieldCount).Select(Function(i) dr(i)).ToArray())
        End While
        Return rows
    End Function

    ' The first value of the first row (Nothing without rows).
    Public Function Scalar(ByVal sql As String) As Object
        Return Query(sql).Select(Function(r) r(0)).FirstOrDefault()
    End Function
End Module
