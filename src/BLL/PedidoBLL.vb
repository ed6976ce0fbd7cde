Namespace BLL
    ''' <summary>
    ''' Orders. acao 1 inserts, 2 updates, 3 closes (status 0).
    ''' </summary>
    Public Class PedidoBLL
        ''' <summary>
        ''' Orders with the given status.
        ''' </summary>
        Public Function Consultar(filtro As Pedido) As List(Of Pedido)
            Dim lista As New List(Of Pedido)
            ' Only status filters the rows. They are mapped through Ler in code order, with the
            ' customer and seller carrying only their codes.
            For Each r As DataRow In Conexao.Consultar("SELECT * FROM pedido WHERE status = @p0 ORDER BY cod", filtro.status).Rows
                lista.Add(Ler(r))
            Next
            Return lista
        End Function

        ''' <summary>
        ''' The code of the store's order saved last.
        ''' </summary>
        Public Function GetUltimoCodigo(loja As Integer) As Integer
            ' Gives the highest order code of the store, or 0 when it has none. For store 2 with
            ' orders 3 and 7 it returns 7. The Object from Escalar becomes an Integer on return.
            Return Conexao.Escalar("SELECT COALESCE(MAX(cod), 0) FROM pedido WHERE loja = @p0", loja)
        End Function

        Public Sub Salvar(p As Pedido)
            ' One array serves both insert and update. Its order matches @p0 to @p7, and cod sits
            ' last as @p8 for the update's WHERE.
            Dim valores() As Object = {p.data, p.loja, p.obs, p.cliente.cod, p.funcionario.cod, p.tipo, p.total, p.status, p.cod}
            Select Case p.acao
                Case 1
                    Conexao.Executar("INSERT INTO pedido (data, loja, obs, codcliente, codfuncionario, tipo, total, status) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", valores)
                Case 2
                    Conexao.Executar("UPDATE pedido SET data = @p0, loja = @p1, obs = @p2, codcliente = @p3, codfuncionario = @p4, tipo = @p5, total = @p6, status = @p7 " &
                                     "WHERE cod = @p8", valores)
                Case 3
                    ' Closing only sets status 0; the row and its items stay.
                    Conexao.Executar("UPDATE pedido SET status = 0 WHERE cod = @p0", p.cod)
            End Select
        End Sub

        ''' <summary>
        ''' The order with its customer, and the customer's address and contact.
        ''' </summary>
        Public Function Selecionar(cod As Integer) As Pedido
            Dim tabela = Conexao.Consultar("SELECT * FROM pedido WHERE cod = @p0", cod)
            ' An unknown cod returns an empty Pedido.
            If tabela.Rows.Count = 0 Then Return New Pedido
            Dim p = Ler(tabela.Rows(0))
            ' Replaces the code-only customer from Ler with the full one, including address and
            ' contact; an unknown customer code gives an empty Cliente.
            p.cliente = New ClienteBLL().Selecionar(p.cliente.cod)
            Return p
        End Function

        ''' <summary>
        ''' Deletes the order and its items.
        ''' </summary>
        Public Sub ExcluiPedido(cod As Integer)
            ' Items are deleted first and then the order, in one command, so no item keeps the
            ' code of a deleted order.
            Conexao.Executar("DELETE FROM movimentacao WHERE codpedido = @p0; DELETE FROM pedido WHERE cod = @p0", cod)
        End Sub

        ''' <summary>
        ''' Shared by Consultar and Selecionar; the customer and seller get only their codes.
        ''' </summary>
        Private Function Ler(r As DataRow) As Pedido
            Dim p As New Pedido
            p.cod = r("cod")
            p.data = r("data")
            p.loja = r("loja")
            p.obs = r("obs")
            p.cliente.cod = r("codcliente")
            p.funcionario.cod = r("codfuncionario")
            p.tipo = r("tipo")
            p.total = r("total")
            p.status = r("status")
            Return p
        End Function
    End Class
End Namespace
