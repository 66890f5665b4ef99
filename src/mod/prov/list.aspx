<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="list.aspx.vb" Inherits="VipLoungeAdm.list_proveedor" %>
<%@ Register Src="~/ctr/ctr_header.ascx" TagPrefix="uc" TagName="ctr_header" %>
<%@ Register Src="~/ctr/ctr_footer.ascx" TagPrefix="uc" TagName="ctr_footer" %>

<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Proveedores - Salón VIP</title>
</head>
<body>
    <form id="form1" runat="server">
        <uc:ctr_header ID="ctr_headerID" runat="server" />
        <h1>Proveedores</h1>
        <asp:PlaceHolder ID="plhAlertListProvID" runat="server" Visible="false"></asp:PlaceHolder>
        <asp:GridView ID="grvLstProvID" runat="server" AutoGenerateColumns="false" OnRowCommand="grvLstProvID_RowCommand">
            <Columns>
                <asp:BoundField DataField="Id_Proveedor" HeaderText="Id" />
                <asp:BoundField DataField="Nombre" HeaderText="Nombre" />
                <asp:BoundField DataField="RazonSocial" HeaderText="Razón social" />
                <asp:BoundField DataField="Rif" HeaderText="RIF" />
                <asp:BoundField DataField="Email1" HeaderText="Correo" />
                <asp:ButtonField CommandName="verProveedor" Text="Ver" />
            </Columns>
        </asp:GridView>
        <uc:ctr_footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
