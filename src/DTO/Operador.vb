Namespace DTO
    ''' <summary>
    ''' Operator who signs in; lembrete carries the operator's store code.
    ''' </summary>
    Public Class Operador
        Public Property cod As Integer
        Public Property login As String
        Public Property lembrete As String
    End Class
End Namespace
