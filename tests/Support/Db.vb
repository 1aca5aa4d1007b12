Imports MySql.Data.MySqlClient

' The tests' own reach into the database that the program uses (the shipped DatabaseOption.txt
' names it; BEX_DB names another one, so that several people can test side by side).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Db
    Public ReadOnly Property Name As String
        Get
            Dim n = Environment.GetEnvironmentVariable("BEX_DB")
            Return If(String.IsNullOrEmpty(n), "bex", n)
        End Get
    End Property

    ' Points the option file beside the tests at the test database, before a program reads it.
    Public Sub UseTestDatabase()
        Dim file = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DatabaseOption.txt")
        Dim lines = IO.File.ReadAllLines(file)
        If lines(3) <> Name Then
            lines(3) = Name
            IO.File.WriteAllLines(file, lines)
        End If
    End Sub

    Public ReadOnly Property ConnectionString As String
        Get
            Return "Server=127.0.0.1;Port=3306;Database=" & Name & ";Uid=bex;Pwd=bexpass;SslMode=None;AllowPublicKeyRetrieval=true;CharSet=utf8"
        End Get
    End Property

    Public Function Scalar(sql As String, ParamArray values() As Object) As Object
        Using conn As New MySqlConnection(ConnectionString), cmd As New MySqlCommand(sql, conn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            conn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Function Exec(sql As String, ParamArray values() As Object) As Integer
        Using conn As New MySqlConnection(ConnectionString), cmd As New MySqlCommand(sql, conn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            conn.Open()
            Return cmd.ExecuteNonQuery()
        End Using
    End Function
End Module
