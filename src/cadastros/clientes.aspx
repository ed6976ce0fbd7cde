<%@ Page Language="C#" AutoEventWireup="false" MasterPageFile="~/Site.Master" Inherits="FirstWeb.clientes" Title="Clientes" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <h2>Clientes</h2>
    <p>
        <asp:ImageButton ID="imgbtnAdicionar" runat="server" AlternateText="Adicionar" />
        <asp:ImageButton ID="imgbtnEditar" runat="server" AlternateText="Editar" />
        <asp:ImageButton ID="imgbtnRemover" runat="server" AlternateText="Desativar" />
        <asp:ImageButton ID="imgbtnPesquisar" runat="server" AlternateText="Pesquisar" />
        <asp:ImageButton ID="imgbtnCancelar" runat="server" AlternateText="Cancelar" />
        <asp:ImageButton ID="imgbtnVoltar" runat="server" AlternateText="Voltar" PostBackUrl="~/sistema/gerenciar.aspx" />
    </p>
    <p><asp:Label ID="lblErro" runat="server" /></p>
    <asp:Panel ID="pnlGrid" runat="server" Visible="false">
        <asp:GridView ID="dgvCliente" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:CommandField ShowSelectButton="true" SelectText="Selecionar" />
                <asp:BoundField DataField="cod" HeaderText="Código" />
                <asp:BoundField DataField="nome" HeaderText="Nome" />
                <asp:BoundField DataField="apelido" HeaderText="Apelido" />
                <asp:BoundField DataField="documento" HeaderText="Documento" />
                <asp:BoundField DataField="cep" HeaderText="CEP" />
                <asp:BoundField DataField="status" HeaderText="Status" />
            </Columns>
        </asp:GridView>
    </asp:Panel>
    <p>
        <asp:Label ID="lblDocumento" runat="server" Text="Documento:" />
        <asp:DropDownList ID="ddlDocumento" runat="server">
            <asp:ListItem Value="CPF">CPF</asp:ListItem>
            <asp:ListItem Value="CNPJ">CNPJ</asp:ListItem>
        </asp:DropDownList>
        <asp:Label ID="lblStatus" runat="server" Text="Status:" />
        <asp:DropDownList ID="ddlStatus" runat="server">
            <asp:ListItem Value="1">Ativo</asp:ListItem>
            <asp:ListItem Value="0">Inativo</asp:ListItem>
        </asp:DropDownList>
    </p>
    <p>
        <asp:Label ID="lblCodigo" runat="server" Text="Código:" /> <asp:TextBox ID="txtCodigo" runat="server" />
        <asp:Label ID="lblCPF" runat="server" Text="CPF/CNPJ:" /> <asp:TextBox ID="txtDocumento" runat="server" />
    </p>
    <p>
        <asp:Label ID="lblNome" runat="server" Text="Nome:" /> <asp:TextBox ID="txtNome" runat="server" />
        <asp:Label ID="lblApelido" runat="server" Text="Apelido:" /> <asp:TextBox ID="txtApelido" runat="server" />
        <asp:Label ID="lblNascimento" runat="server" Text="Nascimento:" /> <asp:TextBox ID="txtNascimento" runat="server" />
    </p>
    <p>
        <asp:Label ID="lblEndereco" runat="server" Text="Endereço nº:" /> <asp:TextBox ID="txtEndereco" runat="server" />
        <asp:Label ID="lblCEP" runat="server" Text="CEP:" /> <asp:TextBox ID="txtCEP" runat="server" />
        <asp:Label ID="lblLogradouro" runat="server" Text="Logradouro:" /> <asp:TextBox ID="txtLogradouro" runat="server" />
        <asp:Label ID="lblNumero" runat="server" Text="Número:" /> <asp:TextBox ID="txtN" runat="server" />
        <asp:Label ID="lblComplemento" runat="server" Text="Complemento:" /> <asp:TextBox ID="txtComplemento" runat="server" />
    </p>
    <p>
        <asp:Label ID="lblBairro" runat="server" Text="Bairro:" /> <asp:TextBox ID="txtBairro" runat="server" />
        <asp:Label ID="lblCidade" runat="server" Text="Cidade:" /> <asp:TextBox ID="txtCidade" runat="server" />
        <asp:Label ID="lblUF" runat="server" Text="UF:" /> <asp:TextBox ID="txtUF" runat="server" />
    </p>
    <p>
        <asp:Label ID="lblContato" runat="server" Text="Contato nº:" /> <asp:TextBox ID="txtContato" runat="server" />
        <asp:Label ID="lblRepresentante" runat="server" Text="Representante:" /> <asp:TextBox ID="txtRepresentante" runat="server" />
        <asp:Label ID="lblEmail" runat="server" Text="E-mail:" /> <asp:TextBox ID="txtEmail" runat="server" />
    </p>
    <p>
        <asp:Label ID="lblTelefone" runat="server" Text="Telefone:" /> <asp:TextBox ID="txtTelefone" runat="server" />
        <asp:Label ID="lblCelular" runat="server" Text="Celular:" /> <asp:TextBox ID="txtCelular" runat="server" />
        <asp:Label ID="lblFax" runat="server" Text="Fax:" /> <asp:TextBox ID="txtFax" runat="server" />
    </p>
</asp:Content>
