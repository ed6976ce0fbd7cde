' Master page code-behind whose load handler is empty and adds nothing.
Imports System.Web.UI

Namespace FirstWeb
Public Class Site
    Inherits MasterPage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

    End Sub
End Class
End Namespace
