<%@ Page Language="C#" AutoEventWireup="false" MasterPageFile="~/Site.Master" Inherits="FirstWeb.produtos" Title="Produtos" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Produtos</h2>
    <p>
        <asp:ImageButton ID="imgbtnAdicionar" runat="server" AlternateText="Adicionar" />
        <asp:ImageButton ID="imgbtnEditar" runat="server" AlternateText="Editar" />
        <asp:ImageButton ID="imgbtnRemover" runat="server" AlternateText="Remover" OnClientClick="return confirm('Deseja realmente remover?');" />
        <asp:ImageButton ID="imgbtnPesquisar" runat="server" AlternateText="Pesquisar" />
        <asp:ImageButton ID="imgbtnCancelar" runat="server" AlternateText="Cancelar" />
        <asp:ImageButton ID="imgbtnVoltar" runat="server" AlternateText="Voltar" PostBackUrl="~/sistema/gerenciar.aspx" />
    </p>
    <p><asp:Label ID="lblErro" runat="server" /></p>
    <asp:Panel ID="pnlProduto" runat="server" Visible="false">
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
    <p>
        <asp:Label ID="lblCodigo" runat="server" Text="Código:" /> <asp:TextBox ID="txtCodigo" runat="server" />
        <asp:Label ID="lblBarras" runat="server" Text="Código de barras:" /> <asp:TextBox ID="txtBarras" runat="server" />
        <asp:Label ID="lblRef" runat="server" Text="Referência:" /> <asp:TextBox ID="txtRef" runat="server" />
    </p>
    <p>
        <asp:Label ID="lblFornecedor" runat="server" Text="Fornecedor:" /> <asp:DropDownList ID="ddlFornecedor" runat="server" />
        <asp:Label ID="lblProduto" runat="server" Text="Produto:" />
        <asp:DropDownList ID="ddlProduto" runat="server">
            <asp:ListItem Value=""></asp:ListItem>
            <asp:ListItem>Camiseta</asp:ListItem>
            <asp:ListItem>Calça</asp:ListItem>
            <asp:ListItem>Bermuda</asp:ListItem>
            <asp:ListItem>Jaqueta</asp:ListItem>
        </asp:DropDownList>
        <asp:Label ID="lblModelo" runat="server" Text="Modelo:" /> <asp:TextBox ID="txtModelo" runat="server" />
        <asp:Label ID="lblCor" runat="server" Text="Cor:" /> <asp:DropDownList ID="ddlCor" runat="server" />
        <asp:Label ID="lblTamanho" runat="server" Text="Tamanho:" /> <asp:DropDownList ID="ddlTamanho" runat="server" />
    </p>
    <p>
        <asp:Label ID="lblCusto" runat="server" Text="Custo:" /> <asp:TextBox ID="txtCusto" runat="server" />
        <asp:Label ID="lblDesconto" runat="server" Text="Desconto:" /> <asp:TextBox ID="txtDesconto" runat="server" />
        <asp:Label ID="lblIPI" runat="server" Text="IPI:" /> <asp:TextBox ID="txtIPI" runat="server" />
        <asp:Label ID="lblICMS" runat="server" Text="ICMS:" /> <asp:TextBox ID="txtICMS" runat="server" />
        <asp:Label ID="lblSubsTri" runat="server" Text="Subst. tributária:" /> <asp:TextBox ID="txtSubsTri" runat="server" />
    </p>
    <p>
        <asp:Label ID="lblComImp" runat="server" Text="Com impostos:" /> <asp:TextBox ID="txtComImp" runat="server" />
        <asp:Label ID="lblLucro" runat="server" Text="Lucro:" /> <asp:TextBox ID="txtLucro" runat="server" />
        <asp:Label ID="lblVenda" runat="server" Text="Venda:" /> <asp:TextBox ID="txtVenda" runat="server" />
    </p>
    <p>
        <asp:Label ID="lblDtCadastro" runat="server" Text="Cadastro:" /> <asp:TextBox ID="txtDt_Cadastro" runat="server" />
        <asp:Label ID="lblDtAtualização" runat="server" Text="Atualização:" /> <asp:TextBox ID="txtDt_Atualizacao" runat="server" />
        <asp:Label ID="lblEntrega" runat="server" Text="Entrega:" />
        <asp:DropDownList ID="ddlEntrega" runat="server">
            <asp:ListItem>Imediata</asp:ListItem>
            <asp:ListItem Selected="True">Encomenda</asp:ListItem>
        </asp:DropDownList>
        <asp:Label ID="lblStatus" runat="server" Text="Status:" />
        <asp:DropDownList ID="ddlStatus" runat="server">
            <asp:ListItem Value="1">Ativo</asp:ListItem>
            <asp:ListItem Value="0">Inativo</asp:ListItem>
        </asp:DropDownList>
    </p>
    <p>
        <asp:Label ID="lblEstAtual" runat="server" Text="Estoque atual:" /> <asp:TextBox ID="txtEst_Atual" runat="server" />
        <asp:Label ID="lblEstMin" runat="server" Text="Estoque mínimo:" /> <asp:TextBox ID="txtEst_Min" runat="server" />
        <asp:Label ID="lblEstFisico" runat="server" Text="Estoque físico:" /> <asp:TextBox ID="txtEst_Fisico" runat="server" />
    </p>
</asp:Content>
