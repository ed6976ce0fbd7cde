Namespace BLL
    ''' <summary>
    ''' Read-only lookup of payment forms.
    ''' </summary>
    Public Class FormaBLL
        ''' <summary>
        ''' Payment forms with the given status.
        ''' </summary>
        Public Function Consultar(filtro As Forma) As List(Of Forma)
            Dim lista As New List(Of Forma)
            ' Only status filters the rows, which come in code order; a status with no rows gives
            ' an empty list.
            For Each r As DataRow In Conexao.Consultar("SELECT cod, nome, status FROM forma WHERE status = @p0 ORDER BY cod", filtro.status).Rows
                lista.Add(New Forma With {.cod = r("cod"), .nome = r("nome"), .status = r("status")})
            Next
            Return lista
        End Function
    End Class
End Namespace
