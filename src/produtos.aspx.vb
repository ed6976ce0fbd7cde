' Runs an ASP.NET Web Forms page for keeping product records. On the first load it fills the
' supplier, color and size dropdowns. The add, edit and remove buttons check their required fields
' and then call SalvarProduto with an action flag (1 insert, 2 update, 3 remove), which builds a
' Produto from the form and hands it to ProdutoBLL. Search binds matching products to the grid,
' and selecting a row loads that product back into the form. Errors from any step are shown in
' lblErro rather than raised.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DTO
Imports BLL
Namespace FirstWeb
Public Class produtos
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These lists hold query results for the current request only, because a new page instance
    ''' serves each request and the fields are not kept across postbacks.
    ''' </summary>
    Private _fors As List(Of Fornecedor)
    Private _pros As List(Of Produto)
    Private _cors As List(Of Cor)
    Private _tams As List(Of Tamanho)

#Region "Eventos"

    ''' <summary>
    ''' Runs only on the first request, so postbacks keep the dropdown items and selections from
    ''' view state. Suppliers are filtered by status 1; color and size are queried with the nome of
    ''' newly created objects.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            Dim fornecedor As New Fornecedor
            Dim cor As New Cor
            Dim tamanho As New Tamanho

            fornecedor.status = 1
            CarregaFornecedor(fornecedor)
            CarregaCor(cor)
            CarregaTamanho(tamanho)
        End If
    End Sub

#Region "Combo"

    ''' <summary>
    ''' Binds the suppliers matching forn, plus one blank entry with value 0. Selecting 0 afterwards
    ''' only works because that entry exists. If the query throws, the message goes to lblErro and
    ''' the dropdown is left unbound.
    ''' </summary>
    Private Sub CarregaFornecedor(forn As Fornecedor)
        Try
            Dim fornBLL As New FornecedorBLL

            _fors = fornBLL.Consultar(forn)

            ' The filter object is blanked only after Consultar has used it. It is then reused as
            ' the blank item, which is appended at the end of the list.
            forn.cod = 0
            forn.razao = ""

            _fors.Add(forn)

            With ddlFornecedor
                .DataSource = _fors
                .DataTextField = "razao"
                .DataValueField = "cod"
                .DataBind()
                .Text = ""
                ' The Integer 0 is converted to the string "0". Setting a value with no matching
                ' item would throw, so this depends on the appended entry.
                .SelectedValue = 0
            End With
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as CarregaFornecedor: query by the object's nome, reuse the object as a blank
    ''' item with value 0, then select it.
    ''' </summary>
    Private Sub CarregaCor(_cor As Cor)
        Try
            Dim corBLL As New CorBLL
            _cors = corBLL.Consultar(_cor.nome)

            _cor.cod = 0
            _cor.nome = ""

            _cors.Add(_cor)

            With ddlCor
                .DataSource = _cors
                .DataTextField = "nome"
                .DataValueField = "cod"
                .DataBind()
                .Text = ""
                .SelectedValue = 0
            End With
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as CarregaCor, for sizes.
    ''' </summary>
    Private Sub CarregaTamanho(tam As Tamanho)
        Try
            Dim tamBLL As New TamanhoBLL
            _tams = tamBLL.Consultar(tam.nome)

            tam.cod = 0
            tam.nome = ""

            _tams.Add(tam)

            With ddlTamanho
                .DataSource = _tams
                .DataTextField = "nome"
                .DataValueField = "cod"
                .DataBind()
                .Text = ""
                .SelectedValue = 0
            End With
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try

    End Sub

#End Region

