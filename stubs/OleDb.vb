' Stand-in for System.Data.OleDb, whose classes all throw "OleDb is not implemented" under Mono
' (and the MS Access Jet engine behind them can't be had here). It hands on to SQLite through
' Mono.Data.Sqlite. The .mdb file named by "Data Source" is an SQLite file; when it does not exist,
' Open makes it from the SQL text file of the same name with the ending .sql.
' Only the members the programs call are here:
'   OleDbConnection: New(connectionString), Open, Close, Dispose, State
'   OleDbCommand: New(), New(sql), New(sql, con), CommandText, Connection, Parameters.AddWithValue,
'                 ExecuteReader, ExecuteNonQuery, Dispose
'   OleDbDataReader: Read, Item(index), Item(name), HasRows, FieldCount, GetName, GetString,
'                    GetFieldType, Close, Dispose
'   OleDbDataAdapter: New(command), New(sql, con), Fill(DataTable), Dispose
' The Access SQL forms the programs' statements use are rewritten for SQLite: "delete * from" and
' the Yes/No literals yes/no/true/false (outside quoted text). "?" placeholders bind by position,
' whatever name the parameter was given. Yes/No columns are declared BIT, so they come back as Boolean.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Sqlite As SqliteConnection
        Private ReadOnly strdbfile As String

        Public Sub New(ByVal connectionString As String)
            Dim m As Match = Regex.Match(connectionString, "Data Source\s*=\s*([^;]+)", RegexOptions.IgnoreCase)
            strdbfile = m.Groups(1).Value.Trim().Replace("\", IO.Path.DirectorySeparatorChar)
            Sqlite = New SqliteConnection("Data Source=" & strdbfile & ";Version=3")
        End Sub

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Dim blnnew As Boolean = Not IO.File.Exists(strdbfile)
            Sqlite.Open()
            If blnnew Then
                Dim strsqlfile As String = IO.Path.ChangeExtension(strdbfile, ".sql")
                If IO.File.Exists(strsqlfile) Then
                    Using cmd As New SqliteCommand(IO.File.ReadAllText(strsqlfile), Sqlite)
                        cmd.ExecuteNonQuery()
                    End Using
                End If
            End If
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Values.Add(value)
            Return value
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal con As OleDbConnection)
            CommandText = cmdText
            Connection = con
        End Sub

        Friend Function ToSqlite() As SqliteCommand
            Dim cmd As New SqliteCommand(AccessToSqlite(CommandText), Connection.Sqlite)
            For Each value As Object In Parameters.Values
                cmd.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim tbl As New DataTable
            LoadRows(tbl)
            Return New OleDbDataReader(tbl)
        End Function

        ' Adds the rows the statement returns to tbl. A column name that stands twice (a join of two
        ' tables) gets the second column's position after it, as Access keeps both columns.
        Friend Sub LoadRows(ByVal tbl As DataTable)
            Using cmd As SqliteCommand = ToSqlite()
                Using rdr As SqliteDataReader = cmd.ExecuteReader()
                    If tbl.Columns.Count = 0 Then
                        For i As Integer = 0 To rdr.FieldCount - 1
                            Dim strname As String = rdr.GetName(i)
                            If tbl.Columns.Contains(strname) Then strname = strname & i
                            tbl.Columns.Add(strname, rdr.GetFieldType(i))
                        Next
                    End If
                    Dim values(rdr.FieldCount - 1) As Object
                    While rdr.Read()
                        rdr.GetValues(values)
                        tbl.Rows.Add(values)
                    End While
                End Using
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ' Rewrites the Access forms outside quoted text: "delete * from" and the Yes/No literals.
        Friend Shared Function AccessToSqlite(ByVal sql As String) As String
            Dim parts() As String = sql.Split("'"c)
            For i As Integer = 0 To parts.Length - 1 Step 2
                parts(i) = Regex.Replace(parts(i), "\bdelete\s+\*\s+from\b", "DELETE FROM", RegexOptions.IgnoreCase)
                parts(i) = Regex.Replace(parts(i), "\b(yes|true)\b", "1", RegexOptions.IgnoreCase)
                parts(i) = Regex.Replace(parts(i), "\b(no|false)\b", "0", RegexOptions.IgnoreCase)
            Next
            Return String.Join("'", parts)
        End Function
    End Class

    ' Reads from the rows the query returned, loaded whole, so that other statements can run on
    ' the connection while a reader is open, as they do on Access.
    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly tbl As DataTable
        Private introw As Integer = -1

        Friend Sub New(ByVal table As DataTable)
            tbl = table
        End Sub

        Public Function Read() As Boolean
            introw += 1
            Return introw < tbl.Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return tbl.Rows(introw)(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return tbl.Rows(introw)(name)
            End Get
        End Property

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return tbl.Rows.Count > 0
            End Get
        End Property

        Public ReadOnly Property FieldCount() As Integer
            Get
                Return tbl.Columns.Count
            End Get
        End Property

        Public Function GetName(ByVal index As Integer) As String
            Return tbl.Columns(index).ColumnName
        End Function

        Public Function GetString(ByVal index As Integer) As String
            Return CStr(Item(index))
        End Function

        Public Function GetFieldType(ByVal index As Integer) As Type
            Return tbl.Columns(index).DataType
        End Function

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly command As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            command = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal con As OleDbConnection)
            command = New OleDbCommand(selectCommandText, con)
        End Sub

        Public Function Fill(ByVal table As DataTable) As Integer
            command.LoadRows(table)
            Return table.Rows.Count
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
