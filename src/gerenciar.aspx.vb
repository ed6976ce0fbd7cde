' Landing page after login that sends visitors without a session cod back to entrar.aspx and
' otherwise shows loja and usuario.
Imports System.Web.UI

Namespace FirstWeb
Public Class gerenciar
    Inherits System.Web.UI.Page
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            ' A missing cod compares equal to zero here, so an empty session also redirects.
            If Session.Item("cod") = 0 Then
                Response.Redirect("entrar.aspx")
            Else
                lblUsuario.Text = Session.Item("loja") & " - " & Session.Item("usuario")
            End If
        End If
    End Sub

    Protected Sub imgCliente_Click(sender As Object, e As ImageClickEventArgs) Handles imgCliente.Click
        Response.Redirect("../cadastros/clientes.aspx")
    End Sub
End Class
End Namespace
