<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="list_aliado.aspx.vb" Inherits="VipLoungeAdm.list_aliado" %>
<%@ Register Src="~/ctr/ctr_header.ascx" TagPrefix="uc" TagName="ctr_header" %>
<%@ Register Src="~/ctr/ctr_footer.ascx" TagPrefix="uc" TagName="ctr_footer" %>

<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Aliados - Salón VIP</title>
</head>
<body>
    <form id="form1" runat="server">
        <uc:ctr_header ID="ctr_headerID" runat="server" />
        <h1>Aliados</h1>
        <asp:PlaceHolder ID="plhAlertListAldoID" runat="server" Visible="false"></asp:PlaceHolder>
        <asp:GridView ID="grvLstAliadosID" runat="server" AutoGenerateColumns="false" OnRowCommand="grvLstAliadosID_RowCommand">
            <Columns>
                <asp:BoundField DataField="id_aliado" HeaderText="Id" />
                <asp:BoundField DataField="Nombre" HeaderText="Nombre" />
                <asp:BoundField DataField="RazonSocial" HeaderText="Razón social" />
                <asp:BoundField DataField="Rif" HeaderText="RIF" />
                <asp:BoundField DataField="TipoAliado" HeaderText="Tipo" />
                <asp:BoundField DataField="Email1" HeaderText="Correo" />
                <asp:ButtonField CommandName="verAliado" Text="Ver" />
            </Columns>
        </asp:GridView>
        <uc:ctr_footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
