Imports Npgsql

''' <summary>
''' The page's database, for what a test reads or sets there. DB_CONNECTION names it (default:
''' the seed's database on 127.0.0.1). Values are bound in order as @p0, @p1 and so on.
''' </summary>
Public Module Database
    Public ReadOnly ConnectionString As String = If(Environment.GetEnvironmentVariable("DB_CONNECTION"), "Host=127.0.0.1;Port=5432;Database=mediware;Username=mediware;Password=mediware")

    Public Function Table(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Using con As New NpgsqlConnection(ConnectionString), cmd As New NpgsqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, values(i))
            Next
            con.Open()
            Dim dt As New DataTable()
            dt.Load(cmd.ExecuteReader())
            Return dt
        End Using
    End Function

    Public Function Row(ByVal sql As String, ByVal ParamArray values() As Object) As DataRow
        Return Table(sql, values).Rows(0)
    End Function

    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Return Row(sql, values)(0)
    End Function
End Module