#Region "Button"

    Protected Sub imgbtnCancelar_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnCancelar.Click
        lblErro.Text = ""
        LimpaCampos()
    End Sub

    ''' <summary>
    ''' Resets the form to defaults. Entrega is set by position (the second item), while the other
    ''' dropdowns are set by value (supplier, color and size to 0, status to 1). It also hides the
    ''' grid and its panel. lblErro is left untouched, so a save message stays visible.
    ''' </summary>
    Private Sub LimpaCampos()
        txtCodigo.Text = ""
        txtBarras.Text = ""
        txtRef.Text = ""
        ddlFornecedor.SelectedValue = 0
        ddlProduto.Text = ""
        txtModelo.Text = ""
        ddlCor.SelectedValue = 0
        ddlTamanho.SelectedValue = 0
        txtCusto.Text = ""
        txtDesconto.Text = ""
        txtIPI.Text = ""
        txtICMS.Text = ""
        txtSubsTri.Text = ""
        txtComImp.Text = ""
        txtVenda.Text = ""
        txtLucro.Text = ""
        txtDt_Cadastro.Text = ""
        txtDt_Atualizacao.Text = ""
        ddlEntrega.SelectedIndex = 1
        txtEst_Atual.Text = ""
        txtEst_Min.Text = ""
        txtEst_Fisico.Text = ""
        ddlStatus.SelectedValue = 1

        dgvProduto.Visible = False
        pnlProduto.Visible = False
    End Sub

    ''' <summary>
    ''' Checks model, cost and sale in that order; the first blank one gets a message and focus, and
    ''' the method stops. The form is cleared even when the save fails, because SalvarProduto
    ''' catches its own errors and only reports them in lblErro.
    ''' </summary>
    Protected Sub imgbtnAdicionar_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnAdicionar.Click
        If (txtModelo.Text.Trim = "") Then
            lblErro.Text = "Informe o Modelo!!"
            txtModelo.Focus()
            Return
        End If

        If (txtCusto.Text.Trim() = "") Then
            lblErro.Text = "Informe a custo!!"
            txtCusto.Focus()
            Return
        End If

        If (txtVenda.Text.Trim() = "") Then
            lblErro.Text = "Informe a venda!!"
            txtVenda.Focus()
            Return
        End If

        SalvarProduto(1)
        LimpaCampos()
    End Sub

    ' The browser asks "Deseja realmente remover?" (OnClientClick) and posts only on a Yes.
    Protected Sub imgbtnRemover_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnRemover.Click
        ' Needs both the code and the reference. The form is not cleared after a removal.
        If (txtCodigo.Text.Trim = "") Then
            lblErro.Text = "Informe o codigo!!"
            Return
        End If

        If (txtRef.Text.Trim = "") Then
            lblErro.Text = "Informe a referência!!"
            txtRef.Focus()
            Return
        End If

        SalvarProduto(3)
    End Sub

    ''' <summary>
    ''' Requires barcode, reference, model, cost and sale before updating. The product code is read
    ''' later by SalvarProduto.
    ''' </summary>
    Protected Sub imgbtnEditar_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnEditar.Click
        If (txtBarras.Text.Trim = "") Then
            lblErro.Text = "Informe o codigo de barras!!"
            txtBarras.Focus()
            Return
        End If

        If (txtRef.Text.Trim = "") Then
            lblErro.Text = "Informe a referência!!"
            txtRef.Focus()
            Return
        End If

        If (txtModelo.Text.Trim = "") Then
            lblErro.Text = "Informe o Modelo!!"
            txtModelo.Focus()
            Return
        End If

        If (txtCusto.Text.Trim() = "") Then
            lblErro.Text = "Informe a custo!!"
            txtCusto.Focus()
            Return
        End If

        If (txtVenda.Text.Trim() = "") Then
            lblErro.Text = "Informe a venda!!"
            txtVenda.Focus()
            Return
        End If

        SalvarProduto(2)

    End Sub

