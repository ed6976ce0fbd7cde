Namespace DTO
    ''' <summary>
    ''' A stored item of an order; venda.cod is the order code.
    ''' </summary>
    Public Class Movimentacao
        Public Property data As Date
        Public Property hora As Date
        Public Property item As Integer
        Public Property produto As New Produto
        Public Property desconto As Decimal
        Public Property qtd As Integer
        Public Property total As Decimal
        Public Property funcionario As New Funcionario
        Public Property venda As New Venda
        Public Property caixa As Integer
        Public Property acao As Integer
    End Class
End Namespace
