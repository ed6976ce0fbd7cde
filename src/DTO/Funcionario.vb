Namespace DTO
    ''' <summary>
    ''' Seller.
    ''' </summary>
    Public Class Funcionario
        ''' <summary>
        ''' cod is the value ddlVendedor posts and pedido stores as codfuncionario.
        ''' </summary>
        Public Property cod As Integer
        Public Property apelido As String
        Public Property status As Integer
    End Class
End Namespace