#Region "Salvar"

    ''' <summary>
    ''' flag selects the action and is passed on as acao. For 2 and 3 the code comes from txtCodigo,
    ''' and non-numeric text throws into the Catch. For an insert, the reference, barcode and code
    ''' boxes are emptied before they are read, so a new product is always sent with empty ref and
    ''' barras.
    ''' </summary>
    Public Sub SalvarProduto(flag As Integer)
        Dim proBLL As New ProdutoBLL
        Dim pro As New Produto

        Try

            If (flag = 2 Or flag = 3) Then
                pro.cod = txtCodigo.Text
            Else
                txtRef.Text = ""
                txtBarras.Text = ""
                txtCodigo.Text = ""
            End If


            pro.ref = txtRef.Text
            pro.barras = txtBarras.Text
            pro.produto = ddlProduto.Text
            pro.modelo = txtModelo.Text
            pro.unidade = "PC"
            ' Blank boxes become 0. Otherwise "." is swapped for "," before the implicit
            ' conversion, so "12.50" becomes "12,50", which reads as 12.5 under a comma-decimal
            ' culture. IIf evaluates both branches, which is harmless here.
            pro.est_minimo = IIf(txtEst_Min.Text = "", 0, txtEst_Min.Text.Replace(".", ","))
            pro.est_atual = IIf(txtEst_Atual.Text = "", 0, txtEst_Atual.Text.Replace(".", ","))
            pro.est_fisico = IIf(txtEst_Fisico.Text = "", 0, txtEst_Fisico.Text.Replace(".", ","))
            ' An empty selection becomes 0; otherwise the value string is converted implicitly to
            ' the code.
            pro.cor.cod = IIf(ddlCor.SelectedValue = "", 0, ddlCor.SelectedValue)
            pro.tamanho.cod = IIf(ddlTamanho.SelectedValue = "", 0, ddlTamanho.SelectedValue)
            pro.complemento.cod = 0
            pro.ferragem = 0
            pro.tecido = 0
            ' String.Format uses the box text as the format string, with the pattern as an unused
            ' argument. So when the text has no braces, the date is converted from the text
            ' exactly as typed. A blank box gets the current date and time.
            pro.dt_cadastro = IIf(txtDt_Cadastro.Text = "", Date.Now, String.Format(txtDt_Cadastro.Text, "MM/dd/yyyy"))
            pro.dt_atualizacao = IIf(txtDt_Atualizacao.Text = "", Date.Now, String.Format(txtDt_Atualizacao.Text, "MM/dd/yyyy"))
            pro.custo = IIf(txtCusto.Text = "", 0, txtCusto.Text.Replace(".", ","))
            pro.desconto = IIf(txtDesconto.Text = "", 0, txtDesconto.Text.Replace(".", ","))
            pro.ipi = IIf(txtIPI.Text = "", 0, txtIPI.Text.Replace(".", ","))
            pro.icms = IIf(txtICMS.Text = "", 0, txtICMS.Text.Replace(".", ","))
            pro.substri = IIf(txtSubsTri.Text = "", 0, txtSubsTri.Text.Replace(".", ","))
            pro.lucro = IIf(txtLucro.Text = "", 0, txtLucro.Text.Replace(".", ","))
            pro.venda = IIf(txtVenda.Text = "", 0, txtVenda.Text.Replace(".", ","))
            pro.fornecedor.cod = IIf(ddlFornecedor.SelectedValue = "", 0, ddlFornecedor.SelectedValue)
            pro.status = ddlStatus.SelectedValue
            pro.entrega = ddlEntrega.SelectedValue
            pro.acao = flag

            ' A success message appears only when Salvar returns True. A False result leaves
            ' lblErro as it was.
            If proBLL.Salvar(pro) Then
                If flag = 1 Then
                    lblErro.Text = "Dados cadastrados com sucesso!!"
                ElseIf flag = 2 Then
                    lblErro.Text = "Dados alterados com sucesso!!"
                Else
                    lblErro.Text = "Dados removidos com sucesso!!"
                End If
            End If
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' The search filter carries only barcode, product, model and status. Blank boxes are passed on
    ''' as empty strings.
    ''' </summary>
    Protected Sub imgbtnPesquisar_Click(sender As Object, e As ImageClickEventArgs) Handles imgbtnPesquisar.Click
        lblErro.Text = ""
        Try
            Dim pro As New Produto
            pro.barras = txtBarras.Text
            pro.produto = ddlProduto.Text
            pro.modelo = txtModelo.Text
            pro.status = ddlStatus.SelectedValue

            CarregaGrid(pro)
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

