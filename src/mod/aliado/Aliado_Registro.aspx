<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Aliado_Registro.aspx.vb" Inherits="VipLoungeAdm.registro" %>
<%@ Register Src="~/ctr/ctr_header.ascx" TagPrefix="uc" TagName="ctr_header" %>
<%@ Register Src="~/ctr/ctr_footer.ascx" TagPrefix="uc" TagName="ctr_footer" %>

<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Registro de aliado - Salón VIP</title>
</head>
<body>
    <form id="form1" runat="server">
        <uc:ctr_header ID="ctr_headerID" runat="server" />
        <h1>Registro de aliado</h1>
        <label for="lstProvID">Proveedor existente</label> <asp:DropDownList ID="lstProvID" runat="server" AutoPostBack="true"></asp:DropDownList><br />
        <label for="inpNombreAldoID">Nombre</label> <input type="text" id="inpNombreAldoID" runat="server" /><br />
        <label for="inpRznSocialAldoID">Razón social</label> <input type="text" id="inpRznSocialAldoID" runat="server" /><br />
        <label for="lstTipoRifID">Tipo de RIF</label> <asp:DropDownList ID="lstTipoRifID" runat="server"><asp:ListItem>J</asp:ListItem><asp:ListItem>V</asp:ListItem><asp:ListItem>E</asp:ListItem><asp:ListItem>G</asp:ListItem><asp:ListItem>P</asp:ListItem></asp:DropDownList><br />
        <label for="inpRifAldoID">RIF</label> <input type="text" id="inpRifAldoID" runat="server" /><br />
        <label for="lstTipoAliadoID">Tipo de aliado</label> <asp:DropDownList ID="lstTipoAliadoID" runat="server"></asp:DropDownList><br />
        <label for="inpEmail1AldoID">Correo 1</label> <input type="text" id="inpEmail1AldoID" runat="server" /><br />
        <label for="inpEmail2AldoID">Correo 2</label> <input type="text" id="inpEmail2AldoID" runat="server" /><br />
        <label for="inpTlfnoAldoID">Teléfono</label> <input type="text" id="inpTlfnoAldoID" runat="server" /><br />
        <label for="inpCeluAldoID">Celular</label> <input type="text" id="inpCeluAldoID" runat="server" /><br />
        <label for="inpFecCaptaID">Fecha de captación</label> <input type="text" id="inpFecCaptaID" runat="server" /><br />
        <label for="inpPorcComsnAldoID">Comisión (%)</label> <input type="text" id="inpPorcComsnAldoID" runat="server" /><br />
        <label for="inpDireccAldoID">Dirección</label> <textarea id="inpDireccAldoID" runat="server"></textarea><br />
        <label for="inpNotasAldoID">Notas</label> <textarea id="inpNotasAldoID" runat="server"></textarea><br />
        <asp:PlaceHolder ID="plhAlert_regAldoID" runat="server" Visible="false"></asp:PlaceHolder>
        <uc:ctr_footer ID="ctr_footerID" runat="server" />
    </form>
</body>
</html>
