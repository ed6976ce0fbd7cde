Namespace BLL
    ''' <summary>
    ''' The cart of each till; the till is the store code.
    ''' </summary>
    Public Class CarrinhoBLL
        ''' <summary>
        ''' Reads every cart row of the till loja into Carrinho objects in item-number order. An
        ''' empty cart gives an empty list, not Nothing.
        ''' </summary>
        Public Function Consultar(loja As Integer) As List(Of Carrinho)
            Dim lista As New List(Of Carrinho)
            For Each r As DataRow In Conexao.Consultar("SELECT * FROM carrinho WHERE caixa = @p0 ORDER BY item", loja).Rows
                Dim c As New Carrinho
                c.cod = r("cod")
                c.data = r("data")
                c.hora = r("hora")
                c.item = r("item")
                ' The product code, description and price come from the cart row itself, not from
                ' the produto table, so they show what Salvar stored when the item was added.
                c.produto.cod = r("codproduto")
                c.produto.modelo = r("modelo")
                c.produto.venda = r("venda")
                c.qtd = r("qtd")
                c.desconto = r("desconto")
                c.total = r("total")
                c.funcionario.cod = r("codfuncionario")
                c.caixa = r("caixa")
                lista.Add(c)
            Next
            Return lista
        End Function

        ''' <summary>
        ''' The number of the till's next cart item.
        ''' </summary>
        Public Function GetItem(loja As Integer) As Integer
            ' MAX over no rows is NULL, so COALESCE turns an empty cart into 0 and the result into
            ' 1. With items 1, 2 and 5 present it gives 6, so numbers freed by removals are not
            ' reused. The Object from Escalar is converted to Integer on return.
            Return Conexao.Escalar("SELECT COALESCE(MAX(item), 0) + 1 FROM carrinho WHERE caixa = @p0", loja)
        End Function

        ''' <summary>
        ''' acao 1 adds the row, 3 removes it.
        ''' </summary>
        Public Function Salvar(c As Carrinho) As Boolean
            ' Only acao 1 and 3 touch the table; any other value writes nothing.
            Select Case c.acao
                Case 1
                    ' cod is left out so the database assigns it. item is stored as given, and
                    ' GetItem supplies the till's next number.
                    Conexao.Executar("INSERT INTO carrinho (data, hora, item, codproduto, modelo, venda, qtd, desconto, total, codfuncionario, caixa) " &
                                     "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10)",
                                     c.data, c.hora, c.item, c.produto.cod, c.produto.modelo, c.produto.venda, c.qtd, c.desconto, c.total, c.funcionario.cod, c.caixa)
                Case 3
                    ' Removes a single row by its cod and leaves the item numbers of the other
                    ' rows unchanged.
                    Conexao.Executar("DELETE FROM carrinho WHERE cod = @p0", c.cod)
            End Select
            Return True
        End Function

        ''' <summary>
        ''' Empties the till's cart.
        ''' </summary>
        Public Sub CancelaCarrinho(cod As Integer, loja As Integer)
            ' Deletes every row whose caixa is loja in one statement, whatever their item numbers.
            Conexao.Executar("DELETE FROM carrinho WHERE caixa = @p0", loja)
        End Sub
    End Class
End Namespace
