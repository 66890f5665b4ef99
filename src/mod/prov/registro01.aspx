<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="registro01.aspx.vb" Inherits="VipLoungeAdm.registro1" %>
<%@ Register Src="~/ctr/ctr_header.ascx" TagPrefix="uc" TagName="ctr_header" %>
<%@ Register Src="~/ctr/ctr_footer.ascx" TagPrefix="uc" TagName="ctr_footer" %>

<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Registro de proveedor - Salón VIP</title>
</head>
<body>
    <form id="form1" runat="server">
        <uc:ctr_header ID="ctr_headerID" runat="server" />
        <h1>Registro de proveedor</h1>
        <label for="lstAliadoID">Aliado existente</label> <asp:DropDownList ID="lstAliadoID" runat="server" AutoPostBack="true"></asp:DropDownList><br />
        <label for="inpProvNombreID">Nombre</label> <input type="text" id="inpProvNombreID" runat="server" /><br />
        <label for="inpProvRznScialID">Razón social</label> <input type="text" id="inpProvRznScialID" runat="server" /><br />
        <label for="lstProvTipoRifID">Tipo de RIF</label> <asp:DropDownList ID="lstProvTipoRifID" runat="server"><asp:ListItem>J</asp:ListItem><asp:ListItem>V</asp:ListItem><asp:ListItem>E</asp:ListItem><asp:ListItem>G</asp:ListItem><asp:ListItem>P</asp:ListItem></asp:DropDownList><br />
        <label for="inpProvRifID">RIF</label> <input type="text" id="inpProvRifID" runat="server" /><br />
        <label for="inpProvEmail1ID">Correo 1</label> <input type="text" id="inpProvEmail1ID" runat="server" /><br />
        <label for="inpProvEmail2ID">Correo 2</label> <input type="text" id="inpProvEmail2ID" runat="server" /><br />
        <label for="inpProvTlfno1ID">Teléfono</label> <input type="text" id="inpProvTlfno1ID" runat="server" /><br />
        <label for="inpProvTlfno2ID">Celular</label> <input type="text" id="inpProvTlfno2ID" runat="server" /><br />
        <input type="checkbox" id="chk_adc01ID" runat="server" /> <label id="lblchk01" runat="server" for="chk_adc01ID">Salón VIP</label><br />
        <input type="checkbox" id="chk_adc02ID" runat="server" /> <label id="lblchk02" runat="server" for="chk_adc02ID">Traslado</label><br />
        <input type="checkbox" id="chk_adc03ID" runat="server" /> <label id="lblchk03" runat="server" for="chk_adc03ID">Asistencia</label><br />
        <label for="inpFecCaptaID">Fecha de captación</label> <input type="text" id="inpFecCaptaID" runat="server" /><br />
        <label for="inpProvDireccionID">Dirección</label> <textarea id="inpProvDireccionID" runat="server"></textarea><br />
        <button type="submit" id="btnRegProvID" runat="server">Registrar proveedor</button>
        <asp:PlaceHolder ID="plhAlert_regProvID" runat="server" Visible="false"></asp:PlaceHolder>
    </form>
</body>
</html>
