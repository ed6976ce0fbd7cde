Namespace DTO
    ''' <summary>
    ''' Contact of a customer, supplier or seller, linked like the address.
    ''' </summary>
    Public Class Contato
        Public Property cod As Integer
        Public Property loja As Integer
        Public Property representante As String
        Public Property email As String
        Public Property telefone As String
        Public Property celular As String
        Public Property fax As String
        Public Property codCliente As Integer
        Public Property codFornecedor As Integer
        Public Property codFuncionario As Integer
        Public Property status As Integer
        Public Property acao As Integer
    End Class
End Namespace
