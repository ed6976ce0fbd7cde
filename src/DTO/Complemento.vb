Namespace DTO
    ''' <summary>
    ''' Carries only the code, which ProdutoBLL stores as codcomplemento.
    ''' </summary>
    Public Class Complemento
        Public Property cod As Integer
    End Class
End Namespace
