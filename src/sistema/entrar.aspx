<%@ Page Language="C#" AutoEventWireup="false" Inherits="FirstWeb.entrar" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Entrar</title>
</head>
<body>
    <form id="form1" runat="server">
        <p>Usuário: <asp:TextBox ID="txtUsuario" runat="server" /></p>
        <p>Senha: <asp:TextBox ID="txtSenha" runat="server" TextMode="Password" /></p>
        <p><asp:Button ID="btnEntrar" runat="server" Text="Entrar" /></p>
        <p><asp:Label ID="lblMsg" runat="server" /></p>
    </form>
</body>
</html>
