<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="login.aspx.vb" Inherits="VipLoungeAdm.login" %>

<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Iniciar sesión - Salón VIP</title>
</head>
<body>
    <form id="form1" runat="server">
        <h1>Iniciar sesión</h1>
        <asp:PlaceHolder ID="plhAlertLoginID" runat="server" Visible="false"></asp:PlaceHolder>
        <label for="inpUserID">Usuario</label>
        <input type="text" id="inpUserID" runat="server" />
        <label for="inpClaveID">Clave</label>
        <input type="password" id="inpClaveID" runat="server" />
        <button type="submit" id="btnLoginID" runat="server">Entrar</button>
    </form>
</body>
</html>
