''' <summary>
''' The customer register, cadastros/clientes.aspx.
''' </summary>
Public Class ClientesTests
    ''' <summary>
    ''' Signs in, opens the page and adds a customer with every field filled but, when blank, the
    ''' birth date; returns its name.
    ''' </summary>
    Friend Shared Function NovoCliente(nav As Navegador, Optional nascimento As String = "10/05/1980") As String
        ' The random eight-character suffix gives every call a new name, so searching by that name
        ' alone finds only this customer, in the grid and in the database.
        Dim nome = "Cliente " & Guid.NewGuid().ToString("N").Substring(0, 8)
        nav.Entrar()
        nav.Abrir("/cadastros/clientes.aspx")
        ' Clicar starts from the form's current values and overwrites the pairs given; the birth
        ' date is whatever the caller passes, and the fax is sent blank.
        nav.Clicar("imgbtnAdicionar", "txtDocumento", "123.456.789-00", "txtNome", nome, "txtApelido", "Apelido", "txtNascimento", nascimento,
                   "txtCEP", "01310100", "txtLogradouro", "Av. Paulista", "txtN", "1000", "txtComplemento", "ap 1", "txtBairro", "Bela Vista",
                   "txtCidade", "São Paulo", "txtUF", "SP", "txtRepresentante", "Maria", "txtEmail", "maria@loja.com", "txtTelefone", "1133334444",
                   "txtCelular", "11999998888", "txtFax", "")
        Return nome
    End Function

    ''' <summary>
    ''' Filters by name, with apelido and document cleared and the status list set to status, then
    ''' posts the grid's Select command for row 0; this relies on the name matching only one
    ''' customer.
    ''' </summary>
    Private Shared Sub Selecionar(nav As Navegador, nome As String, Optional status As String = "1")
        nav.Clicar("imgbtnPesquisar", "txtNome", nome, "txtApelido", "", "txtDocumento", "", "ddlStatus", status)
        nav.Disparar("dgvCliente", "Select$0")
    End Sub

    ''' <summary>
    ''' Each click adds one required field, so each message names the next missing one: CPF, name,
    ''' apelido, then CEP.
    ''' </summary>
    <Fact>
    Public Sub AdicionarExigeCamposESalvaClienteEnderecoEContato()
        Dim nav As New Navegador
        nav.Entrar()
        nav.Abrir("/cadastros/clientes.aspx")
        nav.Clicar("imgbtnAdicionar")
        Assert.Equal("Informe o numero do CPF!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnAdicionar", "txtDocumento", "1")
        Assert.Equal("Informe o nome!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnAdicionar", "txtDocumento", "1", "txtNome", "N")
        Assert.Equal("Informe o apelido!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnAdicionar", "txtDocumento", "1", "txtNome", "N", "txtApelido", "A")
        Assert.Equal("Informe o CEP!!", nav.Texto("lblErro"))
        ' A CEP typed with its dash fails the address: the customer stored before it is taken back.
        Dim recusado = "Cliente " & Guid.NewGuid().ToString("N").Substring(0, 8)
        nav.Clicar("imgbtnAdicionar", "txtDocumento", "1", "txtNome", recusado, "txtApelido", "A", "txtCEP", "01310-100")
        ' The rejected name is unique to this run, so a count of 0 shows that no customer row
        ' remained, and the empty code field shows the form holds no record.
        Assert.Equal({"Erro ao cadastrar o endereço!!", "", "0"}, {nav.Texto("lblErro"), nav.Valor("txtCodigo"), Banco.Valor("SELECT count(*) FROM cliente WHERE nome = '" & recusado & "'")})

        Dim nome = NovoCliente(nav)
        Assert.Equal("Cliente cadastrado com sucesso!!", nav.Texto("lblErro"))
        Assert.Equal("", nav.Valor("txtNome"))
        Dim cod = Banco.Valor("SELECT cod FROM cliente WHERE nome = '" & nome & "'")
        ' The query joins the count, the literal '|0' and the stored CEP; 01310100 stored as a
        ' number is 1310100, so one address row reads 1, '|0', 1310100, that is '1|01310100'.
        Assert.Equal("1|01310100", Banco.Valor("SELECT count(*) || '|0' || cep FROM endereco WHERE codcliente = " & cod & " GROUP BY cep"))
        Assert.Equal("maria@loja.com", Banco.Valor("SELECT email FROM contato WHERE codcliente = " & cod))
    End Sub

    <Fact>
    Public Sub PesquisarFiltraEMostraCepComZeroEStatusPorExtenso()
        Dim nav As New Navegador
        Dim nome = NovoCliente(nav)
        ' Status 1 finds the new customer; in its row, cell 2 is the name, cell 5 the CEP padded
        ' back to eight digits and cell 6 the status as a word.
        nav.Clicar("imgbtnPesquisar", "txtNome", nome, "ddlStatus", "1")
        Dim linhas = nav.Linhas("dgvCliente")
        Assert.Equal(1, linhas.Count)
        Assert.Equal({nome, "01310100", "Ativo"}, {linhas(0)(2), linhas(0)(5), linhas(0)(6)})
        ' The same name under status 0 lists nothing, since a new customer is active.
        nav.Clicar("imgbtnPesquisar", "txtNome", nome, "ddlStatus", "0")
        Assert.Empty(nav.Linhas("dgvCliente"))
    End Sub

    <Fact>
    Public Sub SelecionarPreencheOFormularioEEscondeAGrade()
        Dim nav As New Navegador
        Dim nome = NovoCliente(nav)
        Selecionar(nav, nome)
        ' Selecting loads the customer, address and contact fields together, with the birth date
        ' back as dd/MM/yyyy.
        Assert.Equal({nome, "Apelido", "10/05/1980", "01310100", "Av. Paulista", "1000", "Bela Vista", "São Paulo", "SP", "Maria", "maria@loja.com", "11999998888"},
                     {nav.Valor("txtNome"), nav.Valor("txtApelido"), nav.Valor("txtNascimento"), nav.Valor("txtCEP"), nav.Valor("txtLogradouro"), nav.Valor("txtN"),
                      nav.Valor("txtBairro"), nav.Valor("txtCidade"), nav.Valor("txtUF"), nav.Valor("txtRepresentante"), nav.Valor("txtEmail"), nav.Valor("txtCelular")})
        Assert.NotEqual("", nav.Valor("txtEndereco"))
        ' After a selection the grid has no data rows, because the page hides it while a record is
        ' open.
        Assert.Empty(nav.Linhas("dgvCliente"))
    End Sub

    <Fact>
    Public Sub EditarExigeSelecaoESalvaOsTres()
        Dim nav As New Navegador
        ' Created with a blank birth date, which the final check reads back.
        Dim nome = NovoCliente(nav, "")
        Assert.Equal("Cliente cadastrado com sucesso!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnEditar")
        Assert.Equal("Selecione alguem para editar!!", nav.Texto("lblErro"))
        Selecionar(nav, nome)
        ' Only apelido, CEP and e-mail change; every other field posts what the selection loaded,
        ' so the customer, address and contact each get one change.
        nav.Clicar("imgbtnEditar", "txtApelido", "Novo", "txtCEP", "20040002", "txtEmail", "novo@loja.com")
        Assert.Equal("Cliente editado com sucesso!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnPesquisar", "txtNome", nome, "ddlStatus", "1")
        Assert.Equal("20040002", nav.Linhas("dgvCliente")(0)(5))
        Selecionar(nav, nome)
        ' The blank birth date typed at creation reads back as the page's default date.
        Assert.Equal({"Novo", "20040002", "novo@loja.com", "01/01/1900"}, {nav.Valor("txtApelido"), nav.Valor("txtCEP"), nav.Valor("txtEmail"), nav.Valor("txtNascimento")})
    End Sub

    <Fact>
    Public Sub DesativarExigeSelecaoEDesativaOsTres()
        Dim nav As New Navegador
        Dim nome = NovoCliente(nav)
        ' Disabling with nothing selected is refused before any row changes.
        nav.Clicar("imgbtnRemover")
        Assert.Equal("Selecione alguem para desativar!!", nav.Texto("lblErro"))
        Selecionar(nav, nome)
        nav.Clicar("imgbtnRemover")
        Assert.Equal("Cliente desativado com sucesso!!", nav.Texto("lblErro"))
        ' The cleared form is ready for a new, active customer.
        Assert.Equal("1", nav.Valor("ddlStatus"))
        nav.Clicar("imgbtnPesquisar", "txtNome", nome, "ddlStatus", "0")
        Assert.Equal("Inativo", nav.Linhas("dgvCliente")(0)(6))
        ' Cell 1 of the row is the customer code, used to reach its address and contact rows.
        Dim cod = nav.Linhas("dgvCliente")(0)(1)
        Assert.Equal("0|0", Banco.Valor("SELECT (SELECT status FROM endereco WHERE codcliente = " & cod & ") || '|' || (SELECT status FROM contato WHERE codcliente = " & cod & ")"))
    End Sub

    <Fact>
    Public Sub CancelarLimpaEVoltarLevaAoPainel()
        Dim nav As New Navegador
        Dim nome = NovoCliente(nav)
        Selecionar(nav, nome)
        nav.Clicar("imgbtnCancelar")
        ' Cancel after a selection empties the code, name, CEP and message; Back then returns to
        ' the panel.
        Assert.Equal({"", "", "", ""}, {nav.Valor("txtCodigo"), nav.Valor("txtNome"), nav.Valor("txtCEP"), nav.Texto("lblErro")})
        nav.Clicar("imgbtnVoltar")
        Assert.EndsWith("/sistema/gerenciar.aspx", nav.Url.AbsolutePath)
    End Sub
End Class
