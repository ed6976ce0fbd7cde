Namespace BLL
    Public Class OperadorBLL
        ''' <summary>
        ''' The operator whose login and password match, or one with cod 0.
        ''' </summary>
        Public Function ValidaSenha(usuario As String, senha As String) As Operador
            Dim op As New Operador
            Dim tabela = Conexao.Consultar("SELECT cod, login, lembrete FROM operador WHERE login = @p0 AND senha = @p1", usuario, senha)
            If tabela.Rows.Count > 0 Then
                op.cod = tabela.Rows(0)("cod")
                op.login = tabela.Rows(0)("login")
                op.lembrete = tabela.Rows(0)("lembrete")
            End If
            Return op
        End Function
    End Class
End Namespace
