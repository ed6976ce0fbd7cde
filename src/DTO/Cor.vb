Namespace DTO
    ''' <summary>
    ''' Code and name pair that each Produto holds in cor.
    ''' </summary>
    Public Class Cor
        Public Property cod As Integer
        Public Property nome As String
    End Class
End Namespace
