Namespace DTO
    ''' <summary>
    ''' On the order screen's product grid, cell 4 shows modelo and cell 5 est_atual; the order
    ''' tests find rows by modelo.
    ''' </summary>
    Public Class Produto
        Public Property cod As Integer
        Public Property ref As String
        Public Property barras As String
        Public Property produto As String
        Public Property modelo As String
        Public Property unidade As String
        Public Property est_minimo As Decimal
        ''' <summary>
        ''' Current stock; once an order is paid, it has dropped by the quantity sold, which the
        ''' payment tests check.
        ''' </summary>
        Public Property est_atual As Decimal
        Public Property est_fisico As Decimal
        ''' <summary>
        ''' Declared As New, so cor, tamanho, complemento and fornecedor start as new objects and
        ''' their fields can be set without a null check.
        ''' </summary>
        Public Property cor As New Cor
        Public Property tamanho As New Tamanho
        Public Property complemento As New Complemento
        Public Property ferragem As Integer
        Public Property tecido As Integer
        Public Property dt_cadastro As Date
        Public Property dt_atualizacao As Date
        Public Property custo As Decimal
        Public Property desconto As Decimal
        Public Property ipi As Decimal
        Public Property icms As Decimal
        Public Property substri As Decimal
        Public Property lucro As Decimal
        Public Property venda As Decimal
        Public Property fornecedor As New Fornecedor
        Public Property status As Integer
        Public Property entrega As String
        Public Property acao As Integer
    End Class
End Namespace
