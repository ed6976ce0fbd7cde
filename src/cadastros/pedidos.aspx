<%@ Page Language="C#" AutoEventWireup="false" MasterPageFile="~/Site.Master" Inherits="FirstWeb.pedidos" Title="Pedidos" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Pedidos</h2>
    <p>
        <asp:ImageButton ID="imgbtnAdicionar" runat="server" AlternateText="Salvar pedido" />
        <asp:ImageButton ID="imgbtnEditar" runat="server" AlternateText="Editar pedido" />
        <asp:ImageButton ID="imgbtnRemover" runat="server" AlternateText="Remover pedido" OnClientClick="return confirm('Deseja realmente remover?');" />
        <asp:ImageButton ID="imgbtnCancelar" runat="server" AlternateText="Cancelar" />
        <asp:ImageButton ID="imgbtnImprimir" runat="server" AlternateText="Imprimir" OnClientClick="window.print(); return false;" />
    </p>
    <p><asp:Label ID="lblErro" runat="server" /></p>
    <p>
        <asp:Label ID="lblPedido" runat="server" Text="Pedido:" /> <asp:TextBox ID="txtPedido" runat="server" />
        <asp:Label ID="lblData" runat="server" Text="Data:" /> <asp:TextBox ID="txtData" runat="server" />
        <asp:Label ID="lblTipo" runat="server" Text="Tipo:" />
        <asp:DropDownList ID="ddlTipo" runat="server">
            <asp:ListItem Value="0">Venda</asp:ListItem>
            <asp:ListItem Value="1">Orçamento</asp:ListItem>
        </asp:DropDownList>
    </p>
    <h3>Pedidos em aberto</h3>
    <asp:GridView ID="dgvPedido" runat="server" AutoGenerateColumns="false">
        <Columns>
            <asp:CommandField ShowSelectButton="true" SelectText="Selecionar" />
            <asp:BoundField DataField="cod" HeaderText="Pedido" />
            <asp:BoundField DataField="data" HeaderText="Data" DataFormatString="{0:d}" />
            <asp:BoundField DataField="total" HeaderText="Total" DataFormatString="{0:n}" />
        </Columns>
    </asp:GridView>
    <h3>Cliente</h3>
    <asp:GridView ID="dgvCliente" runat="server" AutoGenerateColumns="false">
        <Columns>
            <asp:CommandField ShowSelectButton="true" SelectText="Selecionar" />
            <asp:BoundField DataField="cod" HeaderText="Código" />
            <asp:BoundField DataField="nome" HeaderText="Nome" />
            <asp:BoundField DataField="documento" HeaderText="Documento" />
        </Columns>
    </asp:GridView>
    <asp:Panel ID="pnlCliente" runat="server">
        <p>
            <asp:Label ID="lblCodigo" runat="server" Text="Código:" /> <asp:TextBox ID="txtCodigo" runat="server" />
            <asp:Label ID="lblNome" runat="server" Text="Nome:" /> <asp:TextBox ID="txtNome" runat="server" />
            <asp:Label ID="lblDocumento" runat="server" Text="CPF/CNPJ:" /> <asp:TextBox ID="txtDocumento" runat="server" />
            <asp:Label ID="lblEmail" runat="server" Text="E-mail:" /> <asp:TextBox ID="txtEmail" runat="server" />
            <asp:Label ID="lblTelefone" runat="server" Text="Telefone:" /> <asp:TextBox ID="txtTelefone" runat="server" />
        </p>
        <p>
            <asp:Label ID="lblCEP" runat="server" Text="CEP:" /> <asp:TextBox ID="txtCEP" runat="server" />
            <asp:Label ID="lblEndereco" runat="server" Text="Endereço (rua / bairro / cidade / UF):" /> <asp:TextBox ID="txtEndereco" runat="server" />
            <asp:Label ID="lblNumero" runat="server" Text="Número:" /> <asp:TextBox ID="txtNumero" runat="server" />
            <asp:Label ID="lblComplemento" runat="server" Text="Complemento:" /> <asp:TextBox ID="txtComplemento" runat="server" />
            <asp:Button ID="btnCliente" runat="server" Text="Cadastrar cliente" />
            <asp:ImageButton ID="imgbtnCliente" runat="server" AlternateText="Cadastrar cliente" />
        </p>
    </asp:Panel>
    <h3>Produtos</h3>
    <p><asp:Label ID="lblModelo" runat="server" Text="Modelo:" /> <asp:TextBox ID="txtModelo" runat="server" /></p>
    <asp:Panel ID="pnlProdutos" runat="server">
        <asp:GridView ID="dgvProduto" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:CommandField ShowSelectButton="true" SelectText="Selecionar" />
                <asp:BoundField DataField="cod" HeaderText="Código" />
                <asp:BoundField DataField="barras" HeaderText="Código de barras" />
                <asp:BoundField DataField="produto" HeaderText="Produto" />
                <asp:BoundField DataField="modelo" HeaderText="Modelo" />
                <asp:BoundField DataField="est_atual" HeaderText="Estoque" />
                <asp:BoundField DataField="venda" HeaderText="Venda" />
            </Columns>
        </asp:GridView>
    </asp:Panel>
    <asp:Panel ID="pnlProduto" runat="server">
        <p>
            <asp:Label ID="lblInt" runat="server" Text="Int.:" /> <asp:TextBox ID="txtInt" runat="server" />
            <asp:Label ID="lblCol" runat="server" Text="Col.:" /> <asp:TextBox ID="txtCol" runat="server" />
            <asp:Label ID="lblExt" runat="server" Text="Ext.:" /> <asp:TextBox ID="txtExt" runat="server" />
            <asp:Label ID="lblAltCab" runat="server" Text="Alt. cab.:" /> <asp:TextBox ID="txtAltCab" runat="server" />
            <asp:Label ID="lblAcessorios" runat="server" Text="Acessórios:" />
            <asp:DropDownList ID="ddlAcessorios" runat="server">
                <asp:ListItem Value="0">Nenhum</asp:ListItem>
                <asp:ListItem Value="1">Com acessórios</asp:ListItem>
            </asp:DropDownList>
        </p>
        <p>
            <asp:Label ID="lblDescricao" runat="server" Text="Descrição:" /> <asp:TextBox ID="txtDescricao" runat="server" />
            <asp:Label ID="lblValor" runat="server" Text="Valor:" /> <asp:TextBox ID="txtValor" runat="server" />
            <asp:Label ID="lblQuantidade" runat="server" Text="Quantidade:" /> <asp:TextBox ID="txtQuantidade" runat="server" />
            <asp:Label ID="lblTotalProduto" runat="server" Text="Total:" /> <asp:TextBox ID="txtTotalProduto" runat="server" />
            <asp:Label ID="lblVendedor" runat="server" Text="Vendedor:" /> <asp:DropDownList ID="ddlVendedor" runat="server" />
            <asp:Button ID="btnProduto" runat="server" Text="Adicionar ao carrinho" />
        </p>
        <p>
            <asp:Label ID="lblObservacao" runat="server" Text="Observação:" /> <asp:TextBox ID="txtObservacao" runat="server" />
            <asp:Label ID="lblEntrega" runat="server" Text="Entrega:" /> <asp:TextBox ID="txtEntrega" runat="server" />
        </p>
    </asp:Panel>
    <h3>Carrinho</h3>
    <asp:Panel ID="pnlCarrinho" runat="server">
        <asp:GridView ID="gdvCarrinho" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:CommandField ShowDeleteButton="true" DeleteText="Remover" />
                <asp:BoundField DataField="cod" HeaderText="Código" />
                <asp:BoundField DataField="item" HeaderText="Item" />
                <asp:BoundField DataField="descricao" HeaderText="Descrição" />
                <asp:BoundField DataField="qtd" HeaderText="Quantidade" />
                <asp:BoundField DataField="desconto" HeaderText="Desconto" DataFormatString="{0:n}" />
                <asp:BoundField DataField="total" HeaderText="Total" DataFormatString="{0:n}" />
            </Columns>
        </asp:GridView>
    </asp:Panel>
    <h3>Pagamento</h3>
    <asp:Panel ID="pnlPagamento" runat="server">
        <p>
            <asp:Label ID="lblForma" runat="server" Text="Forma:" /> <asp:DropDownList ID="ddlForma" runat="server" />
            <asp:Label ID="lblSubTotal" runat="server" Text="Subtotal:" /> <asp:TextBox ID="txtSubTotal" runat="server" />
        </p>
        <p>
            <asp:Label ID="lblTituloPedido" runat="server" Text="Pedido" />
            <asp:Label ID="lblPedidoTotal" runat="server" Text="Total:" /> <asp:TextBox ID="txtPedidoTotal" runat="server" />
            <asp:Label ID="lblPedidoValor" runat="server" Text="Valor pago:" /> <asp:TextBox ID="txtPedidoValor" runat="server" />
            <asp:Label ID="lblPedidoDesconto" runat="server" Text="Desconto:" /> <asp:TextBox ID="txtPedidoDesconto" runat="server" />
            <asp:Label ID="lblPedidoTroco" runat="server" Text="Troco:" /> <asp:TextBox ID="txtPedidoTroco" runat="server" />
            <asp:Button ID="btnPagamento" runat="server" Text="Pagar" />
            <asp:ImageButton ID="imgbtnPedido" runat="server" AlternateText="Pagar" />
        </p>
        <p>
            <asp:Label ID="lblTituloParcelado" runat="server" Text="Parcelado" />
            <asp:Label ID="lblParceladoValor" runat="server" Text="Valor:" /> <asp:TextBox ID="txtParceladoValor" runat="server" />
            <asp:Label ID="lblParceladoQuantidade" runat="server" Text="Parcelas:" /> <asp:TextBox ID="txtParceladoQuantidade" runat="server" />
            <asp:Label ID="lblParceladoTotal" runat="server" Text="Total:" /> <asp:TextBox ID="txtParceladoTotal" runat="server" />
        </p>
        <p>
            <asp:Label ID="lblTituloCheque" runat="server" Text="Cheque" />
            <asp:Label ID="lblChequeBanco" runat="server" Text="Banco:" /> <asp:TextBox ID="txtChequeBanco" runat="server" />
            <asp:Label ID="lblChequeAgencia" runat="server" Text="Agência:" /> <asp:TextBox ID="txtChequeAgencia" runat="server" />
            <asp:Label ID="lblChequeNumero" runat="server" Text="Número:" /> <asp:TextBox ID="txtChequeNumero" runat="server" />
            <asp:Label ID="lblChequeValor" runat="server" Text="Valor:" /> <asp:TextBox ID="txtChequeValor" runat="server" />
        </p>
    </asp:Panel>
</asp:Content>
