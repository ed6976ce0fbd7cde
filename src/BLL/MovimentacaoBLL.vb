Namespace BLL
    ''' <summary>
    ''' The stored items of orders.
    ''' </summary>
    Public Class MovimentacaoBLL
        ''' <summary>
        ''' Writes one order item. The order's code travels in m.venda.cod and is stored as
        ''' codpedido, which Limpar and GetMovimentacaoPorReferencia filter on; cod is left to the
        ''' database.
        ''' </summary>
        Public Sub Salvar(m As Movimentacao)
            Conexao.Executar("INSERT INTO movimentacao (data, hora, item, codproduto, modelo, venda, desconto, qtd, total, codfuncionario, codpedido, caixa) " &
                             "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11)",
                             m.data, m.hora, m.item, m.produto.cod, m.produto.modelo, m.produto.venda, m.desconto, m.qtd, m.total, m.funcionario.cod, m.venda.cod, m.caixa)
        End Sub

        ''' <summary>
        ''' Deletes the order's items.
        ''' </summary>
        Public Sub Limpar(pedido As Integer)
            ' Removes every item of the order in one statement; the pedido row is not touched.
            Conexao.Executar("DELETE FROM movimentacao WHERE codpedido = @p0", pedido)
        End Sub

        ''' <summary>
        ''' Returns the order's items in item-number order. The row cod is not read, and the product
        ''' description and price come from the stored item, not from the produto table.
        ''' </summary>
        Public Function GetMovimentacaoPorReferencia(pedido As Integer) As List(Of Movimentacao)
            Dim lista As New List(Of Movimentacao)
            For Each r As DataRow In Conexao.Consultar("SELECT * FROM movimentacao WHERE codpedido = @p0 ORDER BY item", pedido).Rows
                Dim m As New Movimentacao
                m.data = r("data")
                m.hora = r("hora")
                m.item = r("item")
                m.produto.cod = r("codproduto")
                m.produto.modelo = r("modelo")
                m.produto.venda = r("venda")
                m.desconto = r("desconto")
                m.qtd = r("qtd")
                m.total = r("total")
                m.funcionario.cod = r("codfuncionario")
                m.venda.cod = r("codpedido")
                m.caixa = r("caixa")
                lista.Add(m)
            Next
            Return lista
        End Function
    End Class
End Namespace
