' A web form for adding, editing, deactivating and searching suppliers, where each supplier has
' one address and one contact. The button handlers first check the required text boxes. They then
' call SalvarFornecedor, SalvarEndereco and SalvarContato in that order, passing an action number:
' 1 from add, 2 from edit and 3 from deactivate. That number goes to the business layer as acao.
' The form's controls are the shared state: txtCodigo, txtEndereco and txtContato carry record
' codes across postbacks, CarregaFornecedor fills them when a grid row is selected, and
' LimpaCampos empties them. Each helper catches its own exceptions and writes the message to
' lblErro.
Imports System.Web.UI.WebControls
Imports System.Web.UI

Namespace FirstWeb
Partial Public Class fornecedores
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Holds the list returned by the last search and serves as the grid's data source; only
    ''' CarregaGrid sets it, and a new page instance per request starts it out empty.
    ''' </summary>
    Private _forns As List(Of DTO.Fornecedor)

#Region "Botao"
    ''' <summary>
    ''' Checks documento, razao, fantasia and CEP in that order and stops at the first empty one,
    ''' showing its message and focusing that box.
    ''' </summary>
    Protected Sub imgbtnAdicionar_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnAdicionar.Click
        If txtDocumento.Text.Trim = "" Then

            lblErro.Text = "Informe o numero do Documento!!"
            txtDocumento.Focus()

        ElseIf txtRazao.Text.Trim = "" Then

            lblErro.Text = "Informe o nome!!"
            txtRazao.Focus()

        ElseIf txtFantasia.Text.Trim = "" Then

            lblErro.Text = "Informe o apelido!!"
            txtFantasia.Focus()

        ElseIf txtCEP.Text.Trim = "" Then

            lblErro.Text = "Informe o CEP!!"
            txtCEP.Focus()

        Else
            ' The supplier must be saved first: on add, SalvarFornecedor writes the new code into
            ' txtCodigo, and the address and contact saves read it as codFornecedor. Each step
            ' runs only if the one before returned True; when a later one fails, ExcluiFornecedor
            ' takes back what was stored.
            If SalvarFornecedor(1) Then
                If SalvarEndereco(1) Then
                    If SalvarContato(1) Then
                        LimpaCampos()
                        lblErro.Text = "Fornecedor cadastrado com sucesso!!"
                    Else
                        lblErro.Text = "Erro ao cadastrar o contato!!"
                        ExcluiFornecedor()
                    End If
                Else
                    lblErro.Text = "Erro ao cadastrar o endereço!!"
                    ExcluiFornecedor()
                End If
            Else
                lblErro.Text = "Erro ao cadastrar o fornecedor!!"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Requires a loaded supplier. Setting the status dropdown to 0 first matters because all three
    ''' saves read ddlStatus, so the supplier, address and contact are all written with status 0.
    ''' </summary>
    Protected Sub imgbtnRemover_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnRemover.Click
        If txtCodigo.Text.Trim = "" Then
            lblErro.Text = "Selecione alguem para desativar!!"
        Else
            ddlStatus.SelectedValue = 0
            If SalvarFornecedor(3) Then
                If SalvarEndereco(3) Then
                    If SalvarContato(3) Then
                        LimpaCampos()
                        lblErro.Text = "Fornecedor desativado com sucesso!!"
                    Else
                        lblErro.Text = "Erro ao desativar o contato!!"
                    End If
                Else
                    lblErro.Text = "Erro ao desativar o endereço!!"
                End If
            Else
                lblErro.Text = "Erro ao desativar o fornecedor!!"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the same checks as add, except that the empty-document message names CPF or CNPJ
    ''' depending on whether lblCPF is visible.
    ''' </summary>
    Protected Sub imgbtnEditar_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnEditar.Click
        If txtCodigo.Text.Trim = "" Then
            lblErro.Text = "Selecione alguem para editar!!"
        Else
            If txtDocumento.Text.Trim = "" Then
                If lblCPF.Visible Then
                    lblErro.Text = "Informe o numero do CPF!!"
                    txtDocumento.Focus()
                Else
                    lblErro.Text = "Informe o numero do CNPJ!!"
                    txtDocumento.Focus()
                End If

            ElseIf txtRazao.Text.Trim = "" Then

                lblErro.Text = "Informe o nome!!"
                txtRazao.Focus()

            ElseIf txtFantasia.Text.Trim = "" Then

                lblErro.Text = "Informe o apelido!!"
                txtFantasia.Focus()

            ElseIf txtCEP.Text.Trim = "" Then

                lblErro.Text = "Informe o CEP!!"
                txtCEP.Focus()

            Else
                If SalvarFornecedor(2) Then
                    If SalvarEndereco(2) Then
                        If SalvarContato(2) Then
                            LimpaCampos()
                            lblErro.Text = "Fornecedor editado com sucesso!!"
                        Else
                            lblErro.Text = "Erro ao editar o contato!!"
                        End If
                    Else
                        lblErro.Text = "Erro ao editar o endereço!!"
                    End If
                Else
                    lblErro.Text = "Erro ao editar o fornecedor!!"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the supplier record from the form and passes flag as acao. It returns True only when
    ''' Salvar, and on add GetUltimoCodigo, complete without throwing; any exception goes to lblErro
    ''' and gives False.
    ''' </summary>
    Private Function SalvarFornecedor(ByVal flag As Integer) As Boolean
        Try
            Dim bll As New BLL.FornecedorBLL
            Dim dtoF As New DTO.Fornecedor
            ' An empty code becomes 0; any other text must be numeric or the conversion throws.
            dtoF.cod = IIf(txtCodigo.Text = "", 0, txtCodigo.Text)
            dtoF.tipo = ddlDocumento.SelectedValue
            dtoF.documento = txtDocumento.Text
            dtoF.razao = txtRazao.Text
            dtoF.fantasia = txtFantasia.Text
            dtoF.status = ddlStatus.SelectedValue
            dtoF.acao = flag

            bll.Salvar(dtoF)

            ' Only on add is the new code read back, because edit and deactivate already have it
            ' in txtCodigo.
            If flag = 1 Then
                txtCodigo.Text = bll.GetUltimoCodigo
            End If
            Return True
        Catch ex As Exception
            lblErro.Text = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Takes back an add that stopped after the supplier was stored: deletes it with what was
    ''' stored for it, and clears its code.
    ''' </summary>
    Private Sub ExcluiFornecedor()
        Try
            Dim bll As New BLL.FornecedorBLL
            ' Uses the code that SalvarFornecedor(1) wrote into txtCodigo just before this.
            bll.ExcluiFornecedor(txtCodigo.Text)
            ' Emptying the code stops edit and deactivate from acting on the deleted record.
            txtCodigo.Text = ""
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as SalvarFornecedor: on add, cod is left unset, and the address is tied to the
    ''' supplier through codFornecedor.
    ''' </summary>
    Private Function SalvarEndereco(ByVal flag As Integer) As Boolean
        Try
            Dim bllEnd As New BLL.EnderecoBLL
            Dim dtoEnd As New DTO.Endereco
            ' On edit and deactivate, txtEndereco must hold the code loaded by CarregaFornecedor;
            ' when it is empty, the conversion throws and the save returns False.
            If flag = 2 Or flag = 3 Then
                dtoEnd.cod = txtEndereco.Text
            End If
            ' When the session has no value, the conversion gives 0.
            dtoEnd.loja = Session("loja")
            ' An empty CEP or number becomes 0; any other text must convert, or the catch returns
            ' False.
            dtoEnd.cep = IIf(txtCEP.Text = "", 0, txtCEP.Text)
            dtoEnd.logradouro = txtLogradouro.Text
            dtoEnd.numero = IIf(txtN.Text = "", 0, txtN.Text)
            dtoEnd.complemento = txtComplemento.Text
            dtoEnd.bairro = txtBairro.Text
            dtoEnd.cidade = txtCidade.Text
            dtoEnd.uf = txtUF.Text
            ' Client and employee codes stay 0 because this address belongs only to the supplier.
            dtoEnd.codCliente = 0
            dtoEnd.codFornecedor = IIf(txtCodigo.Text = "", 0, txtCodigo.Text)
            dtoEnd.codFuncionario = 0
            dtoEnd.status = ddlStatus.SelectedValue
            dtoEnd.acao = flag

            bllEnd.Salvar(dtoEnd)
            Return True
        Catch ex As Exception
            lblErro.Text = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Mirrors SalvarEndereco for the contact. On edit and deactivate, txtContato must hold the
    ''' contact code from CarregaFornecedor. Empty phone, cell and fax become 0.
    ''' </summary>
    Private Function SalvarContato(ByVal flag As Integer) As Boolean
        Try
            Dim bllCont As New BLL.ContatoBLL
            Dim dtoCont As New DTO.Contato
            If flag = 2 Or flag = 3 Then
                dtoCont.cod = txtContato.Text
            End If
            dtoCont.loja = Session("loja")
            dtoCont.representante = txtRepresentante.Text
            dtoCont.email = txtEmail.Text
            dtoCont.telefone = IIf(txtTelefone.Text = "", 0, txtTelefone.Text)
            dtoCont.celular = IIf(txtCelular.Text = "", 0, txtCelular.Text)
            dtoCont.fax = IIf(txtFax.Text = "", 0, txtFax.Text)
            dtoCont.codCliente = 0
            dtoCont.codFornecedor = IIf(txtCodigo.Text = "", 0, txtCodigo.Text)
            dtoCont.codFuncionario = 0
            dtoCont.status = ddlStatus.SelectedValue
            dtoCont.acao = flag

            bllCont.Salvar(dtoCont)
            Return True
        Catch ex As Exception
            lblErro.Text = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clears the message as well as the fields, so the form is back to the state used for a new
    ''' add.
    ''' </summary>
    Protected Sub imgbtnCancelar_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnCancelar.Click
        lblErro.Text = ""
        LimpaCampos()
    End Sub

    ''' <summary>
    ''' Resets the document type to CNPJ and the status to 1. It also empties the three code boxes,
    ''' so edit and deactivate refuse to run until a grid row is selected again.
    ''' </summary>
    Private Sub LimpaCampos()
        ddlDocumento.SelectedValue = "CNPJ"
        ddlStatus.SelectedValue = 1
        txtCodigo.Text = ""
        txtDocumento.Text = ""
        txtRazao.Text = ""
        txtFantasia.Text = ""
        txtEndereco.Text = ""
        txtCEP.Text = ""
        txtLogradouro.Text = ""
        txtN.Text = ""
        txtComplemento.Text = ""
        txtBairro.Text = ""
        txtCidade.Text = ""
        txtUF.Text = ""
        txtContato.Text = ""
        txtRepresentante.Text = ""
        txtEmail.Text = ""
        txtTelefone.Text = ""
        txtCelular.Text = ""
        txtFax.Text = ""
    End Sub

#End Region

#Region "Grid"

    ''' <summary>
    ''' Clears any old message first, then uses razao, fantasia, documento and status from the form
    ''' as the search filter.
    ''' </summary>
    Protected Sub imgbtnPesquisar_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnPesquisar.Click
        lblErro.Text = ""
        Try
            Dim dtoForn As New DTO.Fornecedor
            dtoForn.razao = txtRazao.Text
            dtoForn.fantasia = txtFantasia.Text
            dtoForn.documento = txtDocumento.Text
            dtoForn.status = ddlStatus.SelectedValue

            CarregaGrid(dtoForn)
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' On success, the grid and its panel become visible. On an exception, they keep their previous
    ''' state and the message is shown.
    ''' </summary>
    Private Sub CarregaGrid(ByVal forn As DTO.Fornecedor)
        Try
            Dim bll As New BLL.FornecedorBLL
            _forns = bll.Consultar(forn)

            With dgvFornecedor
                .DataSource = _forns
                .DataBind()
                .Visible = True
                pnlGrid.Visible = True
            End With
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Cell 1 must hold the supplier code; its text is converted to Integer when passed to
    ''' CarregaFornecedor. The grid is then hidden so the loaded form is in view.
    ''' </summary>
    Protected Sub dgvFornecedor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dgvFornecedor.SelectedIndexChanged
        Dim grd As GridViewRow = dgvFornecedor.SelectedRow
        CarregaFornecedor(grd.Cells(1).Text)
        dgvFornecedor.Visible = False
        pnlGrid.Visible = False
    End Sub

    Protected Sub dgvFornecedor_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles dgvFornecedor.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            ' These cell indexes depend on the column order in the markup. Column 5, the CEP, gets
            ' back its leading "0" when it has 7 digits, and in column 6 a status of "1" shows as
            ' Ativo while any other value shows as Inativo.
            e.Row.Cells(5).Text = IIf(Len(e.Row.Cells(5).Text) = 7, "0" & e.Row.Cells(5).Text, e.Row.Cells(5).Text)
            If e.Row.Cells(6).Text = "1" Then
                e.Row.Cells(6).Text = "Ativo"
            Else : e.Row.Cells(6).Text = "Inativo"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills every field from the supplier and its endereco and contato, including txtEndereco and
    ''' txtContato, which edit and deactivate need. If an exception is raised partway, the boxes
    ''' already assigned keep their new values.
    ''' </summary>
    Private Sub CarregaFornecedor(ByVal cod As Integer)
        Try
            Dim bll As New BLL.FornecedorBLL
            Dim dtoForn As New DTO.Fornecedor

            dtoForn = bll.Selecionar(cod)
            txtCodigo.Text = dtoForn.cod
            txtRazao.Text = dtoForn.razao
            txtFantasia.Text = dtoForn.fantasia
            txtDocumento.Text = dtoForn.documento
            ddlStatus.SelectedValue = dtoForn.status
            txtEndereco.Text = dtoForn.endereco.cod
            ' Same 7-character rule as the grid: a CEP read back as 1310100 is shown as 01310100,
            ' while an 8-character value is shown unchanged.
            txtCEP.Text = IIf(Len(dtoForn.endereco.cep.ToString) = 7, "0" & dtoForn.endereco.cep, dtoForn.endereco.cep)
            txtLogradouro.Text = dtoForn.endereco.logradouro
            txtN.Text = dtoForn.endereco.numero
            txtComplemento.Text = dtoForn.endereco.complemento
            txtBairro.Text = dtoForn.endereco.bairro
            txtCidade.Text = dtoForn.endereco.cidade
            txtUF.Text = dtoForn.endereco.uf
            txtContato.Text = dtoForn.contato.cod
            txtRepresentante.Text = dtoForn.contato.representante
            txtEmail.Text = dtoForn.contato.email
            txtTelefone.Text = dtoForn.contato.telefone
            txtCelular.Text = dtoForn.contato.celular
            txtFax.Text = dtoForn.contato.fax
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub
#End Region
End Class
End Namespace
