Namespace DTO
    ''' <summary>
    ''' A row of a till's cart; caixa is the till (the store code).
    ''' </summary>
    Public Class Carrinho
        Public Property cod As Integer
        Public Property data As Date
        Public Property hora As Date
        Public Property item As Integer
        Public Property produto As New Produto
        Public Property qtd As Integer
        Public Property desconto As Decimal
        Public Property total As Decimal
        Public Property funcionario As New Funcionario
        Public Property caixa As Integer
        Public Property acao As Integer

        ''' <summary>
        ''' The product's description at the top level, so a grid column can show it.
        ''' </summary>
        Public ReadOnly Property descricao As String
            Get
                Return produto.modelo
            End Get
        End Property
    End Class
End Namespace
