<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Detalle.aspx.vb" Inherits="VipLoungeAdm.Detalle" %>
<%@ Register Src="~/ctr/ctr_header.ascx" TagPrefix="uc" TagName="ctr_header" %>
<%@ Register Src="~/ctr/ctr_footer.ascx" TagPrefix="uc" TagName="ctr_footer" %>

<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Detalle del proveedor - Salón VIP</title>
</head>
<body>
    <form id="form1" runat="server">
        <uc:ctr_header ID="ctr_headerID" runat="server" />
        <h1>Detalle del proveedor</h1>
        <asp:PlaceHolder ID="plhAlertDetlID" runat="server" Visible="false"></asp:PlaceHolder>
        <dl>
            <dt>Id</dt><dd><span id="lbl_idProvID" runat="server"></span></dd>
            <dt>Nombre</dt><dd><span id="lbl_nameProvID" runat="server"></span></dd>
            <dt>Razón social</dt><dd><span id="lbl_rznSocialProvID" runat="server"></span></dd>
            <dt>RIF</dt><dd><span id="lbl_rifProvID" runat="server"></span></dd>
            <dt>Correo 1</dt><dd><span id="lbl_email1ProvID" runat="server"></span></dd>
            <dt>Correo 2</dt><dd><span id="lbl_email2ProvID" runat="server"></span></dd>
            <dt>Teléfono</dt><dd><span id="lbl_telfProvID" runat="server"></span></dd>
            <dt>Celular</dt><dd><span id="lbl_celProvID" runat="server"></span></dd>
            <dt>Dirección</dt><dd><span id="lbl_direccProvID" runat="server"></span></dd>
            <dt>Fecha de registro</dt><dd><span id="lbl_fecRegProvID" runat="server"></span></dd>
        </dl>
        <uc:ctr_footer ID="ctr_footerID" runat="server" />
    </form>
</body>
</html>
