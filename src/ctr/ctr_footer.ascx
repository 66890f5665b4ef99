<%@ Control Language="vb" AutoEventWireup="false" CodeBehind="ctr_footer.ascx.vb" Inherits="VipLoungeAdm.ctr_footer" %>
<footer>
    <p>VipLoungeAdm - Sistema de Gestión Salón VIP</p>
</footer>
