<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="list_solicitud.aspx.vb" Inherits="VipLoungeAdm.list_solicitud" %>
<%@ Register Src="~/ctr/ctr_header.ascx" TagPrefix="uc" TagName="ctr_header" %>
<%@ Register Src="~/ctr/ctr_footer.ascx" TagPrefix="uc" TagName="ctr_footer" %>

<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Solicitudes Salón VIP - Salón VIP</title>
</head>
<body>
    <form id="form1" runat="server">
        <uc:ctr_header ID="ctr_headerID" runat="server" />
        <h1>Solicitudes Salón VIP</h1>
        <asp:PlaceHolder ID="plhAlertListSolctdID" runat="server" Visible="false"></asp:PlaceHolder>
        <asp:GridView ID="grvListSolicitudID" runat="server" AutoGenerateColumns="false" OnRowCommand="grvListSolicitudID_RowCommand">
            <Columns>
                <asp:BoundField DataField="Id_Solicitud" HeaderText="Solicitud" />
                <asp:BoundField DataField="Pasajero" HeaderText="Pasajero" />
                <asp:BoundField DataField="Aliado" HeaderText="Aliado" />
                <asp:BoundField DataField="FechaServicio" HeaderText="Fecha servicio" />
                <asp:BoundField DataField="Estatus" HeaderText="Estatus" />
                <asp:ButtonField CommandName="verSolicitud" Text="Ver" />
            </Columns>
        </asp:GridView>
        <uc:ctr_footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
