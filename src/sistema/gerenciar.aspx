<%@ Page Language="C#" AutoEventWireup="false" Inherits="FirstWeb.gerenciar" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Painel</title>
</head>
<body>
    <form id="form1" runat="server">
        <p><asp:Label ID="lblUsuario" runat="server" /></p>
        <p>
            <asp:ImageButton ID="imgCliente" runat="server" AlternateText="Clientes" />
            <asp:ImageButton ID="imgProdutos" runat="server" AlternateText="Produtos" PostBackUrl="~/cadastros/produtos.aspx" />
            <asp:ImageButton ID="imgPedidos" runat="server" AlternateText="Pedidos" PostBackUrl="~/cadastros/pedidos.aspx" />
            <asp:ImageButton ID="imgEntrega" runat="server" AlternateText="Entregas" />
            <asp:ImageButton ID="imgAniversarios" runat="server" AlternateText="Aniversários" />
            <asp:ImageButton ID="imgEstoque" runat="server" AlternateText="Estoque" />
            <asp:ImageButton ID="imgSair" runat="server" AlternateText="Sair" PostBackUrl="entrar.aspx" />
        </p>
    </form>
</body>
</html>
