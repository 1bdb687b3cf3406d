Imports Npgsql

''' <summary>
''' The page's database, for what a test checks there. DB_CONNECTION names it (default: the
''' seed's database on 127.0.0.1).
''' </summary>
Public Module Database
    Public ReadOnly ConnectionString As String = If(Environment.GetEnvironmentVariable("DB_CONNECTION"), "Host=127.0.0.1;Port=5432;Database=mediware;Username=mediware;Password=mediware")

    Public Function Scalar(ByVal sql As String) As Object
        Using con As New NpgsqlConnection(ConnectionString)
            con.Open()
            Return New NpgsqlCommand(sql, con).ExecuteScalar()
        End Using
    End Function
End Module
