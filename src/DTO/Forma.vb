Namespace DTO
    ''' <summary>
    ''' Payment form.
    ''' </summary>
    Public Class Forma
        ''' <summary>
        ''' cod is what ddlForma posts and a venda row stores as codforma.
        ''' </summary>
        Public Property cod As Integer
        Public Property nome As String
        Public Property status As Integer
    End Class
End Namespace
