Namespace BLL
    Public Class CorBLL
        ''' <summary>
        ''' Colours whose name holds the given text; a blank name lists all.
        ''' </summary>
        Public Function Consultar(nome As String) As List(Of Cor)
            Dim lista As New List(Of Cor)
            For Each r As DataRow In Conexao.Consultar("SELECT cod, nome FROM cor WHERE nome ILIKE '%' || @p0 || '%' ORDER BY nome", nome).Rows
                lista.Add(New Cor With {.cod = r("cod"), .nome = r("nome")})
            Next
            Return lista
        End Function
    End Class
End Namespace
