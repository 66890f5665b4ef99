<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="detalle.aspx.vb" Inherits="VipLoungeAdm.detalle1" %>
<%@ Register Src="~/ctr/ctr_header.ascx" TagPrefix="uc" TagName="ctr_header" %>
<%@ Register Src="~/ctr/ctr_footer.ascx" TagPrefix="uc" TagName="ctr_footer" %>

<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Detalle del aliado - Salón VIP</title>
</head>
<body>
    <form id="form1" runat="server">
        <uc:ctr_header ID="ctr_headerID" runat="server" />
        <h1>Detalle del aliado</h1>
        <asp:PlaceHolder ID="plhAlertDetlID" runat="server" Visible="false"></asp:PlaceHolder>
        <dl>
            <dt>Id</dt><dd><span id="lbl_idAliadoID" runat="server"></span></dd>
            <dt>Nombre</dt><dd><span id="lbl_nameAliadoID" runat="server"></span></dd>
            <dt>Razón social</dt><dd><span id="lbl_rznSocialAliadoID" runat="server"></span></dd>
            <dt>RIF</dt><dd><span id="lbl_rifAliadoID" runat="server"></span></dd>
            <dt>Cédula</dt><dd><span id="lbl_identfAliadoID" runat="server"></span></dd>
            <dt>Correo 1</dt><dd><span id="lbl_email1AliadoID" runat="server"></span></dd>
            <dt>Correo 2</dt><dd><span id="lbl_email2AliadoID" runat="server"></span></dd>
            <dt>Teléfono</dt><dd><span id="lbl_telfAliadoID" runat="server"></span></dd>
            <dt>Celular</dt><dd><span id="lbl_celAliadoID" runat="server"></span></dd>
            <dt>Tipo de aliado</dt><dd><span id="lbl_tipoAliadoID" runat="server"></span></dd>
            <dt>Dirección</dt><dd><span id="lbl_direccAliadoID" runat="server"></span></dd>
            <dt>Fecha de registro</dt><dd><span id="lbl_fecRegAliadoID" runat="server"></span></dd>
            <dt>Comisión (%)</dt><dd><span id="lbl_porcComsnAliadoID" runat="server"></span></dd>
        </dl>
        <uc:ctr_footer ID="ctr_footerID" runat="server" />
    </form>
</body>
</html>
