<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="detalle_servicio.aspx.vb" Inherits="VipLoungeAdm.detalle_servicio" %>
<%@ Register Src="~/ctr/ctr_header.ascx" TagPrefix="uc" TagName="ctr_header" %>
<%@ Register Src="~/ctr/ctr_footer.ascx" TagPrefix="uc" TagName="ctr_footer" %>

<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>Detalle del servicio - Salón VIP</title>
</head>
<body>
    <form id="form1" runat="server">
        <uc:ctr_header ID="ctr_headerID" runat="server" />
        <h1>Detalle del servicio</h1>
        <asp:PlaceHolder ID="plhAlertDetlID" runat="server" Visible="false"></asp:PlaceHolder>
        <dl>
            <dt>Solicitud</dt><dd><span id="lbl_idSolctdID" runat="server"></span></dd>
            <dt>Servicio</dt><dd><span id="lbl_nameServicio" runat="server"></span></dd>
            <dt>Aliado</dt><dd><span id="lbl_aliadoRegID" runat="server"></span></dd>
            <dt>Proveedor</dt><dd><span id="lbl_provServicioID" runat="server"></span></dd>
            <dt>Fecha de solicitud</dt><dd><span id="lbl_fecSolicitudID" runat="server"></span></dd>
            <dt>Fecha de servicio</dt><dd><span id="lbl_fecServicioID" runat="server"></span></dd>
            <dt>Hora</dt><dd><span id="lbl_horaLlegadaServID" runat="server"></span></dd>
            <dt>Pasajeros</dt><dd><span id="lbl_cantPaxID" runat="server"></span></dd>
            <dt>Estatus</dt><dd><span id="lbl_statusServID" runat="server"></span></dd>
            <dt>Estatus de uso</dt><dd><span id="lbl_statusUsoId" runat="server"></span></dd>
            <dt>Servicio de llegada</dt><dd><span id="lbl_servLlegadaID" runat="server"></span></dd>
            <dt>Servicio de salida</dt><dd><span id="lbl_servSalidaID" runat="server"></span></dd>
            <dt>Código de validación</dt><dd><span id="lbl_codValdUsoID" runat="server"></span></dd>
            <dt>Fecha del vuelo</dt><dd><span id="lbl_fecVueloID" runat="server"></span></dd>
            <dt>Hora de salida</dt><dd><span id="lbl_horaSalidaVueloID" runat="server"></span></dd>
            <dt>Hora de llegada</dt><dd><span id="lbl_horaLlegadaVueloID" runat="server"></span></dd>
            <dt>Origen</dt><dd><span id="lbl_origenVueloID" runat="server"></span></dd>
            <dt>Destino</dt><dd><span id="lbl_destinoVueloID" runat="server"></span></dd>
            <dt>Aerolínea</dt><dd><span id="lbl_laVueloID" runat="server"></span></dd>
            <dt>Vuelo</dt><dd><span id="lbl_nroVueloID" runat="server"></span></dd>
        </dl>
        <h2>Pasajeros</h2>
        <asp:PlaceHolder ID="plhPaxID" runat="server"></asp:PlaceHolder>
        <div id="dv_AnularsolctdID" runat="server">
            <label for="inpHoraAsistConfID">Hora de asistencia</label> <input type="text" id="inpHoraAsistConfID" runat="server" /><br />
            <button type="submit" id="btnConfirmarID" runat="server">Confirmar asistencia</button>
            <button type="submit" id="btnConfUsadoID" runat="server">Confirmar uso</button>
        </div>
        <a id="lnkVolverSolctdID" runat="server">Volver</a>
        <uc:ctr_footer ID="ctrFooterID" runat="server" />
    </form>
</body>
</html>
