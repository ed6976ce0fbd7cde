Namespace DTO
    ''' <summary>
    ''' Address of a customer, supplier or seller, linked by codCliente, codFornecedor or codFuncionario.
    ''' </summary>
    Public Class Endereco
        Public Property cod As Integer
        Public Property loja As Integer
        Public Property cep As Integer
        Public Property logradouro As String
        Public Property numero As Integer
        Public Property complemento As String
        Public Property bairro As String
        Public Property cidade As String
        Public Property uf As String
        Public Property codCliente As Integer
        Public Property codFornecedor As Integer
        Public Property codFuncionario As Integer
        Public Property status As Integer
        Public Property acao As Integer
    End Class
End Namespace
