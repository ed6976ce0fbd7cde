Namespace DTO
    Public Class Cliente
        Public Property cod As Integer
        Public Property tipo As String
        Public Property documento As String
        Public Property nome As String
        Public Property apelido As String
        Public Property nascimento As Date
        Public Property status As Integer
        Public Property acao As Integer
        Public Property endereco As New Endereco
        Public Property contato As New Contato

        ''' <summary>
        ''' The address CEP at the top level, so a grid column can show it.
        ''' </summary>
        Public ReadOnly Property cep As Integer
            Get
                Return endereco.cep
            End Get
        End Property
    End Class
End Namespace
