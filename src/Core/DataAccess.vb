Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Runs parameterised SQL on the database named by the "Mediware" connection string;
    ''' the values are bound in order as @p0, @p1 and so on.
    ''' </summary>
    Friend NotInheritable Class DataAccess
        Private Sub New()
        End Sub

        Public Shared Function Open() As NpgsqlConnection
            Dim con As New NpgsqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("Mediware").ConnectionString)
            con.Open()
            Return con
        End Function

        Public Shared Function Command(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Public Shared Function Table(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable()
            Using con As NpgsqlConnection = Open(), adapter As New NpgsqlDataAdapter(Command(con, sql, values))
                adapter.Fill(dt)
            End Using
            Return dt
        End Function
    End Class
End Namespace
