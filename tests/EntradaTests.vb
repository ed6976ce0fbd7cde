''' <summary>
''' Home, sign-in and the panel.
''' </summary>
Public Class EntradaTests
    ''' <summary>
    ''' Loads the site root and checks the welcome text, then follows the first link whose address
    ''' contains 'entrar', which must be the sign-in page with its button.
    ''' </summary>
    <Fact>
    Public Sub HomeCompiladaEmTempoDeExecucaoLevaAoLogin()
        Dim nav As New Navegador
        nav.Abrir("/")
        Assert.Contains("Bem-vindo", nav.Html)
        nav.Abrir(Regex.Match(nav.Html, "<a href=""([^""]*entrar[^""]*)""").Groups(1).Value)
        Assert.EndsWith("/sistema/entrar.aspx", nav.Url.AbsolutePath)
        Assert.Contains("btnEntrar", nav.Html)
    End Sub

    ''' <summary>
    ''' Each click fills one more field, so the messages come in order: blank user, blank password,
    ''' wrong password; the right password lands on the panel.
    ''' </summary>
    <Fact>
    Public Sub EntrarValidaCamposESenha()
        Dim nav As New Navegador
        nav.Abrir("/sistema/entrar.aspx")
        nav.Clicar("btnEntrar", "txtUsuario", "", "txtSenha", "")
        Assert.Equal("Usuario em branco", nav.Texto("lblMsg"))
        nav.Clicar("btnEntrar", "txtUsuario", "admin", "txtSenha", "")
        Assert.Equal("Senha em branco", nav.Texto("lblMsg"))
        nav.Clicar("btnEntrar", "txtUsuario", "admin", "txtSenha", "errada")
        Assert.Equal("Falha ao entrar", nav.Texto("lblMsg"))
        nav.Clicar("btnEntrar", "txtUsuario", "admin", "txtSenha", "admin")
        Assert.EndsWith("/sistema/gerenciar.aspx", nav.Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub PainelExigeSessaoELevaAsPaginas()
        ' A new Navegador has no session cookie, so the panel sends it to sign-in.
        Dim visitante As New Navegador
        visitante.Abrir("/sistema/gerenciar.aspx")
        Assert.EndsWith("/sistema/entrar.aspx", visitante.Url.AbsolutePath)

        Dim nav As New Navegador
        nav.Entrar()
        Assert.Equal("1 - admin", nav.Texto("lblUsuario"))
        ' Each entry is 'button id:path'; the panel is reopened before each click so that the
        ' button is on the current page.
        For Each destino In {"imgCliente:/cadastros/clientes.aspx", "imgProdutos:/cadastros/produtos.aspx", "imgPedidos:/cadastros/pedidos.aspx"}
            Dim partes = destino.Split(":"c)
            nav.Abrir("/sistema/gerenciar.aspx")
            nav.Clicar(partes(0))
            Assert.EndsWith(partes(1), nav.Url.AbsolutePath)
        Next
        nav.Abrir("/sistema/gerenciar.aspx")
        nav.Clicar("imgSair")
        Assert.EndsWith("/sistema/entrar.aspx", nav.Url.AbsolutePath)
        ' Reopening the panel after signing out redirects again, so the session ended.
        nav.Abrir("/sistema/gerenciar.aspx")
        Assert.EndsWith("/sistema/entrar.aspx", nav.Url.AbsolutePath)
    End Sub
End Class
