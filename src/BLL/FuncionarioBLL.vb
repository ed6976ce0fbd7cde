Namespace BLL
    ''' <summary>
    ''' Read-only lookup of sellers.
    ''' </summary>
    Public Class FuncionarioBLL
        ''' <summary>
        ''' Sellers with the given status.
        ''' </summary>
        Public Function Consultar(filtro As Funcionario) As List(Of Funcionario)
            Dim lista As New List(Of Funcionario)
            ' Only cod, apelido and status are read, so other Funcionario properties keep their
            ' defaults; rows come in code order.
            For Each r As DataRow In Conexao.Consultar("SELECT cod, apelido, status FROM funcionario WHERE status = @p0 ORDER BY cod", filtro.status).Rows
                lista.Add(New Funcionario With {.cod = r("cod"), .apelido = r("apelido"), .status = r("status")})
            Next
            Return lista
        End Function
    End Class
End Namespace
