Namespace DTO
    ''' <summary>
    ''' Code and name pair that each Produto holds in tamanho.
    ''' </summary>
    Public Class Tamanho
        Public Property cod As Integer
        Public Property nome As String
    End Class
End Namespace
