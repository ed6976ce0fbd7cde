Namespace BLL
    Public Class TamanhoBLL
        ''' <summary>
        ''' Sizes whose name holds the given text; a blank name lists all.
        ''' </summary>
        Public Function Consultar(nome As String) As List(Of Tamanho)
            Dim lista As New List(Of Tamanho)
            For Each r As DataRow In Conexao.Consultar("SELECT cod, nome FROM tamanho WHERE nome ILIKE '%' || @p0 || '%' ORDER BY cod", nome).Rows
                lista.Add(New Tamanho With {.cod = r("cod"), .nome = r("nome")})
            Next
            Return lista
        End Function
    End Class
End Namespace
