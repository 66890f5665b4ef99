<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="index.aspx.vb" Inherits="VipLoungeAdm.index" %>
<%@ Register Src="~/ctr/ctr_header.ascx" TagPrefix="uc" TagName="ctr_header" %>
<%@ Register Src="~/ctr/ctr_footer.ascx" TagPrefix="uc" TagName="ctr_footer" %>

<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Inicio - Salón VIP</title>
</head>
<body>
    <form id="form1" runat="server">
        <uc:ctr_header ID="ctrHeaderID" runat="server" />
        <h2>Aliados</h2>
        <asp:GridView ID="grvLstAliadosID" runat="server" AutoGenerateColumns="false" OnRowCommand="grvLstAliadosID_RowCommand">
            <Columns>
                <asp:BoundField DataField="id_aliado" HeaderText="Id" />
                <asp:BoundField DataField="Nombre" HeaderText="Nombre" />
                <asp:BoundField DataField="Rif" HeaderText="RIF" />
                <asp:BoundField DataField="TipoAliado" HeaderText="Tipo" />
            </Columns>
        </asp:GridView>
        <h2>Proveedores</h2>
        <asp:GridView ID="grvLstProvID" runat="server" AutoGenerateColumns="false" OnRowCommand="grvLstProvID_RowCommand">
            <Columns>
                <asp:BoundField DataField="Id_Proveedor" HeaderText="Id" />
                <asp:BoundField DataField="Nombre" HeaderText="Nombre" />
                <asp:BoundField DataField="Rif" HeaderText="RIF" />
            </Columns>
        </asp:GridView>
        <h2>Solicitudes</h2>
        <asp:GridView ID="grvListSolicitudID" runat="server" AutoGenerateColumns="false" OnRowCommand="grvListSolicitudID_RowCommand">
            <Columns>
                <asp:BoundField DataField="Id_Solicitud" HeaderText="Solicitud" />
                <asp:BoundField DataField="Pasajero" HeaderText="Pasajero" />
                <asp:BoundField DataField="Servicio" HeaderText="Servicio" />
                <asp:BoundField DataField="FechaServicio" HeaderText="Fecha servicio" DataFormatString="{0:dd/MM/yyyy}" />
                <asp:BoundField DataField="Estatus" HeaderText="Estatus" />
            </Columns>
        </asp:GridView>
        <uc:ctr_footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
