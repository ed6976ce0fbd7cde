''' <summary>
''' The order and sale screen, cadastros/pedidos.aspx. Its cart belongs to the till of store 1.
''' </summary>
Public Class PedidosTests
    ''' <summary>
    ''' Signs in and opens the page with an empty cart.
    ''' </summary>
    Private Shared Function Abrir() As Navegador
        ' Cancelling at once empties the stored cart of till 1, which would otherwise still hold
        ' items an earlier test left.
        Dim nav As New Navegador
        nav.Entrar()
        nav.Abrir("/cadastros/pedidos.aspx")
        nav.Clicar("imgbtnCancelar")
        Return nav
    End Function

    ''' <summary>
    ''' Index of the first row whose given cell equals the text, or -1 when none does; grid commands
    ''' take this index.
    ''' </summary>
    Private Shared Function Linha(nav As Navegador, grade As String, coluna As Integer, texto As String) As Integer
        Return nav.Linhas(grade).FindIndex(Function(celulas) celulas(coluna) = texto)
    End Function

    Private Shared Sub SelecionarCliente(nav As Navegador, nome As String)
        nav.Disparar("dgvCliente", "Select$" & Linha(nav, "dgvCliente", 2, nome))
    End Sub

    Private Shared Sub PorNoCarrinho(nav As Navegador, modelo As String, quantidade As String)
        ' Cell 4 of the product grid is the model; selecting the product fills its price, then
        ' btnProduto adds the typed quantity to the cart.
        nav.Disparar("dgvProduto", "Select$" & Linha(nav, "dgvProduto", 4, modelo))
        nav.Clicar("btnProduto", "txtQuantidade", quantidade)
    End Sub

    ''' <summary>
    ''' Saves an order of a new customer sold by Bruno: 2 × 20,50 and 1 × 80,00 of two new products;
    ''' returns the first product's model, with the page showing the order among open ones.
    ''' </summary>
    Private Shared Function PedidoSalvo(nav As Navegador) As String
        Dim nome = ClientesTests.NovoCliente(nav)
        Dim camiseta = ProdutosTests.NovoProduto(nav, "20.5", "50"), calca = ProdutosTests.NovoProduto(nav, "80", "10")
        nav.Abrir("/cadastros/pedidos.aspx")
        ' In the same post that clears the form, the seller list is set to 2, which the save then
        ' records.
        nav.Clicar("imgbtnCancelar", "ddlVendedor", "2")
        SelecionarCliente(nav, nome)
        PorNoCarrinho(nav, camiseta, "2")
        PorNoCarrinho(nav, calca, "1")
        nav.Clicar("imgbtnAdicionar")
        Return camiseta
    End Function

    Private Shared Sub SelecionarUltimoPedido(nav As Navegador)
        ' Relies on the order just saved being the grid's last row.
        nav.Disparar("dgvPedido", "Select$" & (nav.Linhas("dgvPedido").Count - 1))
    End Sub

    ''' <summary>
    ''' Customer and product are made first, so the freshly opened page must already list them.
    ''' </summary>
    <Fact>
    Public Sub AbrirMostraGradesVendedoresFormasEData()
        Dim nav As New Navegador
        Dim nome = ClientesTests.NovoCliente(nav), modelo = ProdutosTests.NovoProduto(nav, "20.5", "50")
        nav = Abrir()
        Assert.True(Linha(nav, "dgvCliente", 2, nome) >= 0)
        Assert.True(Linha(nav, "dgvProduto", 4, modelo) >= 0)
        Assert.Equal({"Ana", "Bruno"}, nav.Opcoes("ddlVendedor"))
        Assert.Contains("Dinheiro", nav.Opcoes("ddlForma"))
        ' The date defaults to today as dd/MM/yyyy and the empty total to 0,00, with a decimal
        ' comma.
        Assert.Equal({Date.Today.ToString("dd/MM/yyyy"), "0,00"}, {nav.Valor("txtData"), nav.Valor("txtPedidoTotal")})
    End Sub

    <Fact>
    Public Sub SelecionarClienteMostraEnderecoEmPartes()
        Dim nav As New Navegador
        Dim nome = ClientesTests.NovoCliente(nav)
        nav = Abrir()
        ' The row index and its code are read before the insert, and the Select must still load
        ' the customer shown in that row.
        Dim indice = Linha(nav, "dgvCliente", 2, nome), codigo = nav.Linhas("dgvCliente")(indice)(1)
        ' A customer that another operator adds meanwhile shifts no row of the page already shown.
        Banco.Valor("INSERT INTO cliente (nome) VALUES ('0 Outro operador')")
        nav.Disparar("dgvCliente", "Select$" & indice)
        ' The extra customer is deleted at once so that no later test sees it.
        Banco.Valor("DELETE FROM cliente WHERE nome = '0 Outro operador'")
        ' txtNome shows the apelido, and txtEndereco joins logradouro, bairro, cidade and UF with
        ' ' / '.
        Assert.Equal({codigo, "Apelido", "01310100", "Av. Paulista / Bela Vista / São Paulo / SP", "maria@loja.com"},
                     {nav.Valor("txtCodigo"), nav.Valor("txtNome"), nav.Valor("txtCEP"), nav.Valor("txtEndereco"), nav.Valor("txtEmail")})
    End Sub

    <Fact>
    Public Sub CadastrarClienteAquiExigeCamposESalvaOsTres()
        Dim nav = Abrir()
        ' Both btnCliente and imgbtnCliente save a customer here and run the same checks in order:
        ' document, name, CEP; no apelido is asked for.
        nav.Clicar("btnCliente")
        Assert.Equal("Informe o numero do documento!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnCliente", "txtDocumento", "1")
        Assert.Equal("Informe o nome!!", nav.Texto("lblErro"))
        nav.Clicar("btnCliente", "txtDocumento", "1", "txtNome", "N")
        Assert.Equal("Informe o CEP!!", nav.Texto("lblErro"))
        Dim nome = "Balcão " & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' An address typed without its " / " parts fails: the customer stored before it is taken back.
        nav.Clicar("btnCliente", "txtDocumento", "1", "txtNome", nome, "txtCEP", "01001000", "txtEndereco", "Praça da Sé")
        Assert.Equal({"Erro ao cadastrar o endereço!!", "", "0"}, {nav.Texto("lblErro"), nav.Valor("txtCodigo"), Banco.Valor("SELECT count(*) FROM cliente WHERE nome = '" & nome & "'")})
        ' txtEndereco is split on ' / ' into logradouro, bairro, cidade and UF, so 'Sé' is stored
        ' as the bairro.
        nav.Clicar("imgbtnCliente", "txtDocumento", "111.222.333-44", "txtNome", nome, "txtCEP", "01001000",
                   "txtEndereco", "Praça da Sé / Sé / São Paulo / SP", "txtNumero", "1", "txtEmail", "balcao@loja.com", "txtTelefone", "1155556666")
        Assert.Equal("Cliente cadastrado com sucesso!!", nav.Texto("lblErro"))
        ' Selects the new customer's row by name and then the grid's last row; each must load the
        ' code its own row shows.
        For Each indice In {Linha(nav, "dgvCliente", 2, nome), nav.Linhas("dgvCliente").Count - 1}
            Dim codigo = nav.Linhas("dgvCliente")(indice)(1)
            nav.Disparar("dgvCliente", "Select$" & indice)
            Assert.Equal(codigo, nav.Valor("txtCodigo"))
        Next
        Assert.Equal("Sé|1155556666", Banco.Valor("SELECT e.bairro || '|' || c.telefone FROM cliente k, endereco e, contato c WHERE k.nome = '" & nome &
                                                  "' AND e.codcliente = k.cod AND c.codcliente = k.cod"))
    End Sub

    <Fact>
    Public Sub AdicionarProdutoExigeCamposESomaOCarrinho()
        Dim nav As New Navegador
        Dim camiseta = ProdutosTests.NovoProduto(nav, "20.5", "50"), calca = ProdutosTests.NovoProduto(nav, "80", "10")
        nav = Abrir()
        ' With nothing selected, the quantity check fails first; description and price are checked
        ' after it, in that order.
        nav.Clicar("btnProduto")
        Assert.Equal("Quantidade em branco !!", nav.Texto("lblErro"))
        ' Selecting the product puts its price in txtValor with a decimal comma.
        nav.Disparar("dgvProduto", "Select$" & Linha(nav, "dgvProduto", 4, camiseta))
        Assert.Equal("20,50", nav.Valor("txtValor"))
        nav.Clicar("btnProduto", "txtQuantidade", "2", "txtDescricao", "")
        Assert.Equal("Descrição em branco !!", nav.Texto("lblErro"))
        nav.Clicar("btnProduto", "txtQuantidade", "2", "txtDescricao", "Camiseta", "txtValor", "")
        Assert.Equal("Valor em branco !!", nav.Texto("lblErro"))
        PorNoCarrinho(nav, camiseta, "2")
        PorNoCarrinho(nav, calca, "1")
        Dim linhas = nav.Linhas("gdvCarrinho")
        Assert.Equal(2, linhas.Count)
        ' Cells 3, 4 and 6 are description, quantity and line total; 2 × 20,50 gives 41,00.
        Assert.Equal({"Camiseta " & camiseta & " Azul M", "2", "41,00"}, {linhas(0)(3), linhas(0)(4), linhas(0)(6)})
        ' The total sums the lines: 41,00 + 80,00 = 121,00.
        Assert.Equal("121,00", nav.Valor("txtPedidoTotal"))
    End Sub

    <Fact>
    Public Sub RemoverLinhaDoCarrinhoRecalculaTotal()
        Dim nav As New Navegador
        Dim camiseta = ProdutosTests.NovoProduto(nav, "20.5", "50"), calca = ProdutosTests.NovoProduto(nav, "80", "10")
        nav = Abrir()
        PorNoCarrinho(nav, camiseta, "2")
        PorNoCarrinho(nav, calca, "1")
        ' Deleting row 0, the 41,00 line, leaves the 80,00 line as the total.
        nav.Disparar("gdvCarrinho", "Delete$0")
        Assert.Equal(1, nav.Linhas("gdvCarrinho").Count)
        Assert.Equal("80,00", nav.Valor("txtPedidoTotal"))
    End Sub

    <Fact>
    Public Sub SalvarPedidoExigeClienteECarrinho()
        Dim nav = Abrir()
        ' With no customer, the save stops first; a typed customer code then fails on the empty
        ' cart.
        nav.Clicar("imgbtnAdicionar")
        Assert.Equal("Selecione um cliente !!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnAdicionar", "txtCodigo", "1")
        Assert.Equal("Inclua algum produto !!", nav.Texto("lblErro"))

        PedidoSalvo(nav)
        Assert.Equal("Pedido cadastrado com sucesso !!", nav.Texto("lblErro"))
        ' Cell 1 of the grid's last row is the new order's code and cell 3 its total.
        Dim pedido = nav.Linhas("dgvPedido").FindLast(Function(celulas) True)
        Assert.Equal("121,00", pedido(3))
        ' One stored item per cart line: two lines give two rows, not three rows for the three
        ' units.
        Assert.Equal("2", Banco.Valor("SELECT count(*) FROM movimentacao WHERE codpedido = " & pedido(1)))
        ' One string holds the seller list's value, the order's seller and the highest seller
        ' among its items, all expected to be 2.
        Assert.Equal("2|2|2", nav.Valor("ddlVendedor") & "|" & Banco.Valor("SELECT codfuncionario || '|' || (SELECT max(codfuncionario) FROM movimentacao WHERE codpedido = pedido.cod) FROM pedido WHERE cod = " & pedido(1)))
        ' A date that is no date stops the save: the items are not stored under the order before.
        nav.Clicar("imgbtnAdicionar", "txtData", "31/02/2026")
        ' Only the absence of the success message is checked, not the error text.
        Assert.NotEqual("Pedido cadastrado com sucesso !!", nav.Texto("lblErro"))
        Assert.Equal("2", Banco.Valor("SELECT count(*) FROM movimentacao WHERE codpedido = " & pedido(1)))
    End Sub

    <Fact>
    Public Sub SelecionarPedidoTrazClienteTotalEItens()
        Dim nav As New Navegador
        nav.Entrar()
        Dim camiseta = PedidoSalvo(nav)
        ' Cancel empties form and cart, so the selection below must load the order's items from
        ' storage.
        nav.Clicar("imgbtnCancelar")
        SelecionarUltimoPedido(nav)
        ' txtPedido must equal the code in the grid's last row, and txtNome shows the customer's
        ' apelido.
        Assert.Equal({nav.Linhas("dgvPedido").FindLast(Function(celulas) True)(1), "Apelido", "121,00"},
                     {nav.Valor("txtPedido"), nav.Valor("txtNome"), nav.Valor("txtPedidoTotal")})
        Dim linhas = nav.Linhas("gdvCarrinho")
        Assert.Equal(2, linhas.Count)
        Assert.Equal("Camiseta " & camiseta & " Azul M", linhas(0)(3))
    End Sub

    <Fact>
    Public Sub EditarGuardaDataEItensERemoverPerguntaNoNavegadorEExclui()
        Dim nav As New Navegador
        nav.Entrar()
        PedidoSalvo(nav)
        nav.Clicar("imgbtnRemover")
        ' With no order selected, the message is the conversion error for an empty code, matched
        ' exactly.
        Assert.Equal("Conversion from string """" to type 'Integer' is not valid.", nav.Texto("lblErro"))
        SelecionarUltimoPedido(nav)
        Dim pedido = nav.Valor("txtPedido")
        ' Deleting cart row 1, the 80,00 line, before editing leaves one item and a 41,00 total to
        ' store.
        nav.Disparar("gdvCarrinho", "Delete$1")
        nav.Clicar("imgbtnEditar", "txtData", "01/02/2026")
        Assert.Equal("Pedido Alterado com sucesso !!", nav.Texto("lblErro"))
        ' One item row remains, and the date typed day first is stored in year-month-day order.
        Assert.Equal("1|2026-02-01", Banco.Valor("SELECT count(*) || '|' || (SELECT data::date FROM pedido WHERE cod = " & pedido & ") FROM movimentacao WHERE codpedido = " & pedido))
        Assert.Equal("41,00", nav.Linhas("dgvPedido")(Linha(nav, "dgvPedido", 1, pedido))(3))
        ' The button's markup holds a browser confirm prompt; Clicar posts without running script,
        ' as if the prompt were accepted.
        Assert.Contains("confirm(&#39;Deseja realmente remover?&#39;)", nav.Tag("imgbtnRemover"))
        nav.Clicar("imgbtnRemover")
        Assert.Equal("Pedido removido com sucesso !!", nav.Texto("lblErro"))
        Assert.Equal("0|0", Banco.Valor("SELECT (SELECT count(*) FROM pedido WHERE cod = " & pedido & ") || '|' || (SELECT count(*) FROM movimentacao WHERE codpedido = " & pedido & ")"))
        Assert.Equal(-1, Linha(nav, "dgvPedido", 1, pedido))
    End Sub

    <Fact>
    Public Sub PagarRecusaValorIncorretoEFechaOPedidoPago()
        Dim nav As New Navegador
        nav.Entrar()
        Dim camiseta = PedidoSalvo(nav)
        PedidoSalvo(nav)
        ' Two orders are saved and the older one, second from last, is paid, leaving the newer one
        ' open for the final check.
        nav.Disparar("dgvPedido", "Select$" & (nav.Linhas("dgvPedido").Count - 2))
        Dim pedido = nav.Valor("txtPedido")
        ' A blank or zero value is refused, from btnPagamento and imgbtnPedido alike.
        nav.Clicar("btnPagamento", "txtPedidoValor", "")
        Assert.Equal("Valor incorreto!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnPedido", "txtPedidoValor", "0")
        Assert.Equal("Valor incorreto!!", nav.Texto("lblErro"))
        ' 130 paid against 121,00 leaves 9,00 change, shown with a comma on the page and stored as
        ' 9.00.
        nav.Clicar("btnPagamento", "txtPedidoValor", "130")
        Assert.Equal("Pedido finalizado com sucesso!", nav.Texto("lblErro"))
        Assert.Equal("9,00", nav.Valor("txtPedidoTroco"))
        Assert.Equal("130.00|9.00", Banco.Valor("SELECT pago || '|' || troco FROM venda WHERE referencia = " & pedido))
        ' Two camisetas were sold, so the drop shows both in the database and in cell 5 of the
        ' product grid.
        Assert.Equal("48.00", Banco.Valor("SELECT est_atual FROM produto WHERE modelo = '" & camiseta & "'"))
        Assert.Equal("48,00", nav.Linhas("dgvProduto")(Linha(nav, "dgvProduto", 4, camiseta))(5))
        ' The paid order leaves the open-orders grid, and the cart empties.
        Assert.Equal(-1, Linha(nav, "dgvPedido", 1, pedido))
        Assert.Empty(nav.Linhas("gdvCarrinho"))
        ' The next sale on the page stores its own change, not the last one's.
        SelecionarUltimoPedido(nav)
        ' 30 against the other order's 121,00 pays only part, so its stored change must be 0.00,
        ' not the 9.00 just given.
        nav.Clicar("btnPagamento", "txtPedidoValor", "30")
        Assert.Equal("0.00", Banco.Valor("SELECT troco FROM venda WHERE referencia = " & nav.Valor("txtPedido")))
    End Sub

    <Fact>
    Public Sub PagarEmPartesOuComDescontoFechaOPedidoNoResto()
        Dim nav As New Navegador
        nav.Entrar()
        Dim camiseta = PedidoSalvo(nav)
        SelecionarUltimoPedido(nav)
        Dim pedido = nav.Valor("txtPedido")
        ' A part payment of 30 by form 2 lowers the shown total to what is left: 121 − 30 = 91,00.
        nav.Clicar("btnPagamento", "txtPedidoValor", "30", "ddlForma", "2")
        Assert.Equal("91,00", nav.Valor("txtPedidoTotal"))
        ' 100 against the 91 left closes the order with 9,00 change.
        nav.Clicar("btnPagamento", "txtPedidoValor", "100", "ddlForma", "2")
        Assert.Equal({"Pedido finalizado com sucesso!", "9,00"}, {nav.Texto("lblErro"), nav.Valor("txtPedidoTroco")})
        ' Both payments are stored in code order as paid|form|change: 30.00|2|0.00, then
        ' 100.00|2|9.00.
        Assert.Equal("30.00|2|0.00;100.00|2|9.00", Banco.Valor("SELECT string_agg(pago || '|' || codforma || '|' || troco, ';' ORDER BY cod) FROM venda WHERE referencia = " & pedido))
        ' Stock drops by 2 once, not once per payment, and the order no longer has status 1.
        Assert.Equal("48.00|0", Banco.Valor("SELECT est_atual || '|' || (SELECT count(*) FROM pedido WHERE cod = " & pedido & " AND status = 1) FROM produto WHERE modelo = '" & camiseta & "'"))
        Assert.Empty(nav.Linhas("gdvCarrinho"))

        PedidoSalvo(nav)
        SelecionarUltimoPedido(nav)
        pedido = nav.Valor("txtPedido")
        ' A negative value is taken as a discount: -5 sets the discount to 5,00 and the total to
        ' 121 − 5 = 116,00.
        nav.Clicar("btnPagamento", "txtPedidoValor", "-5")
        Assert.Equal({"5,00", "116,00"}, {nav.Valor("txtPedidoDesconto"), nav.Valor("txtPedidoTotal")})
        nav.Clicar("btnPagamento", "txtPedidoValor", "116")
        Assert.Equal("Pedido finalizado com sucesso!", nav.Texto("lblErro"))
        ' string_agg over one row gives a single pair, so the close is one payment storing 116.00
        ' paid and 5.00 discount.
        Assert.Equal("116.00|5.00", Banco.Valor("SELECT string_agg(pago || '|' || desconto, ';') FROM venda WHERE referencia = " & pedido))
    End Sub

    <Fact>
    Public Sub CancelarLimpaTudoEEsvaziaOCarrinho()
        Dim nav As New Navegador
        nav.Entrar()
        PedidoSalvo(nav)
        SelecionarUltimoPedido(nav)
        nav.Clicar("imgbtnCancelar")
        ' Cancel after selecting an order empties the order code, customer code and address, and
        ' sets the total back to 0,00.
        Assert.Equal({"", "", "", "0,00"}, {nav.Valor("txtPedido"), nav.Valor("txtCodigo"), nav.Valor("txtEndereco"), nav.Valor("txtPedidoTotal")})
        Assert.Empty(nav.Linhas("gdvCarrinho"))
        ' The stored cart rows of till 1 go too, not just the page's grid.
        Assert.Equal("0", Banco.Valor("SELECT count(*) FROM carrinho WHERE caixa = 1"))
    End Sub
End Class
