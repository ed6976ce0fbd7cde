' Login page that clears the session on every load, then checks that user and password are filled
' in before asking OperadorBLL.ValidaSenha to validate them. On success it stores cod, login and
' lembrete in the session and redirects to gerenciar.aspx, which reads those keys.
Namespace FirstWeb
Public Class entrar
    Inherits System.Web.UI.Page
    Dim _operadorBLL As New BLL.OperadorBLL

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This also runs on the login postback, before btnEntrar_Click, so any earlier session is
        ' dropped first.
        Session.RemoveAll()
    End Sub

    Protected Sub btnEntrar_Click(sender As Object, e As EventArgs) Handles btnEntrar.Click
        Try
            Dim _operador As New DTO.Operador
            If txtUsuario.Text = "" Then
                lblMsg.Text = "Usuario em branco"
            ElseIf txtSenha.Text = "" Then
                lblMsg.Text = "Senha em branco"
            Else
                _operador = _operadorBLL.ValidaSenha(txtUsuario.Text, txtSenha.Text)
                ' A cod of zero or less counts as a failed login.
                If _operador.cod > 0 Then
                    lblMsg.Text = "Logado com sucesso, aguarde"
                    Session.Item("cod") = _operador.cod
                    Session.Item("usuario") = _operador.login
                    ' lembrete is stored under the loja key, which gerenciar shows before the user
                    ' name.
                    Session.Item("loja") = _operador.lembrete
                    Response.Redirect("gerenciar.aspx")
                Else
                    lblMsg.Text = "Falha ao entrar"
                End If
            End If
        Catch ex As Exception
            lblMsg.Text = ex.Message
        End Try
    End Sub
End Class
End Namespace
