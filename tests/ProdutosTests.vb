''' <summary>
''' The product register, cadastros/produtos.aspx.
''' </summary>
Public Class ProdutosTests
    ''' <summary>
    ''' Signs in, opens the page and adds an active product, a blue M shirt; returns its model.
    ''' </summary>
    Friend Shared Function NovoProduto(nav As Navegador, venda As String, estoque As String, Optional status As String = "1") As String
        ' The model is "Modelo " plus the first 8 hex digits of a fresh GUID, so later searches by
        ' model match only the product added by this call.
        Dim modelo = "Modelo " & Guid.NewGuid().ToString("N").Substring(0, 8)
        nav.Entrar()
        nav.Abrir("/cadastros/produtos.aspx")
        ' Clicar takes the button id, then field and value pairs; cost is always "10.5", which the
        ' database reads back as 10.50.
        nav.Clicar("imgbtnAdicionar", "ddlProduto", "Camiseta", "txtModelo", modelo, "ddlCor", "3", "ddlTamanho", "2", "txtCusto", "10.5",
                   "txtVenda", venda, "txtEst_Atual", estoque, "ddlStatus", status)
        Return modelo
    End Function

    Private Shared Sub Pesquisar(nav As Navegador, modelo As String, Optional status As String = "1")
        ' Barcode and product are posted empty, so only model and status narrow the grid.
        nav.Clicar("imgbtnPesquisar", "txtBarras", "", "ddlProduto", "", "txtModelo", modelo, "ddlStatus", status)
    End Sub

    <Fact>
    Public Sub AbrirListaFornecedoresCoresETamanhosComEscolhaEmBranco()
        Dim nav As New Navegador
        Dim razao = FornecedoresTests.NovoFornecedor(nav)
        nav.Abrir("/cadastros/produtos.aspx")
        Assert.Contains(razao, nav.Opcoes("ddlFornecedor"))
        Assert.Equal({"Azul", "Branco", "Preto", "Vermelho", ""}, nav.Opcoes("ddlCor"))
        Assert.Equal({"P", "M", "G", "GG", ""}, nav.Opcoes("ddlTamanho"))
        Assert.Equal({"0", "0", "0"}, {nav.Valor("ddlFornecedor"), nav.Valor("ddlCor"), nav.Valor("ddlTamanho")})
    End Sub

    <Fact>
    Public Sub AdicionarExigeModeloCustoEVendaESalvaDecimaisComPonto()
        Dim nav As New Navegador
        nav.Entrar()
        nav.Abrir("/cadastros/produtos.aspx")
        nav.Clicar("imgbtnAdicionar")
        ' The checks run in a fixed order (model, cost, then sale price), so each later click
        ' fills one more field to reach the next message.
        Assert.Equal("Informe o Modelo!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnAdicionar", "txtModelo", "M")
        Assert.Equal("Informe a custo!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnAdicionar", "txtModelo", "M", "txtCusto", "1")
        Assert.Equal("Informe a venda!!", nav.Texto("lblErro"))

        Dim modelo = NovoProduto(nav, "12.5", "7")
        Assert.Equal("Dados cadastrados com sucesso!!", nav.Texto("lblErro"))
        ' The database keeps two decimals with a dot: "12.5" and "7" come back as 12.50 and 7.00.
        Assert.Equal("12.50|10.50|7.00", Banco.Valor("SELECT venda || '|' || custo || '|' || est_atual FROM produto WHERE modelo = '" & modelo & "'"))
    End Sub

    <Fact>
    Public Sub PesquisarFiltraPorModeloEStatus()
        Dim nav As New Navegador
        Dim modelo = NovoProduto(nav, "12.5", "7")
        Pesquisar(nav, modelo)
        Dim linhas = nav.Linhas("dgvProduto")
        Assert.Equal(1, linhas.Count)
        ' Grid columns 3, 4 and 6 hold product, model and sale price, and the price is shown with
        ' a comma ("12,50"), unlike the form.
        Assert.Equal({"Camiseta", modelo, "12,50"}, {linhas(0)(3), linhas(0)(4), linhas(0)(6)})
        Pesquisar(nav, modelo, "0")
        Assert.Empty(nav.Linhas("dgvProduto"))
    End Sub

    <Fact>
    Public Sub SelecionarPreencheComDinheiroEmPontos()
        Dim nav As New Navegador
        Dim modelo = NovoProduto(nav, "12.5", "7")
        Pesquisar(nav, modelo)
        ' Column 1 holds the product code.
        Dim cod = nav.Linhas("dgvProduto")(0)(1)
        ' "Select$0" fires the grid's select event for its first row.
        nav.Disparar("dgvProduto", "Select$0")
        ' The barcode is the code left-padded with zeros to 13 characters, so code "42" gives
        ' "0000000000042".
        Assert.Equal({cod, cod, cod.PadLeft(13, "0"c), "Camiseta", modelo, "3", "2", "10.50", "12.50", "1"},
                     {nav.Valor("txtCodigo"), nav.Valor("txtRef"), nav.Valor("txtBarras"), nav.Valor("ddlProduto"), nav.Valor("txtModelo"), nav.Valor("ddlCor"),
                      nav.Valor("ddlTamanho"), nav.Valor("txtCusto"), nav.Valor("txtVenda"), nav.Valor("ddlStatus")})
    End Sub

    <Fact>
    Public Sub SelecionarMostraOStatusGravadoNaoOEscolhidoNoFiltro()
        Dim nav As New Navegador
        Dim modelo = NovoProduto(nav, "12.5", "7", "0")
        Pesquisar(nav, modelo, "0")
        nav.Disparar("dgvProduto", "Select$0", "ddlStatus", "1")
        Assert.Equal({"0", "7,00"}, {nav.Valor("ddlStatus"), nav.Valor("txtEst_Atual")})
    End Sub

    <Fact>
    Public Sub EditarExigeCamposESalva()
        Dim nav As New Navegador
        Dim modelo = NovoProduto(nav, "12.5", "7")
        ' No row is selected yet, so the barcode is empty and its check fails first.
        nav.Clicar("imgbtnEditar")
        Assert.Equal("Informe o codigo de barras!!", nav.Texto("lblErro"))
        Pesquisar(nav, modelo)
        nav.Disparar("dgvProduto", "Select$0")
        nav.Clicar("imgbtnEditar", "txtVenda", "")
        Assert.Equal("Informe a venda!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnEditar", "txtVenda", "15.75")
        Assert.Equal("Dados alterados com sucesso!!", nav.Texto("lblErro"))
        Pesquisar(nav, modelo)
        Assert.Equal("15,75", nav.Linhas("dgvProduto")(0)(6))
    End Sub

    <Fact>
    Public Sub RemoverPerguntaNoNavegadorERemove()
        Dim nav As New Navegador
        Dim modelo = NovoProduto(nav, "12.5", "7")
        Pesquisar(nav, modelo)
        nav.Disparar("dgvProduto", "Select$0")
        ' The confirmation sits in the button's markup with HTML-encoded quotes, so it runs in the
        ' browser before the postback.
        Assert.Contains("confirm(&#39;Deseja realmente remover?&#39;)", nav.Tag("imgbtnRemover"))
        nav.Clicar("imgbtnRemover")
        Assert.Equal("Dados removidos com sucesso!!", nav.Texto("lblErro"))
        Pesquisar(nav, modelo)
        Assert.Empty(nav.Linhas("dgvProduto"))
    End Sub

    <Fact>
    Public Sub CancelarReiniciaEVoltarLevaAoPainel()
        Dim nav As New Navegador
        Dim modelo = NovoProduto(nav, "12.5", "7")
        Pesquisar(nav, modelo)
        ' Delivery is changed to "Imediata" so that cancelling can be seen to reset it to
        ' "Encomenda".
        nav.Disparar("dgvProduto", "Select$0", "ddlEntrega", "Imediata")
        nav.Clicar("imgbtnCancelar")
        Assert.Equal({"", "", "", "0", "Encomenda", "1"},
                     {nav.Valor("txtCodigo"), nav.Valor("txtModelo"), nav.Valor("ddlProduto"), nav.Valor("ddlCor"), nav.Valor("ddlEntrega"), nav.Valor("ddlStatus")})
        Assert.Empty(nav.Linhas("dgvProduto"))
        nav.Clicar("imgbtnVoltar")
        ' Voltar leaves the register for the system panel.
        Assert.EndsWith("/sistema/gerenciar.aspx", nav.Url.AbsolutePath)
    End Sub
End Class
