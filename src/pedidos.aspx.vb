Imports System.Web.UI.WebControls
Imports DTO
Imports BLL

Namespace FirstWeb
Public Class pedidos
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Per-request cache of the Produto list that CarregaGridProduto binds to dgvProduto.
    ''' </summary>
    Dim _fors As List(Of Fornecedor)
    Dim _pros As List(Of Produto)
    ''' <summary>
    ''' Cart rows for the session's loja as last read by CarregaGridCarrinho. A new page object
    ''' serves each request, so anything that reads this list, such as SalvaMovimentacao, calls
    ''' CarregaGridCarrinho first in the same request.
    ''' </summary>
    Dim _cars As List(Of Carrinho)
    Dim _funs As List(Of Funcionario)
    Dim _forms As List(Of Forma)
    Dim _vens As List(Of Venda)

    ''' <summary>
    ''' Grids and dropdowns are filled only on the first GET; on postbacks the controls keep their
    ''' contents through view state, and each handler rebinds only what it changed.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim produto As New Produto
        Dim cliente As New Cliente
        Dim pedido As New Pedido

        ' Status 1 is the only filter criterion set on these objects before they reach the BLL
        ' Consultar calls.
        cliente.status = 1
        produto.status = 1
        pedido.status = 1

        If Not Page.IsPostBack Then
            CarregaGridProduto(produto)
            CarregaGridCliente(cliente)
            CarregaGridPedido(pedido)
            CarregaGridCarrinho()
            CarregaFuncionario()
            CarregaForma()

            ' The order date defaults to today in the server culture's short date format;
            ' LimpaPedido resets it the same way.
            txtData.Text = Date.Now.ToShortDateString
        End If

    End Sub

    ''' <summary>
    ''' On any failure the message goes to lblErro and the grid keeps whatever it was last bound to.
    ''' </summary>
    Private Sub CarregaGridCliente(cli As Cliente)
        Try

            Dim pegaCliente As ClienteBLL = New ClienteBLL
            Dim clientes As List(Of Cliente)
            clientes = pegaCliente.Consultar(cli)

            With dgvCliente
                .DataSource = clientes
                .DataBind()
                .Visible = True
            End With

        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Private Sub CarregaGridProduto(pro As Produto)
        Try

            Dim pegaProduto As ProdutoBLL = New ProdutoBLL
            _pros = pegaProduto.Consultar(pro)

            With dgvProduto
                .DataSource = _pros
                .DataBind()
                .Visible = True
            End With


            ' The product panel is shown whenever the product list loads, even when the list is
            ' empty.
            pnlProduto.Visible = True
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Private Sub CarregaGridPedido(ped As Pedido)
        Try

            Dim pegaPedido As PedidoBLL = New PedidoBLL
            Dim pedidos As List(Of Pedido)
            pedidos = pegaPedido.Consultar(ped)

            With dgvPedido
                .DataSource = pedidos
                .DataBind()
                .Visible = True
            End With

        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Sub CarregaGridCarrinho()
        Try
            Dim carrinho As New CarrinhoBLL

            ' The cart is read by Session("loja"), so each store sees only its own open cart rows.
            _cars = carrinho.Consultar(Session("loja"))

            With gdvCarrinho
                .DataSource = _cars
                .DataBind()
                .Visible = True
            End With

            pnlProduto.Visible = True

            'CALCULA TOTAL
            Dim total As Decimal
            ' The total is the sum of every row's total. For example, rows of 10,50 and 20,00 give
            ' 30,50, formatted with "n": two decimals and the current culture's separators. The
            ' empty case writes the literal "0,00", which matches that format only under a culture
            ' with comma decimals.
            If _cars.Count > 0 Then
                For i As Integer = 0 To _cars.Count - 1
                    total += _cars.Item(i).total
                Next
                txtPedidoTotal.Text = String.Format("{0:n}", total)
            Else
                txtPedidoTotal.Text = "0,00"
            End If
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Private Sub CarregaFuncionario()
        Try

            Dim pegaFuncionario As FuncionarioBLL = New FuncionarioBLL
            Dim funcionario As New Funcionario
            funcionario.status = 1
            ' Only employees with status 1 are offered as sellers.
            _funs = pegaFuncionario.Consultar(funcionario)

            With ddlVendedor
                .DataSource = _funs
                ' The text shows apelido and the value holds cod. SalvarCarrinho, SalvaPedido and
                ' SalvaVenda all read SelectedValue as the seller code.
                .DataTextField = "apelido"
                .DataValueField = "cod"
                .DataBind()
            End With

        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Private Sub CarregaForma()
        Try

            Dim pegaForma As FormaBLL = New FormaBLL
            Dim forma As New Forma
            forma.status = 1
            _forms = pegaForma.Consultar(forma)

            ' SalvaVenda reads the selected value of this list as the payment form code.
            With ddlForma
                .DataSource = _forms
                .DataTextField = "nome"
                .DataValueField = "cod"
                .DataBind()
            End With

        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Protected Sub dgvProduto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dgvProduto.SelectedIndexChanged
        ' Cell 1 of the selected row holds the product code. Its text becomes an Integer at this
        ' call, outside CarregaProduto's Try.
        Dim linha As GridViewRow = dgvProduto.SelectedRow
        CarregaProduto(linha.Cells(1).Text)
    End Sub

    Private Sub CarregaProduto(ByVal cod As Integer)
        Try
            Dim pegaProduto As ProdutoBLL = New ProdutoBLL
            Dim produto As New Produto

            produto = pegaProduto.Selecionar(cod)

            ' txtValor receives the sale price and may be edited before adding. SalvarCarrinho
            ' uses the edited price and derives the discount from the difference.
            txtModelo.Text = produto.modelo
            txtValor.Text = produto.venda
            ' The composed description later becomes the cart item's modelo in btnProduto_Click.
            txtDescricao.Text = produto.produto & " " & produto.modelo & " " & produto.cor.nome & " " & produto.tamanho.nome

        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Protected Sub dgvProduto_PreRender(sender As Object, e As EventArgs) Handles dgvProduto.PreRender
        ' The header row is moved into a thead section only when rows exist, because an empty grid
        ' has no header row to move.
        If dgvProduto.Rows.Count > 0 Then
            dgvProduto.UseAccessibleHeader = True
            dgvProduto.HeaderRow.TableSection = TableRowSection.TableHeader
        End If
    End Sub

    Protected Sub btnCliente_Click(sender As Object, e As EventArgs) Handles btnCliente.Click

        ' The checks run in the order documento, nome, CEP. The first blank field stops the save
        ' and receives focus.
        If txtDocumento.Text.Trim = "" Then
            lblErro.Text = "Informe o numero do documento!!"
            txtDocumento.Focus()
            Exit Sub
        End If

        If txtNome.Text.Trim = "" Then
            lblErro.Text = "Informe o nome!!"
            txtNome.Focus()
            Exit Sub
        End If

        If txtCEP.Text.Trim = "" Then
            lblErro.Text = "Informe o CEP!!"
            txtCEP.Focus()
            Exit Sub
        End If

        ' Flag 1 means insert, so SalvarCliente fetches the new code that the address and contact
        ' rows need.
        SalvaPessoa(1)

    End Sub

    Sub SalvaPessoa(ByVal flag As Integer)

        ' The steps run in a fixed order: customer, then address, then contact. Each later step
        ' reads the customer code that the first step wrote into txtCodigo. If address or contact
        ' fails, ExcluiCliente undoes the customer; a failed customer save needs no undo. The
        ' generic messages set here replace the exception text that the failed step wrote to
        ' lblErro.
        If SalvarCliente(flag) Then
            If SalvarEndereco(flag) Then
                If SalvarContato(flag) Then
                    lblErro.Text = "Cliente cadastrado com sucesso!!"
                    txtDescricao.Focus()
                    Dim cliente As New Cliente
                    cliente.status = 1
                    CarregaGridCliente(cliente)
                Else
                    lblErro.Text = "Erro ao cadastrar o contato!!"
                    ExcluiCliente()
                End If
            Else
                lblErro.Text = "Erro ao cadastrar o endereço!!"
                ExcluiCliente()
            End If
        Else
            lblErro.Text = "Erro ao cadastrar o cliente!!"
        End If

    End Sub

    Private Function SalvarCliente(ByVal flag As Integer) As Boolean
        Try

            Dim salvaCliente As ClienteBLL = New ClienteBLL
            Dim cliente As Cliente = New Cliente

            ' An empty code becomes 0. Otherwise the text is converted implicitly, and non-numeric
            ' text throws into the Catch.
            cliente.cod = IIf(txtCodigo.Text = "", 0, txtCodigo.Text)
            ' The type is chosen by length. "123.456.789-00" has 14 characters and gives CPF;
            ' "12.345.678/0001-00" has 18 and gives CNPJ.
            cliente.tipo = IIf(Len(txtDocumento.Text) <= 14, "CPF", "CNPJ")
            cliente.documento = txtDocumento.Text
            cliente.nome = txtNome.Text
            cliente.apelido = txtNome.Text
            cliente.status = 1
            cliente.acao = flag

            salvaCliente.Salvar(cliente)

            ' After an insert, the last code issued for this loja is taken as the new customer's
            ' code. SalvarEndereco and SalvarContato store that code as codCliente.
            If flag = 1 Then
                txtCodigo.Text = salvaCliente.GetUltimoCodigo(Session("loja"))
            End If

            Return True

        Catch ex As Exception
            lblErro.Text = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Takes back a register that stopped after the customer was stored: deletes it with what
    ''' was stored for it, and clears its code.
    ''' </summary>
    Private Sub ExcluiCliente()
        Try
            Dim exclui As New ClienteBLL
            exclui.ExcluiCliente(txtCodigo.Text)
            txtCodigo.Text = ""
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Private Function SalvarEndereco(ByVal flag As Integer) As Boolean
        Try

            Dim salvaEndereco As EnderecoBLL = New EnderecoBLL
            Dim endereco As Endereco = New Endereco
            ' txtEndereco must hold "logradouro / bairro / cidade / uf", the layout CarregaCliente
            ' writes. For example, "Rua A / Centro / Cidade / SP" splits into four parts. Fewer
            ' parts raise an index error, the Catch handles it, and the method returns False,
            ' which makes SalvaPessoa remove the customer.
            Dim partes() As String = Split(txtEndereco.Text, " / ")

            endereco.loja = Session("loja")
            ' A blank CEP is stored as 0. On reload, CarregaCliente adds back a leading zero only
            ' for 7-digit values.
            endereco.cep = IIf(txtCEP.Text = "", 0, txtCEP.Text)
            endereco.logradouro = partes(0)
            endereco.numero = IIf(txtNumero.Text = "", 0, txtNumero.Text)
            endereco.complemento = txtComplemento.Text
            endereco.bairro = partes(1)
            endereco.cidade = partes(2)
            endereco.uf = partes(3)
            ' This reads the code SalvarCliente just placed in txtCodigo, which links the address
            ' to that customer.
            endereco.codCliente = IIf(txtCodigo.Text = "", 0, txtCodigo.Text)
            endereco.codFornecedor = 0
            endereco.codFuncionario = 0

            endereco.status = 1
            endereco.acao = flag
            salvaEndereco.Salvar(endereco)

            Return True

        Catch ex As Exception
            lblErro.Text = ex.Message
            Return False
        End Try
    End Function

    Private Function SalvarContato(ByVal flag As Integer) As Boolean
        Try

            Dim salvaContato As ContatoBLL = New ContatoBLL
            Dim contato As Contato = New Contato

            contato.loja = Session("loja")
            contato.representante = txtNome.Text
            contato.email = txtEmail.Text
            ' A blank phone number is stored as 0.
            contato.telefone = IIf(txtTelefone.Text = "", 0, txtTelefone.Text)
            contato.codCliente = IIf(txtCodigo.Text = "", 0, txtCodigo.Text)
            contato.codFornecedor = 0
            contato.codFuncionario = 0
            contato.status = 1
            contato.acao = flag

            salvaContato.Salvar(contato)

            Return True

        Catch ex As Exception
            lblErro.Text = ex.Message
            Return False
        End Try
    End Function

    Protected Sub imgbtnCancelar_Click(sender As Object, e As Web.UI.ImageClickEventArgs) Handles imgbtnCancelar.Click
        ' Cancel clears the customer, order and product fields, and through LimpaProduto also
        ' empties the stored cart.
        LimpaTudo()
    End Sub

    Private Sub LimpaTudo()
        LimpaCliente()
        ' LimpaPedido blanks txtPedidoTotal, and LimpaProduto then refills it through
        ' CarregaGridCarrinho.
        LimpaPedido()
        LimpaProduto()
    End Sub

    Private Sub LimpaCliente()
        txtCodigo.Text = ""
        txtNome.Text = ""
        txtDocumento.Text = ""
        txtTelefone.Text = ""
        txtCEP.Text = ""
        txtEmail.Text = ""
        txtEndereco.Text = ""
        txtNumero.Text = ""
        txtComplemento.Text = ""
    End Sub

    Private Sub LimpaPedido()
        txtPedido.Text = ""
        txtData.Text = Date.Now.ToShortDateString
        txtPedidoTotal.Text = ""
        txtObservacao.Text = ""
        txtEntrega.Text = ""
        ddlTipo.SelectedValue = 0
    End Sub

    Private Sub LimpaProduto()
        txtModelo.Text = ""
        txtInt.Text = ""
        txtCol.Text = ""
        txtExt.Text = ""
        txtAltCab.Text = ""
        ddlAcessorios.SelectedValue = 0
        txtValor.Text = ""
        txtQuantidade.Text = ""
        txtDescricao.Text = ""
        Dim carrinho As New CarrinhoBLL
        ' CancelaCarrinho(0, loja) is followed by a rebind, so the grid and the total reflect the
        ' emptied cart.
        carrinho.CancelaCarrinho(0, Session("loja"))
        CarregaGridCarrinho()
    End Sub


    Protected Sub btnProduto_Click(sender As Object, e As EventArgs) Handles btnProduto.Click
        'alguma validacao...
        If txtQuantidade.Text = "" Then
            lblErro.Text = "Quantidade em branco !!"
            Exit Sub
        End If

        If txtDescricao.Text = "" Then
            lblErro.Text = "Descrição em branco !!"
            Exit Sub
        End If

        If txtValor.Text = "" Then
            lblErro.Text = "Valor em branco !!"
            Exit Sub
        End If

        ' Only the price and the description travel in this object; the product code is read from
        ' the selected grid row.
        Dim produto As New Produto
        produto.venda = txtValor.Text
        produto.modelo = txtDescricao.Text

        SalvarCarrinho(1, produto)

    End Sub

    ''' <summary>
    ''' A product row must be selected in dgvProduto, because cells 1 and 6 of that row are read.
    ''' With no selection, SelectedRow is Nothing and the error reaches lblErro. The item number
    ''' comes from GetItem for the store.
    ''' </summary>
    Sub SalvarCarrinho(ByVal flag As Integer, ByVal prod As Produto)
        Dim salvaCarrinho As New CarrinhoBLL
        Dim carrinho As New Carrinho
        Try

            carrinho.data = Date.Now
            carrinho.hora = Date.Now

            carrinho.item = salvaCarrinho.GetItem(Session("loja"))

            carrinho.produto.cod = dgvProduto.SelectedRow.Cells(1).Text
            carrinho.produto.modelo = prod.modelo.Trim
            ' The price is stored as "n" text taken from the possibly edited txtValor.
            carrinho.produto.venda = String.Format("{0:n}", Convert.ToDouble(prod.venda))
            carrinho.qtd = txtQuantidade.Text
            ' The discount is the value in column 6 of the selected product row minus the entered
            ' price. For example, 100 and 90 give 10; a price entered above the column value gives
            ' a negative discount.
            carrinho.desconto = dgvProduto.SelectedRow.Cells(6).Text - Convert.ToDouble(carrinho.produto.venda)
            ' The line total is price times quantity, so 90 × 3 = 270, stored as "n" text.
            carrinho.total = String.Format("{0:n}", Convert.ToDouble(prod.venda) * CDbl(txtQuantidade.Text))
            carrinho.funcionario.cod = ddlVendedor.SelectedValue
            carrinho.caixa = Session("loja")
            carrinho.acao = flag

            If salvaCarrinho.Salvar(carrinho) Then
                lblErro.Text = "Produto adicionado com sucesso!!"
                ddlForma.Focus()
            End If

            ' The grid is reloaded even when Salvar returns False, so the grid and total always
            ' show what is stored.
            CarregaGridCarrinho()

        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Protected Sub gdvCarrinho_RowDeleting(sender As Object, e As GridViewDeleteEventArgs) Handles gdvCarrinho.RowDeleting
        ' Cell 1 of the row holds the cart row code that RemoveCarrinho sends with acao 3.
        Dim celula As TableCell = gdvCarrinho.Rows(e.RowIndex).Cells(1)
        RemoveCarrinho(celula.Text)
    End Sub

    Public Sub RemoveCarrinho(ByVal cod As Integer)
        Dim carrinho As New CarrinhoBLL
        Dim cart As New Carrinho
        Try
            cart.cod = cod
            ' Acao 3 is the removal action for Salvar, and only cod is set for it.
            cart.acao = 3

            carrinho.Salvar(cart)
            CarregaGridCarrinho()
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Protected Sub imgbtnAdicionar_Click(sender As Object, e As Web.UI.ImageClickEventArgs) Handles imgbtnAdicionar.Click
        ' Flag 1 creates the order. The order grid is reloaded even when validation stops the
        ' save.
        SalvaOrcamento(1)
        Dim pedido As New Pedido
        pedido.status = 1
        CarregaGridPedido(pedido)

    End Sub

    Private Sub SalvaOrcamento(ByVal f As Integer)

        ' Flag f is 1 to insert, 2 to edit and 3 to remove, the same codes passed on as acao. The
        ' checks run in order: customer code, seller, date, then a non-empty cart, which is waived
        ' for removal.
        If txtCodigo.Text = "" Then
            lblErro.Text = "Selecione um cliente !!"
            Exit Sub
        End If

        ' ListControl.Text returns the selected value, which is empty when the seller list has no
        ' items.
        If ddlVendedor.Text = "" Then
            lblErro.Text = "Selecione um vendedor !!"
            Exit Sub
        End If

        If txtData.Text = "" Then
            lblErro.Text = "Data em branco !!"
            Exit Sub
        End If

        If gdvCarrinho.Rows.Count < 1 And Not f = 3 Then
            lblErro.Text = "Inclua algum produto !!"
            Exit Sub
        End If

        If f = 3 Then
            If Not ExcluiPedido(txtPedido.Text) Then Exit Sub
        Else
            If Not SalvaPedido(f) Then Exit Sub
            ' Estoque 0 writes the cart lines as movements without lowering stock.
            ' SalvaMovimentacao reports its own errors, and the success message below then
            ' replaces them.
            SalvaMovimentacao(f, 0)
        End If

        If f = 1 Then
            lblErro.Text = "Pedido cadastrado com sucesso !!"
            lblErro.Visible = True
        ElseIf f = 2 Then
            lblErro.Text = "Pedido Alterado com sucesso !!"
            lblErro.Visible = True
        ElseIf f = 3 Then
            lblErro.Text = "Pedido removido com sucesso !!"
            lblErro.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' For a new order (flag 1) the order code is the last code issued for the store. Otherwise the
    ''' code comes from txtPedido and that order's movements are cleared first. Every current cart
    ''' row is then written as one movement. With estoque 1, each line's quantity is also taken out
    ''' of stock.
    ''' </summary>
    Sub SalvaMovimentacao(ByVal flag As Integer, ByVal estoque As Integer)
        Try
            Dim i, pedido As Integer
            Dim movimentacao As New Movimentacao
            Dim salvaMovimenta As New MovimentacaoBLL

            ''Manipular a coleção do pedido
            Dim pegaPedido As New PedidoBLL
            If flag = 1 Then
                pedido = pegaPedido.GetUltimoCodigo(Session("loja"))
            Else
                pedido = txtPedido.Text
                salvaMovimenta.Limpar(pedido)
                If flag = 3 Then
                Else
                    ' An edit is turned into clear-then-insert: after Limpar, the lines are saved
                    ' again with acao 1.
                    flag = 1
                End If
            End If

            ' The rebind refills _cars, which is empty on a fresh page object.
            CarregaGridCarrinho()

            ' One Movimentacao object is reused for every row. Each Salvar call sees that row's
            ' values because all fields are overwritten before the call.
            For i = 0 To _cars.Count - 1
                movimentacao.data = txtData.Text
                movimentacao.hora = Date.Now
                movimentacao.item = _cars.Item(i).item
                movimentacao.produto.cod = _cars.Item(i).produto.cod
                movimentacao.produto.modelo = _cars.Item(i).produto.modelo
                movimentacao.produto.venda = _cars.Item(i).produto.venda
                movimentacao.desconto = _cars.Item(i).desconto
                movimentacao.qtd = _cars.Item(i).qtd
                movimentacao.total = _cars.Item(i).total
                movimentacao.funcionario.cod = _cars.Item(i).funcionario.cod
                ' Venda.cod carries the order code. MovimentacaoParaCarrinho later finds these
                ' lines by that reference.
                movimentacao.venda.cod = pedido
                movimentacao.caixa = _cars.Item(i).caixa
                movimentacao.acao = flag

                salvaMovimenta.Salvar(movimentacao)

                If estoque = 1 Then
                    AbateEstoque(movimentacao.produto.cod, movimentacao.qtd)
                End If

            Next

        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Errors are caught here, so a failed stock update leaves the caller's loop running for the
    ''' remaining lines.
    ''' </summary>
    Public Sub AbateEstoque(ByVal _cod As String, ByVal _qtd As Integer)
        Dim pegaProduto As ProdutoBLL = New ProdutoBLL
        Try
            pegaProduto.AbateEstoque(_cod, _qtd)
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Public Function SalvaPedido(ByVal flag As Integer) As Boolean
        Try
            Dim saveOrcamento As New Pedido
            Dim salvaOrc As New PedidoBLL

            ' A flag of 1 leaves cod unset for the store to assign, and SalvaMovimentacao finds
            ' the new code through GetUltimoCodigo.
            If flag > 1 Then
                saveOrcamento.cod = txtPedido.Text
            End If

            saveOrcamento.data = txtData.Text
            saveOrcamento.loja = Session("loja")
            saveOrcamento.obs = txtObservacao.Text
            saveOrcamento.cliente.cod = txtCodigo.Text
            saveOrcamento.funcionario.cod = ddlVendedor.SelectedValue
            saveOrcamento.tipo = ddlTipo.SelectedValue
            ' The order total is the text of txtPedidoTotal, which holds the cart sum from
            ' CarregaGridCarrinho.
            saveOrcamento.total = txtPedidoTotal.Text
            saveOrcamento.status = 1
            saveOrcamento.acao = flag


            salvaOrc.Salvar(saveOrcamento)
            Return True

        Catch ex As Exception
            lblErro.Text = ex.Message
            Return False
        End Try
    End Function

    Protected Sub btnPagamento_Click(sender As Object, e As EventArgs) Handles btnPagamento.Click
        Try
            ' Payment proceeds only when lblForma no longer shows its default text.
            If lblForma.Text = "Forma de Pagamento" Then
                lblErro.Text = "Selecione uma forma de pagamento!!"
                ddlForma.Focus()
            Else
                ' Blank and zero values are rejected. A negative value is a discount and is
                ' rejected when its size exceeds the total: with a total of 100, -20 proceeds and
                ' -150 does not. The string total is converted to Double for the comparison.
                If txtPedidoValor.Text = "" Then
                    lblErro.Text = "Valor incorreto!!"
                ElseIf Convert.ToDouble(txtPedidoValor.Text) = 0 Then
                    lblErro.Text = "Valor incorreto!!"
                ElseIf -Convert.ToDouble(txtPedidoValor.Text) > txtPedidoTotal.Text Then
                    lblErro.Text = "Valor incorreto!!"
                Else
                    ExecutaVenda()
                End If

                ' The entered value is cleared after every attempt, but only after ExecutaVenda
                ' has read it.
                txtPedidoValor.Text = ""
            End If

        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Private Sub ExecutaVenda()
        Try

            ' A negative value is a discount. It is kept as a positive amount in txtPedidoDesconto
            ' and subtracted from the total, and no sale is saved yet. For example, a total of
            ' 100,00 and a value of -20 give a discount of 20,00 and a total of 80,00.
            If Convert.ToDouble(txtPedidoValor.Text) < 0 Then
                txtPedidoDesconto.Text = String.Format("{0:n}", -Convert.ToDouble(txtPedidoValor.Text))
                txtPedidoTotal.Text = String.Format("{0:n}", Convert.ToDouble(txtPedidoTotal.Text) - (-Convert.ToDouble(txtPedidoValor.Text)))
            Else
                ' A positive value is a payment subtracted from the remaining total. With 80,00
                ' due and 50 paid, 30,00 remains and only a partial sale is recorded.
                txtPedidoTotal.Text = String.Format("{0:n}", Convert.ToDouble(txtPedidoTotal.Text) - Convert.ToDouble(txtPedidoValor.Text))
                txtPedidoTroco.Text = ""

                If Convert.ToDouble(txtPedidoTotal.Text) > 0 Then
                    SalvaVenda(1)
                Else
                    ' An overpayment leaves a negative remainder that becomes change. Paying 100
                    ' on 80,00 gives a change of 20,00.
                    If Convert.ToDouble(txtPedidoTotal.Text) < 0 Then
                        txtPedidoTroco.Text = String.Format("{0:n}", -Convert.ToDouble(txtPedidoTotal.Text))
                        txtSubTotal.Text = 0
                    End If

                    SalvaVenda(1)
                    ' At settlement the order's movements are rewritten (flag 2) and stock is
                    ' lowered (estoque 1) before the order is marked with acao 3 and the cart is
                    ' emptied.
                    SalvaMovimentacao(2, 1)

                    AlteraPedido(txtPedido.Text)

                    Dim carrinho As New CarrinhoBLL
                    carrinho.CancelaCarrinho(0, Session("loja"))

                    LimpaTudo()
                    Dim pedido As New Pedido
                    pedido.status = 1
                    CarregaGridPedido(pedido)
                    Dim produto As New Produto
                    produto.status = 1
                    CarregaGridProduto(produto)
                    txtModelo.Focus()
                    lblErro.Text = "Pedido finalizado com sucesso!"
                End If
            End If
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Sub SalvaVenda(ByVal flag As Integer)
        Try
            Dim venda As New Venda
            Dim formaPagamento As New VendasBLL

            venda.funcionario.cod = ddlVendedor.SelectedValue
            venda.data = Date.Now
            venda.hora = Date.Now
            ' The paid amount is the value just entered, which btnPagamento_Click clears only
            ' after this runs.
            venda.pago = Convert.ToDecimal(txtPedidoValor.Text)
            venda.forma.cod = ddlForma.SelectedValue
            venda.desconto = IIf(txtPedidoDesconto.Text = "", 0, txtPedidoDesconto.Text)
            ' The pending discount is cleared once it is recorded, so it is attached to a single
            ' sale only.
            txtPedidoDesconto.Text = ""
            venda.caixa = Session("loja")
            venda.acao = 1
            ' Referencia links the payment to the order code in txtPedido.
            venda.referencia = txtPedido.Text
            venda.troco = IIf(txtPedidoTroco.Text = "", 0, txtPedidoTroco.Text)

            formaPagamento.Salvar(venda)
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Public Sub AlteraPedido(ByVal pedido As Integer)
        Try
            Dim altera As New PedidoBLL
            Dim fecha As New Pedido
            fecha.cod = pedido
            ' Only the code and acao 3 are sent; PedidoBLL.Salvar decides how the order changes.
            ' This runs only when the final payment settles the order.
            fecha.acao = 3
            altera.Salvar(fecha)
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    ' The browser asks "Deseja realmente remover?" (OnClientClick) and posts only on a Yes.
    Protected Sub imgbtnRemover_Click(sender As Object, e As Web.UI.ImageClickEventArgs) Handles imgbtnRemover.Click
        ' Flag 3 skips the cart check and removes the order whose code is in txtPedido.
        SalvaOrcamento(3)
        Dim pedido As New Pedido
        pedido.status = 1
        CarregaGridPedido(pedido)
    End Sub

    Public Function ExcluiPedido(ByVal cod As String) As Boolean
        Try
            Dim exclui As New PedidoBLL
            ' A thrown error returns False, which stops SalvaOrcamento before its success message.
            exclui.ExcluiPedido(cod)
            Return True
        Catch ex As Exception
            lblErro.Text = ex.Message
            Return False
        End Try
    End Function

    Protected Sub imgbtnEditar_Click(sender As Object, e As Web.UI.ImageClickEventArgs) Handles imgbtnEditar.Click
        ' Flag 2 updates the order identified by txtPedido and rewrites its movements from the
        ' current cart.
        SalvaOrcamento(2)
        Dim pedido As New Pedido
        pedido.status = 1
        CarregaGridPedido(pedido)
    End Sub


    Protected Sub dgvCliente_PreRender(sender As Object, e As EventArgs) Handles dgvCliente.PreRender
        ' The header row is moved into thead only when rows exist, because an empty grid has no
        ' header row.
        If dgvCliente.Rows.Count > 0 Then
            dgvCliente.UseAccessibleHeader = True
            dgvCliente.HeaderRow.TableSection = TableRowSection.TableHeader
        End If
    End Sub

    Protected Sub imgbtnCliente_Click(sender As Object, e As Web.UI.ImageClickEventArgs) Handles imgbtnCliente.Click
        ' The handler ignores sender, so the image button reuses the same validation and save
        ' path.
        btnCliente_Click("", e)
    End Sub

    Protected Sub imgbtnPedido_Click(sender As Object, e As Web.UI.ImageClickEventArgs) Handles imgbtnPedido.Click
        ' The handler ignores sender, so the image button reuses the same payment path.
        btnPagamento_Click("", e)
    End Sub


    Protected Sub dgvCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dgvCliente.SelectedIndexChanged
        Dim linha As GridViewRow = dgvCliente.SelectedRow
        ' Cell 1 of the selected row holds the customer code.
        CarregaCliente(linha.Cells(1).Text)
    End Sub

    Private Sub CarregaCliente(ByVal cod As Integer)
        Try
            Dim pegaCliente As ClienteBLL = New ClienteBLL
            Dim cliente As New Cliente

            cliente = pegaCliente.Selecionar(cod)

            Me.txtCodigo.Text = cliente.cod
            Me.txtNome.Text = cliente.apelido
            Me.txtDocumento.Text = cliente.documento
            Me.txtEndereco.Text = cliente.endereco.cod
            ' A CEP that prints as 7 digits gets its leading zero back, so 1310100 shows as
            ' "01310100".
            Me.txtCEP.Text = IIf(Len(cliente.endereco.cep.ToString) = 7, "0" & cliente.endereco.cep, cliente.endereco.cep)
            ' The address is written in the " / " layout that SalvarEndereco later splits back
            ' into four parts.
            Me.txtEndereco.Text = cliente.endereco.logradouro & " / " & cliente.endereco.bairro & " / " & cliente.endereco.cidade & " / " & cliente.endereco.uf
            Me.txtNumero.Text = cliente.endereco.numero
            Me.txtComplemento.Text = cliente.endereco.complemento
            Me.txtEmail.Text = cliente.contato.email
            Me.txtTelefone.Text = cliente.contato.telefone

            lblErro.Text = ""
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    Protected Sub dgvPedido_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dgvPedido.SelectedIndexChanged
        Dim linha As GridViewRow = dgvPedido.SelectedRow
        CarregaPedido(linha.Cells(1).Text)
    End Sub

    Private Sub CarregaPedido(ByVal cod As Integer)
        Try
            Dim pegaPedido As PedidoBLL = New PedidoBLL
            Dim pedido As Pedido

            ' LimpaTudo also empties the stored cart, so the order's lines are not mixed with
            ' items left in the cart.
            LimpaTudo()

            pedido = pegaPedido.Selecionar(cod)

            txtPedido.Text = pedido.cod
            txtData.Text = pedido.data
            ' This total is replaced by the cart sum when CarregaGridCarrinho runs below.
            txtPedidoTotal.Text = pedido.total
            txtObservacao.Text = pedido.obs

            'cliente
            txtCodigo.Text = pedido.cliente.cod
            txtNome.Text = pedido.cliente.apelido
            txtDocumento.Text = pedido.cliente.documento
            txtEndereco.Text = pedido.cliente.endereco.cod
            txtCEP.Text = IIf(Len(pedido.cliente.endereco.cep.ToString) = 7, "0" & pedido.cliente.endereco.cep, pedido.cliente.endereco.cep)
            txtEndereco.Text = pedido.cliente.endereco.logradouro & " / " & pedido.cliente.endereco.bairro & " / " & pedido.cliente.endereco.cidade & " / " & pedido.cliente.endereco.uf
            txtNumero.Text = pedido.cliente.endereco.numero
            txtComplemento.Text = pedido.cliente.endereco.complemento
            txtEmail.Text = pedido.cliente.contato.email
            txtTelefone.Text = pedido.cliente.contato.telefone

            ' The order's saved movements are copied into the cart first, and then the grid and
            ' total are rebuilt from the cart.
            MovimentacaoParaCarrinho(pedido.cod)
            CarregaGridCarrinho()

            lblErro.Text = ""
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try

    End Sub

    Private Sub MovimentacaoParaCarrinho(ByVal cod As Integer)

        Dim movBLL As New MovimentacaoBLL
        Dim cartBLL As New CarrinhoBLL
        Dim lsMov As List(Of Movimentacao)

        ' Movements are fetched by the order code stored in their venda reference. An empty result
        ' leaves the cart empty.
        lsMov = movBLL.GetMovimentacaoPorReferencia(cod)

        If lsMov.Count > 0 Then
            ' One Carrinho object is reused; each Salvar call with acao 1 inserts a row from its
            ' current values, and the total is reformatted as "n" text.
            Dim cart As New Carrinho
            For i As Integer = 0 To lsMov.Count - 1
                cart.data = lsMov.Item(i).data
                cart.hora = lsMov.Item(i).hora
                cart.item = lsMov.Item(i).item
                cart.produto.cod = lsMov.Item(i).produto.cod
                cart.produto.modelo = lsMov.Item(i).produto.modelo
                cart.produto.venda = lsMov.Item(i).produto.venda
                cart.qtd = lsMov.Item(i).qtd
                cart.desconto = lsMov.Item(i).desconto
                cart.total = String.Format("{0:n}", lsMov.Item(i).total)
                cart.caixa = lsMov.Item(i).caixa
                cart.acao = 1
                cartBLL.Salvar(cart)
            Next


        End If

    End Sub
End Class
End Namespace
