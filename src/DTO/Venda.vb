Namespace DTO
    ''' <summary>
    ''' A payment of an order; referencia is the order code.
    ''' </summary>
    Public Class Venda
        Public Property cod As Integer
        Public Property funcionario As New Funcionario
        Public Property data As Date
        Public Property hora As Date
        Public Property pago As Decimal
        Public Property forma As New Forma
        Public Property desconto As Decimal
        Public Property caixa As Integer
        Public Property referencia As Integer
        Public Property troco As Decimal
        Public Property acao As Integer
    End Class
End Namespace
