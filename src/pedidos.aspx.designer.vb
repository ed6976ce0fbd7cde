Namespace FirstWeb
Partial Public Class pedidos

    '''<summary>
    '''Controle lblErro.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblErro As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle imgbtnAdicionar.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents imgbtnAdicionar As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controle imgbtnRemover.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents imgbtnRemover As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controle imgbtnEditar.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents imgbtnEditar As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controle imgbtnCancelar.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents imgbtnCancelar As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controle imgbtnCliente.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents imgbtnCliente As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controle imgbtnPedido.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents imgbtnPedido As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controle imgbtnImprimir.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents imgbtnImprimir As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controle btnCliente.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents btnCliente As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Controle btnProduto.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents btnProduto As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Controle btnPagamento.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents btnPagamento As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Controle dgvCliente.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents dgvCliente As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle dgvPedido.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents dgvPedido As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle lblPedido.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblPedido As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtPedido.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtPedido As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblData.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblData As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtData.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtData As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblTipo.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTipo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ddlTipo.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents ddlTipo As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Controle pnlCliente.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlCliente As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lblCodigo.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCodigo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtCodigo.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtCodigo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblNome.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblNome As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtNome.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtNome As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblDocumento.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblDocumento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtDocumento.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtDocumento As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblEmail.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblEmail As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtEmail.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtEmail As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblTelefone.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTelefone As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtTelefone.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtTelefone As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblCEP.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCEP As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtCEP.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtCEP As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblEndereco.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblEndereco As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtEndereco.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtEndereco As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblNumero.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblNumero As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtNumero.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtNumero As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblComplemento.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblComplemento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtComplemento.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtComplemento As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblModelo.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblModelo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtModelo.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtModelo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle pnlProdutos.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlProdutos As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle dgvProduto.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents dgvProduto As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle pnlProduto.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlProduto As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lblInt.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblInt As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtInt.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtInt As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblCol.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCol As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtCol.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtCol As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblExt.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblExt As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtExt.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtExt As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblAltCab.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblAltCab As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtAltCab.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtAltCab As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblAcessorios.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblAcessorios As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ddlAcessorios.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents ddlAcessorios As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Controle lblValor.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblValor As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtValor.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtValor As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblQuantidade.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblQuantidade As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtQuantidade.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtQuantidade As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblDescricao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblDescricao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtDescricao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtDescricao As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblVendedor.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblVendedor As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ddlVendedor.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents ddlVendedor As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Controle lblTotalProduto.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTotalProduto As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtTotalProduto.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtTotalProduto As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblObservacao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblObservacao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtObservacao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtObservacao As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblEntrega.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblEntrega As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtEntrega.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtEntrega As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle pnlCarrinho.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlCarrinho As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle gdvCarrinho.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents gdvCarrinho As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle pnlPagamento.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlPagamento As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lblForma.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblForma As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ddlForma.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents ddlForma As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Controle lblSubTotal.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblSubTotal As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtSubTotal.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtSubTotal As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblTituloParcelado.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTituloParcelado As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblTituloCheque.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTituloCheque As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblTituloPedido.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTituloPedido As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblParceladoValor.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblParceladoValor As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtParceladoValor.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtParceladoValor As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblChequeBanco.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblChequeBanco As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtChequeBanco.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtChequeBanco As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblPedidoValor.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblPedidoValor As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtPedidoValor.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtPedidoValor As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblParceladoQuantidade.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblParceladoQuantidade As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtParceladoQuantidade.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtParceladoQuantidade As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblChequeAgencia.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblChequeAgencia As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtChequeAgencia.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtChequeAgencia As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblPedidoDesconto.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblPedidoDesconto As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtPedidoDesconto.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtPedidoDesconto As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblParceladoTotal.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblParceladoTotal As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtParceladoTotal.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtParceladoTotal As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblChequeNumero.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblChequeNumero As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtChequeNumero.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtChequeNumero As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblPedidoTroco.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblPedidoTroco As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtPedidoTroco.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtPedidoTroco As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblChequeValor.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblChequeValor As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtChequeValor.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtChequeValor As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controle lblPedidoTotal.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblPedidoTotal As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle txtPedidoTotal.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração do campo do arquivo de designer ao arquivo code-behind.
    '''</remarks>
    Protected WithEvents txtPedidoTotal As Global.System.Web.UI.WebControls.TextBox
End Class
End Namespace
