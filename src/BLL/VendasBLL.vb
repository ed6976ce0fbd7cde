Namespace BLL
    ''' <summary>
    ''' Payments of orders.
    ''' </summary>
    Public Class VendasBLL
        ''' <summary>
        ''' Stores one payment row with the paid amount, discount and change exactly as v gives
        ''' them. Nothing is computed here, and the new row's code is not returned.
        ''' </summary>
        Public Sub Salvar(v As Venda)
            Conexao.Executar("INSERT INTO venda (codfuncionario, data, hora, pago, codforma, desconto, caixa, referencia, troco) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
                             v.funcionario.cod, v.data, v.hora, v.pago, v.forma.cod, v.desconto, v.caixa, v.referencia, v.troco)
        End Sub
    End Class
End Namespace
