''' <summary>
''' The supplier register, cadastros/fornecedores.aspx.
''' </summary>
Public Class FornecedoresTests
    ''' <summary>
    ''' Signs in, opens the page and adds an active supplier with every field filled; returns its razão.
    ''' </summary>
    Friend Shared Function NovoFornecedor(nav As Navegador) As String
        ' A random suffix keeps each razão unique, so Selecionar's row 0 and the database lookups
        ' find only this supplier.
        Dim razao = "Fornecedor " & Guid.NewGuid().ToString("N").Substring(0, 8)
        nav.Entrar()
        nav.Abrir("/cadastros/fornecedores.aspx")
        ' Complemento, celular and fax are not typed, so they post whatever the form already
        ' holds.
        nav.Clicar("imgbtnAdicionar", "txtDocumento", "12.345.678/0001-99", "txtRazao", razao, "txtFantasia", "Tecidos", "txtCEP", "04567000",
                   "txtLogradouro", "Rua A", "txtN", "10", "txtBairro", "Brooklin", "txtCidade", "São Paulo", "txtUF", "SP",
                   "txtRepresentante", "João", "txtEmail", "vendas@tecidos.com", "txtTelefone", "1122223333")
        Return razao
    End Function

    ''' <summary>
    ''' Filters by razão with fantasia and document cleared and status 1, then posts Select for row
    ''' 0.
    ''' </summary>
    Private Shared Sub Selecionar(nav As Navegador, razao As String)
        nav.Clicar("imgbtnPesquisar", "txtRazao", razao, "txtFantasia", "", "txtDocumento", "", "ddlStatus", "1")
        nav.Disparar("dgvFornecedor", "Select$0")
    End Sub

    ''' <summary>
    ''' Required fields are checked one per click, in order: document, razão, fantasia, then CEP;
    ''' the messages for razão and fantasia say nome and apelido.
    ''' </summary>
    <Fact>
    Public Sub AdicionarExigeCamposESalvaFornecedorEnderecoEContato()
        Dim nav As New Navegador
        nav.Entrar()
        nav.Abrir("/cadastros/fornecedores.aspx")
        nav.Clicar("imgbtnAdicionar")
        Assert.Equal("Informe o numero do Documento!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnAdicionar", "txtDocumento", "1")
        Assert.Equal("Informe o nome!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnAdicionar", "txtDocumento", "1", "txtRazao", "R")
        Assert.Equal("Informe o apelido!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnAdicionar", "txtDocumento", "1", "txtRazao", "R", "txtFantasia", "F")
        Assert.Equal("Informe o CEP!!", nav.Texto("lblErro"))
        ' A house number that is not a number fails the address: the supplier stored before it is taken back.
        Dim recusado = "Fornecedor " & Guid.NewGuid().ToString("N").Substring(0, 8)
        nav.Clicar("imgbtnAdicionar", "txtDocumento", "1", "txtRazao", recusado, "txtFantasia", "F", "txtCEP", "04567000", "txtN", "10A")
        ' The count is by this run's unique razão, so 0 means no supplier row was left behind.
        Assert.Equal({"Erro ao cadastrar o endereço!!", "", "0"}, {nav.Texto("lblErro"), nav.Valor("txtCodigo"), Banco.Valor("SELECT count(*) FROM fornecedor WHERE razao = '" & recusado & "'")})

        Dim razao = NovoFornecedor(nav)
        Assert.Equal("Fornecedor cadastrado com sucesso!!", nav.Texto("lblErro"))
        Dim cod = Banco.Valor("SELECT cod FROM fornecedor WHERE razao = '" & razao & "'")
        ' Address and contact are both reached by the supplier code; the CEP typed as 04567000
        ' comes back as 4567000 because storage drops the leading zero.
        Assert.Equal("4567000|vendas@tecidos.com", Banco.Valor("SELECT e.cep || '|' || c.email FROM endereco e, contato c WHERE e.codfornecedor = " & cod & " AND c.codfornecedor = " & cod))
    End Sub

    <Fact>
    Public Sub PesquisarMostraCepComZeroEStatusPorExtenso()
        Dim nav As New Navegador
        Dim razao = NovoFornecedor(nav)
        ' Only razão is typed; the status list keeps what the form already selects, which here
        ' finds the active supplier.
        nav.Clicar("imgbtnPesquisar", "txtRazao", razao)
        Dim linhas = nav.Linhas("dgvFornecedor")
        Assert.Equal(1, linhas.Count)
        ' Cell 5 shows the CEP padded back to eight digits and cell 6 the status as a word.
        Assert.Equal({razao, "04567000", "Ativo"}, {linhas(0)(2), linhas(0)(5), linhas(0)(6)})
    End Sub

    <Fact>
    Public Sub SelecionarPreencheOFormulario()
        Dim nav As New Navegador
        Dim razao = NovoFornecedor(nav)
        Selecionar(nav, razao)
        Assert.Equal({razao, "Tecidos", "04567000", "Brooklin", "João", "vendas@tecidos.com"},
                     {nav.Valor("txtRazao"), nav.Valor("txtFantasia"), nav.Valor("txtCEP"), nav.Valor("txtBairro"), nav.Valor("txtRepresentante"), nav.Valor("txtEmail")})
        ' The grid has no data rows once a supplier is selected.
        Assert.Empty(nav.Linhas("dgvFornecedor"))
    End Sub

    <Fact>
    Public Sub EditarExigeSelecaoEDocumentoESalva()
        Dim nav As New Navegador
        Dim razao = NovoFornecedor(nav)
        nav.Clicar("imgbtnEditar")
        Assert.Equal("Selecione alguem para editar!!", nav.Texto("lblErro"))
        Selecionar(nav, razao)
        ' A blank document blocks the edit with a CNPJ message, not the Documento message of the
        ' add path.
        nav.Clicar("imgbtnEditar", "txtDocumento", "")
        Assert.Equal("Informe o numero do CNPJ!!", nav.Texto("lblErro"))
        ' One edit touches all three records: document and fantasia on the supplier, phone on the
        ' contact, CEP on the address.
        nav.Clicar("imgbtnEditar", "txtDocumento", "98.765.432/0001-10", "txtFantasia", "Malhas", "txtTelefone", "1144445555", "txtCEP", "20040002")
        Assert.Equal("Fornecedor editado com sucesso!!", nav.Texto("lblErro"))
        nav.Clicar("imgbtnPesquisar", "txtRazao", razao)
        ' The grid shows the new CEP right after saving.
        Assert.Equal("20040002", nav.Linhas("dgvFornecedor")(0)(5))
        Selecionar(nav, razao)
        Assert.Equal({"98.765.432/0001-10", "Malhas", "1144445555"}, {nav.Valor("txtDocumento"), nav.Valor("txtFantasia"), nav.Valor("txtTelefone")})
    End Sub

    ''' <summary>
    ''' Disabling one supplier must set status 0 on the supplier, its address and its contact alike.
    ''' </summary>
    <Fact>
    Public Sub DesativarDesativaOsTres()
        Dim nav As New Navegador
        Dim razao = NovoFornecedor(nav)
        nav.Clicar("imgbtnRemover")
        Assert.Equal("Selecione alguem para desativar!!", nav.Texto("lblErro"))
        Selecionar(nav, razao)
        nav.Clicar("imgbtnRemover")
        Assert.Equal("Fornecedor desativado com sucesso!!", nav.Texto("lblErro"))
        Dim cod = Banco.Valor("SELECT cod FROM fornecedor WHERE razao = '" & razao & "'")
        ' One row joins the three records by supplier code and reads as their statuses separated
        ' by '|'.
        Assert.Equal("0|0|0", Banco.Valor("SELECT f.status || '|' || e.status || '|' || c.status FROM fornecedor f, endereco e, contato c WHERE f.cod = " & cod &
                                          " AND e.codfornecedor = f.cod AND c.codfornecedor = f.cod"))
    End Sub

    <Fact>
    Public Sub CancelarLimpaEVoltarLevaAoPainel()
        Dim nav As New Navegador
        Dim razao = NovoFornecedor(nav)
        Selecionar(nav, razao)
        nav.Clicar("imgbtnCancelar")
        ' Cancel also puts the document type list back on CNPJ.
        Assert.Equal({"", "", "", "CNPJ"}, {nav.Valor("txtCodigo"), nav.Valor("txtRazao"), nav.Texto("lblErro"), nav.Valor("ddlDocumento")})
        nav.Clicar("imgbtnVoltar")
        Assert.EndsWith("/sistema/gerenciar.aspx", nav.Url.AbsolutePath)
    End Sub
End Class
