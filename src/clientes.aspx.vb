' Customer maintenance page. Each handler checks the form, then saves a customer, its address and
' its contact in that order through the BLL classes, passing an action flag to every save: 1 to
' add, 2 to edit, 3 to deactivate. Hidden text boxes txtCodigo, txtEndereco and txtContato carry
' record codes between requests. CarregaCliente fills them when a grid row is picked, and
' SalvarCliente writes the new customer code after an add. A search binds ClienteBLL.Consultar
' results to the grid, and LimpaCampos resets the form after a successful save or a cancel.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DTO
Imports BLL
Namespace FirstWeb
Public Class clientes
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Holds the list from the last search, set by CarregaGrid; as an instance field of the page it
    ''' lasts only for the current request.
    ''' </summary>
    Dim _clis As List(Of Cliente)
    ''' <summary>
    ''' Required fields are checked in screen order; the first blank one sets the message, takes
    ''' focus and ends the handler before anything is saved.
    ''' </summary>
    Protected Sub imgbtnAdicionar_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnAdicionar.Click
        If txtDocumento.Text.Trim = "" Then
            lblErro.Text = "Informe o numero do CPF!!"
            txtDocumento.Focus()
            Exit Sub
        End If
        If txtNome.Text.Trim = "" Then
            lblErro.Text = "Informe o nome!!"
            txtNome.Focus()
            Exit Sub
        End If
        If txtApelido.Text.Trim = "" Then
            lblErro.Text = "Informe o apelido!!"
            txtApelido.Focus()
            Exit Sub
        End If
        If txtCEP.Text.Trim = "" Then
            lblErro.Text = "Informe o CEP!!"
            txtCEP.Focus()
            Exit Sub
        End If
        ' Order matters: with flag 1, SalvarCliente writes the new code into txtCodigo, and the
        ' address and contact saves read it back as codCliente. Each later save runs only if the
        ' earlier one returned True; when one fails, ExcluiCliente takes back what was stored.
        If SalvarCliente(1) Then
            If SalvarEndereco(1) Then
                If SalvarContato(1) Then
                    LimpaCampos()
                    lblErro.Text = "Cliente cadastrado com sucesso!!"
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
    ''' <summary>
    ''' A customer must be picked from the grid first, since txtCodigo is filled by CarregaCliente
    ''' and emptied by LimpaCampos.
    ''' </summary>
    Protected Sub imgbtnEditar_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnEditar.Click
        If txtCodigo.Text.Trim = "" Then
            lblErro.Text = "Selecione alguem para editar!!"
            Exit Sub
        End If
        If txtDocumento.Text.Trim = "" Then
            lblErro.Text = "Informe o numero do CPF!!"
            txtDocumento.Focus()
            Exit Sub
        End If
        If txtNome.Text.Trim = "" Then
            lblErro.Text = "Informe o nome!!"
            txtNome.Focus()
            Exit Sub
        End If
        If txtApelido.Text.Trim = "" Then
            lblErro.Text = "Informe o apelido!!"
            txtApelido.Focus()
            Exit Sub
        End If
        If txtCEP.Text.Trim = "" Then
            lblErro.Text = "Informe o CEP!!"
            txtCEP.Focus()
            Exit Sub
        End If
        ' Same chain as the add, but with no ExcluiCliente step: when a later save fails, the
        ' saves already made stay in place.
        If SalvarCliente(2) Then
            If SalvarEndereco(2) Then
                If SalvarContato(2) Then
                    LimpaCampos()
                    lblErro.Text = "Cliente editado com sucesso!!"
                Else
                    lblErro.Text = "Erro ao editar o contato!!"
                End If
            Else
                lblErro.Text = "Erro ao editar o endereço!!"
            End If
        Else
            lblErro.Text = "Erro ao editar o cliente!!"
        End If

    End Sub
    ''' <summary>
    ''' Only txtCodigo is checked here, so the address and contact fields go to the saves as they
    ''' stand on the form.
    ''' </summary>
    Protected Sub imgbtnRemover_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnRemover.Click
        If txtCodigo.Text.Trim = "" Then
            lblErro.Text = "Selecione alguem para desativar!!"
            Exit Sub
        End If
        ' Setting the status first makes all three saves send status 0, which the grid later shows
        ' as Inativo.
        ddlStatus.SelectedValue = 0
        If SalvarCliente(3) Then
            If SalvarEndereco(3) Then
                If SalvarContato(3) Then
                    LimpaCampos()
                    lblErro.Text = "Cliente desativado com sucesso!!"
                Else
                    lblErro.Text = "Erro ao desativar o contato!!"
                End If
            Else
                lblErro.Text = "Erro ao desativar o endereço!!"
            End If
        Else
            lblErro.Text = "Erro ao desativar o cliente!!"
        End If

    End Sub
    ''' <summary>
    ''' Builds a filter from name, nickname, document and status; blank text boxes are sent as they
    ''' are, and how they narrow the result is decided by ClienteBLL.Consultar.
    ''' </summary>
    Protected Sub imgbtnPesquisar_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnPesquisar.Click
        lblErro.Text = ""
        Try
            Dim objCli As New Cliente
            objCli.nome = txtNome.Text
            objCli.apelido = txtApelido.Text
            objCli.documento = txtDocumento.Text
            objCli.status = ddlStatus.SelectedValue
            CarregaGrid(objCli)
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when ClienteBLL.Salvar does not throw. On an exception it puts the message in
    ''' lblErro and returns False, and the calling handler then replaces that text with its own
    ''' message.
    ''' </summary>
    Private Function SalvarCliente(ByVal flag As Integer) As Boolean
        Try
            Dim cliNegocio As New ClienteBLL
            Dim cliente As New Cliente

            ' A blank code becomes 0, as on an add; otherwise the text, e.g. "15", is converted to
            ' the property's type on assignment.
            cliente.cod = IIf(txtCodigo.Text = "", 0, txtCodigo.Text)
            cliente.tipo = ddlDocumento.SelectedValue
            cliente.documento = txtDocumento.Text
            cliente.nome = txtNome.Text
            cliente.apelido = txtApelido.Text
            cliente.status = ddlStatus.SelectedValue
            ' A blank birth date counts as none and is saved as 01/01/1900.
            cliente.nascimento = IIf(txtNascimento.Text.Trim = "", "01/01/1900", txtNascimento.Text)


            ' The flag goes to the BLL as acao, which decides whether Salvar adds, edits or
            ' deactivates.
            cliente.acao = flag
            cliNegocio.Salvar(cliente)
            If flag = 1 Then
                ' Reads the code of the customer just added, so the address and contact rows can
                ' point to it.
                txtCodigo.Text = cliNegocio.GetUltimoCodigo(Session("loja"))
            End If
            Return True
        Catch ex As Exception
            lblErro.Text = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Takes back an add that stopped after the customer was stored: deletes it with what was
    ''' stored for it, and clears its code.
    ''' </summary>
    Private Sub ExcluiCliente()
        Try
            Dim cliNegocio As New ClienteBLL
            ' If the delete throws, its message is shown and txtCodigo keeps the code.
            cliNegocio.ExcluiCliente(txtCodigo.Text)
            txtCodigo.Text = ""
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same pattern as SalvarCliente. The address is tied to the customer through
    ''' codCliente, which on an add is the code SalvarCliente has just written.
    ''' </summary>
    Private Function SalvarEndereco(ByVal flag As Integer) As Boolean
        Try
            Dim endNegocio As New EnderecoBLL
            Dim endereco As New Endereco

            ' On an add, cod keeps its default; on edit or deactivate it is the address code that
            ' CarregaCliente placed in the hidden txtEndereco.
            If flag = 2 Or flag = 3 Then endereco.cod = Me.txtEndereco.Text
            endereco.loja = Session("loja")
            ' A blank CEP or number goes out as 0; the add and edit handlers already refuse a
            ' blank CEP.
            endereco.cep = IIf(txtCEP.Text = "", 0, txtCEP.Text)
            endereco.logradouro = txtLogradouro.Text
            endereco.numero = IIf(txtN.Text = "", 0, txtN.Text)
            endereco.complemento = txtComplemento.Text
            endereco.bairro = txtBairro.Text
            endereco.cidade = txtCidade.Text
            endereco.uf = txtUF.Text
            endereco.codCliente = IIf(txtCodigo.Text = "", 0, txtCodigo.Text)
            ' Supplier and employee codes are 0 because this address row belongs to a customer.
            endereco.codFornecedor = 0
            endereco.codFuncionario = 0
            endereco.status = ddlStatus.SelectedValue
            endereco.acao = flag
            endNegocio.Salvar(endereco)
            Return True
        Catch ex As Exception
            lblErro.Text = ex.Message
            Return False
        End Try
    End Function
    Private Function SalvarContato(ByVal flag As Integer) As Boolean
        Try
            Dim conNegocio As New ContatoBLL
            Dim contato As New Contato

            ' As in SalvarEndereco, the contact code is read from the hidden txtContato only on
            ' edit or deactivate.
            If flag = 2 Or flag = 3 Then contato.cod = Me.txtContato.Text
            contato.loja = Session("loja")
            contato.representante = txtRepresentante.Text
            contato.email = txtEmail.Text
            ' A blank phone, mobile or fax goes out as 0.
            contato.telefone = IIf(txtTelefone.Text = "", 0, txtTelefone.Text)
            contato.celular = IIf(txtCelular.Text = "", 0, txtCelular.Text)
            contato.fax = IIf(txtFax.Text = "", 0, txtFax.Text)
            contato.codCliente = IIf(txtCodigo.Text = "", 0, txtCodigo.Text)
            contato.codFornecedor = 0
            contato.codFuncionario = 0
            contato.status = ddlStatus.SelectedValue
            contato.acao = flag
            conNegocio.Salvar(contato)
            Return True
        Catch ex As Exception
            lblErro.Text = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Restores the defaults of document type CPF and status 1. Clearing the hidden codes makes
    ''' Editar and Remover refuse until a row is picked again.
    ''' </summary>
    Private Sub LimpaCampos()
        ddlDocumento.SelectedValue = "CPF"
        ddlStatus.SelectedValue = "1"
        txtCodigo.Text = ""
        txtDocumento.Text = ""
        txtNome.Text = ""
        txtApelido.Text = ""
        txtNascimento.Text = ""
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
    Protected Sub imgbtnCancelar_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnCancelar.Click
        lblErro.Text = ""
        LimpaCampos()
    End Sub
    ''' <summary>
    ''' On success the grid and its panel are shown; if the query throws, only the message changes
    ''' and visibility stays as it was.
    ''' </summary>
    Private Sub CarregaGrid(ByVal cli As Cliente)
        Try
            Dim cliNegocio As New ClienteBLL
            _clis = cliNegocio.Consultar(cli)
            With dgvCliente
                .DataSource = _clis
                .DataBind()
                .Visible = True
                pnlGrid.Visible = True

            End With
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub
    Private Sub CarregaCliente(ByVal cod As Integer)
        Try
            Dim cliNegocio As New ClienteBLL
            Dim cli As New Cliente
            ' Selecionar returns the customer with its address and contact attached. Their codes
            ' go into the hidden boxes that later edit and deactivate saves send back.
            cli = cliNegocio.Selecionar(cod)
            Me.txtCodigo.Text = cli.cod
            Me.txtNome.Text = cli.nome
            Me.txtApelido.Text = cli.apelido
            Me.txtDocumento.Text = cli.documento
            Me.txtNascimento.Text = cli.nascimento
            Me.ddlStatus.SelectedValue = cli.status
            Me.txtEndereco.Text = cli.endereco.cod
            ' CEP comes back as a number, so a 7-digit value such as 1310100 is shown as
            ' "01310100" with its leading zero restored.
            Me.txtCEP.Text = IIf(Len(cli.endereco.cep.ToString) = 7, "0" & cli.endereco.cep, cli.endereco.cep)
            Me.txtLogradouro.Text = cli.endereco.logradouro
            Me.txtN.Text = cli.endereco.numero
            Me.txtComplemento.Text = cli.endereco.complemento
            Me.txtBairro.Text = cli.endereco.bairro
            Me.txtCidade.Text = cli.endereco.cidade
            Me.txtUF.Text = cli.endereco.uf
            Me.txtContato.Text = cli.contato.cod
            Me.txtRepresentante.Text = cli.contato.representante
            Me.txtEmail.Text = cli.contato.email
            Me.txtTelefone.Text = cli.contato.telefone
            Me.txtCelular.Text = cli.contato.celular
            Me.txtFax.Text = cli.contato.fax
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Cell 1 of the chosen row holds the customer code, converted to Integer for CarregaCliente.
    ''' The grid is then hidden so the form shows the loaded record.
    ''' </summary>
    Protected Sub dgvCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dgvCliente.SelectedIndexChanged
        Dim row As GridViewRow = Me.dgvCliente.SelectedRow
        CarregaCliente(row.Cells(1).Text)
        dgvCliente.Visible = False
        pnlGrid.Visible = False
    End Sub
    Protected Sub dgvCliente_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles dgvCliente.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            ' Cell 5 is the CEP: a 7-digit value gets back the leading zero it lost as a number.
            e.Row.Cells(5).Text = IIf(Len(e.Row.Cells(5).Text) = 7, "0" & e.Row.Cells(5).Text, e.Row.Cells(5).Text)
            ' Status "1" shows as Ativo; any other value, including the 0 set by deactivation,
            ' shows as Inativo.
            If e.Row.Cells(6).Text = "1" Then e.Row.Cells(6).Text = "Ativo" Else e.Row.Cells(6).Text = "Inativo"
        End If
    End Sub
End Class
End Namespace