#Region "Grid"

    ''' <summary>
    ''' After binding, it shows both the grid and its panel; LimpaCampos and row selection hide them
    ''' again.
    ''' </summary>
    Private Sub CarregaGrid(pro As Produto)
        Try
            Dim proBLL As New ProdutoBLL
            _pros = proBLL.Consultar(pro)

            With dgvProduto

                .DataSource = _pros
                .DataBind()
                .Visible = True
                pnlProduto.Visible = True

            End With
        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try

    End Sub

#Region "Selecionar"

    ''' <summary>
    ''' Fills the form from the stored product. Decimal values have "," turned into ".", the reverse
    ''' of SalvarProduto: 12,5 displays as 12.5 and saves back as 12,5. A dropdown value with no
    ''' matching item throws, and every assignment after it is then skipped.
    ''' </summary>
    Private Sub CarregaProduto(cod As Integer)
        Try
            Dim proBLL As New ProdutoBLL
            Dim pro As New Produto

            pro = proBLL.Selecionar(cod)

            txtRef.Text = pro.ref
            txtCodigo.Text = pro.cod
            txtBarras.Text = pro.barras
            ddlFornecedor.SelectedValue = pro.fornecedor.cod
            ddlProduto.SelectedValue = pro.produto
            txtModelo.Text = pro.modelo
            ddlCor.SelectedValue = pro.cor.cod
            ddlTamanho.SelectedValue = pro.tamanho.cod
            txtCusto.Text = Replace(pro.custo, ",", ".")
            txtDesconto.Text = Replace(pro.desconto, ",", ".")
            txtIPI.Text = Replace(pro.ipi, ",", ".")
            txtICMS.Text = Replace(pro.icms, ",", ".")
            txtSubsTri.Text = Replace(pro.substri, ",", ".")
            txtLucro.Text = Replace(pro.lucro, ",", ".")
            txtVenda.Text = Replace(pro.venda, ",", ".")
            txtDt_Cadastro.Text = pro.dt_cadastro
            txtDt_Atualizacao.Text = pro.dt_atualizacao
            ddlEntrega.SelectedValue = pro.entrega
            ddlStatus.Text = pro.status
            txtEst_Atual.Text = pro.est_atual
            txtEst_Min.Text = pro.est_minimo
            txtEst_Fisico.Text = pro.est_fisico

        Catch ex As Exception
            lblErro.Text = ex.Message
        End Try
    End Sub

 

    Protected Sub dgvProduto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dgvProduto.SelectedIndexChanged
        Dim row As GridViewRow = dgvProduto.SelectedRow
        ' The second cell's text is taken as the product code and converted implicitly to Integer,
        ' so the grid's column order matters.
        CarregaProduto(row.Cells(1).Text)

        dgvProduto.Visible = False
        pnlProduto.Visible = False
    End Sub

    ''' <summary>
    ''' Rows is checked first so that HeaderRow is touched only when data rows were bound. The
    ''' header is then rendered in a thead section with th cells.
    ''' </summary>
    Protected Sub dgvProduto_PreRender(sender As Object, e As EventArgs) Handles dgvProduto.PreRender
        If dgvProduto.Rows.Count > 0 Then
            dgvProduto.UseAccessibleHeader = True
            dgvProduto.HeaderRow.TableSection = TableRowSection.TableHeader
        End If
    End Sub

#End Region

#End Region

#End Region

#End Region

End Class
End Namespace
