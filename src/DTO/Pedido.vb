Namespace DTO
    ''' <summary>
    ''' An order's header; its items are Movimentacao rows whose venda.cod holds this cod.
    ''' </summary>
    Public Class Pedido
        Public Property cod As Integer
        Public Property data As Date
        Public Property loja As Integer
        Public Property obs As String
        Public Property cliente As New Cliente
        Public Property funcionario As New Funcionario
        Public Property tipo As Integer
        Public Property total As Decimal
        ''' <summary>
        ''' The payment tests check that an order no longer has status 1 once it is fully paid.
        ''' </summary>
        Public Property status As Integer
        Public Property acao As Integer
    End Class
End Namespace
