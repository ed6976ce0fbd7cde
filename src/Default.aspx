<%@ Page Language="C#" AutoEventWireup="false" Src="Default.aspx.cs" Inherits="FirstWeb.Home" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Loja</title>
</head>
<body>
    <form id="form1" runat="server">
        <h1>Bem-vindo</h1>
        <p><a href="sistema/entrar.aspx">Entrar no sistema</a></p>
    </form>
</body>
</html>
