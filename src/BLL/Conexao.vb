Namespace BLL.Managers
    ''' <summary>
    ''' Database helper shared by the BLL classes: runs SQL on the PostgreSQL database named by the
    ''' "loja" connection string in web.config. The values are sent as parameters @p0, @p1, ... in the
    ''' order given; Nothing is sent as empty text.
    ''' </summary>
    Public Class Conexao
        Private Shared Function Abrir() As Npgsql.NpgsqlConnection
            Dim con As New Npgsql.NpgsqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("loja").ConnectionString)
            con.Open()
            Return con
        End Function

        Private Shared Function Comando(con As Npgsql.NpgsqlConnection, sql As String, valores() As Object) As Npgsql.NpgsqlCommand
            Dim cmd As New Npgsql.NpgsqlCommand(sql, con)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(valores(i), ""))
            Next
            Return cmd
        End Function

        Public Shared Function Consultar(sql As String, ParamArray valores() As Object) As DataTable
            Using con As Npgsql.NpgsqlConnection = Abrir(), cmd As Npgsql.NpgsqlCommand = Comando(con, sql, valores)
                Dim tabela As New DataTable
                tabela.Load(cmd.ExecuteReader())
                Return tabela
            End Using
        End Function

        Public Shared Function Executar(sql As String, ParamArray valores() As Object) As Integer
            Using con As Npgsql.NpgsqlConnection = Abrir(), cmd As Npgsql.NpgsqlCommand = Comando(con, sql, valores)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Shared Function Escalar(sql As String, ParamArray valores() As Object) As Object
            Using con As Npgsql.NpgsqlConnection = Abrir(), cmd As Npgsql.NpgsqlCommand = Comando(con, sql, valores)
                Return cmd.ExecuteScalar()
            End Using
        End Function
    End Class
End Namespace
