<%@ Control Language="vb" AutoEventWireup="false" CodeBehind="ctr_header.ascx.vb" Inherits="VipLoungeAdm.ctr_header" %>
<header>
    <nav>
        <a href="<%= ResolveUrl("~/index.aspx") %>">Inicio</a> |
        <a href="<%= ResolveUrl("~/mod/aliado/list_aliado.aspx") %>">Aliados</a> |
        <a href="<%= ResolveUrl("~/mod/aliado/Aliado_Registro.aspx") %>">Registrar aliado</a> |
        <a href="<%= ResolveUrl("~/mod/prov/list.aspx") %>">Proveedores</a> |
        <a href="<%= ResolveUrl("~/mod/prov/registro01.aspx") %>">Registrar proveedor</a> |
        <a href="<%= ResolveUrl("~/mod/servicios/salonvip/list_solicitud.aspx") %>">Solicitudes Salón VIP</a> |
        <a href="<%= ResolveUrl("~/mod/prov/servicios/salonvip/listado_servicios.aspx") %>">Servicios del proveedor</a>
    </nav>
</header>
