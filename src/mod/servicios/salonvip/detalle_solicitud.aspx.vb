Imports System.Web.Services
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Text

''' <summary>
''' Shows the full detail of one VIP lounge service request, identified by the "is" query-string
''' value, and lets the user cancel it. On first load, Carga_Variables calls Cargar_Detalle, which
''' fills the header labels from the first row of the request data and builds one passenger card per
''' returned row. The cancel button updates the request, re-reads it to build and send an HTML
''' notice to the passenger's email, shows an alert, and then reloads the detail. Both button
''' handlers end by reloading the detail, because Page_Load fills nothing on postbacks.
''' </summary>
Public Class detalle_solicitud
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shared by the detail load and the cancel handler for both the data query and the email send.
    ''' </summary>
    Dim objRequest As New request
    Dim objFnt As New funciones

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The login check runs on every request, postbacks included, before any data is read.
        If Session("_ses_UserLogin") <> True Then Response.Redirect("~/account/login.aspx")
        ' Postbacks skip loading, so each server-click handler calls Carga_Variables itself to
        ' redraw the page.
        If Page.IsPostBack = False Then
            Carga_Variables()
        End If
    End Sub

    Sub Carga_Variables()
        Cargar_Detalle()
    End Sub

    'FUNCIONES AUXILIARES
    Sub FillAlerts(intTipoAlert As Integer, strMensaje As String, Optional intModulo As Integer = 0)
        'Llamada para función de Alert en Clases
        Me.plhAlertDetlID.Controls.Add(New Literal() With {.Text = objFnt.Alerts(intTipoAlert, strMensaje)})
        ' The placeholder is shown only once an alert has been added to it.
        Me.plhAlertDetlID.Visible = True
    End Sub

    Sub Cargar_Detalle()
        Dim _IdRequest As String = Nothing
        Dim dtSolctdServ As DataTable = Nothing

        Dim sbFill As New StringBuilder()

        Dim strNomPax As String = Nothing
        Dim strEmail As String = Nothing
        Dim strTelf As String = Nothing
        Dim strCelular As String = Nothing

        ' The request id comes only from the "is" query-string parameter.
        _IdRequest = Request.QueryString("is").ToString()
        ' The cancel handler uses the same call with the same fixed arguments 1, 0, 0, so both
        ' read the same columns by position.
        dtSolctdServ = objRequest.Listar_SolicitudesServicios(_IdRequest, 1, 0, 0)
        If Not dtSolctdServ Is Nothing Then
            If dtSolctdServ.Rows.Count > 0 Then
                ' When column 8 holds "3", the cancel section is hidden, so that request cannot be
                ' cancelled again from this page.
                If dtSolctdServ.Rows(0)(8).ToString = "3" Then
                    dv_AnularsolctdID.Visible = False
                End If

                ' Header values come only from the first row and are read by column position, so
                ' the column order of the result is a rule this code relies on.
                lbl_idSolctdID.InnerText = dtSolctdServ.Rows(0)(0).ToString()
                lbl_nameServicio.InnerText = dtSolctdServ.Rows(0)(12).ToString()
                lbl_aliadoRegID.InnerText = dtSolctdServ.Rows(0)(13).ToString()
                lbl_provServicioID.InnerText = dtSolctdServ.Rows(0)(26).ToString()
                lbl_fecSolicitudID.InnerText = dtSolctdServ.Rows(0)(5).ToString()
                lbl_fecServicioID.InnerText = dtSolctdServ.Rows(0)(6).ToString()
                lbl_horaLlegadaServID.InnerText = dtSolctdServ.Rows(0)(7).ToString()
                lbl_cantPaxID.InnerText = dtSolctdServ.Rows(0)(15).ToString()
                lbl_statusServID.InnerText = dtSolctdServ.Rows(0)(14).ToString()
                ' IIf needs a Boolean, so the column text is converted first: for example "True"
                ' gives "SI" and "False" gives "NO".
                lbl_servLlegadaID.InnerText = IIf(dtSolctdServ.Rows(0)(21).ToString(), "SI", "NO")
                lbl_servSalidaID.InnerText = IIf(dtSolctdServ.Rows(0)(22).ToString(), "SI", "NO")
                lbl_fecVueloID.InnerText = dtSolctdServ.Rows(0)(27).ToString()
                lbl_horaSalidaVueloID.InnerText = dtSolctdServ.Rows(0)(31).ToString()
                lbl_horaLlegadaVueloID.InnerText = dtSolctdServ.Rows(0)(32).ToString()
                lbl_origenVueloID.InnerText = dtSolctdServ.Rows(0)(29).ToString()
                lbl_destinoVueloID.InnerText = dtSolctdServ.Rows(0)(30).ToString()
                lbl_laVueloID.InnerText = dtSolctdServ.Rows(0)(34).ToString()
                lbl_nroVueloID.InnerText = dtSolctdServ.Rows(0)(33).ToString()

                ' Each row yields one passenger card. Every value is HTML-encoded before it is
                ' concatenated into the markup, so passenger data cannot inject tags.
                For Each row As DataRow In dtSolctdServ.Rows
                    strNomPax = Server.HtmlEncode(row(37).ToString())
                    strEmail = Server.HtmlEncode(row(42).ToString())
                    strTelf = Server.HtmlEncode(row(41).ToString())
                    strCelular = Server.HtmlEncode(row(40).ToString())

                    sbFill.Append("<div class='icon-box style7 border-bottom'><i class='soap-icon-user yellow-bg'></i><div class='description'><h4 class='box-title'><a href='#'>" + strNomPax + "</a></h4><div class='second-row'><div class='time'><div class='take-off col-sm-4' style='border-right: 1px solid #f5f5f5;display: inline-table'><div><span class='skin-color'>Correo</span><br>" + strEmail + "</div></div><div class='take-off col-sm-4' style='border-right: 1px solid #f5f5f5;display: inline-table'><div><span class='skin-color'>Teléfono</span><br>" + strTelf + "</div></div><div class='take-off col-sm-4' style='border-right: 1px solid #f5f5f5;display: inline-table'><div><span class='skin-color'>Celular</span><br>" + strCelular + "</div></div></div></div></div></div>")
                Next
                ' All the cards go into a single Literal. When there are no rows, this code is
                ' never reached.
                Me.plhPaxID.Controls.Add(New Literal() With {.Text = sbFill.ToString()})

            End If
        End If
    End Sub

    'Anulacion de Solicitud
    Private Sub btnAnulaSolctdID_ServerClick(sender As Object, e As EventArgs) Handles btnAnulaSolctdID.ServerClick
        Dim _idReq As String = Nothing
        Dim _usrID As String = Nothing
        Dim _idResponse = -1

        Dim _motivoAnula As String = Nothing
        Dim dtSolcitud As DataTable = Nothing, strFSServ As String = Nothing, strNomPax As String = Nothing, strEmailPax As String = Nothing
        Dim intUpdSolcitud As Integer = 0
        Dim strHtmlMsg As String = Nothing, strFoot As String = Nothing, strMsg As String = Nothing, strBody As String = Nothing
        Dim strSender As String = Nothing, strCC As String = Nothing, strSubject As String = Nothing

        ' The "is" value is also echoed in the email, HTML-encoded there.
        _idReq = Request.QueryString("is")
        _usrID = Session("_ses_UserId").ToString()
        _motivoAnula = Me.inpMotivoAnulaID.Value
        ' The True argument and the user-entered reason go to the update, along with the logged-in
        ' user's id. A return of 0 is the only result treated as success.
        intUpdSolcitud = objRequest.Actualizar_Solicitud_SV(_idReq, _usrID, True, _motivoAnula)
        If intUpdSolcitud = 0 Then
            ' The request is re-read after the update to get the service date and the first row's
            ' passenger name and email. If it returns no rows, these stay Nothing and the mail is
            ' built with empty values.
            dtSolcitud = objRequest.Listar_SolicitudesServicios(_idReq, 1, 0, 0)
            If Not dtSolcitud Is Nothing Then
                If dtSolcitud.Rows.Count > 0 Then
                    strFSServ = dtSolcitud.Rows(0)(6).ToString()
                    strNomPax = dtSolcitud.Rows(0)(37).ToString()
                    strEmailPax = dtSolcitud.Rows(0)(42).ToString()
                End If
            End If
            ' The email body is header, then message, then footer, joined further down.
            strHtmlMsg = "<html><body><header><img src='https://media.example/logo.webp'/></header><p style='text-align:justify; background:white'><b><span style='font-size: 12pt; font-family: 'Arial', 'sans-serif', serif, 'EmojiFont';'>Estimado usuario,</span></b></p> <br />"
            strFoot = "<br /><br /><p><span style='font-size: 12pt; font-family: 'Arial', 'sans-serif', serif, 'EmojiFont';'>Atentamente,</span></p><p><span style='font-size: 12pt; font-family: 'Arial', 'sans-serif', serif, 'EmojiFont';'>Equipo Salón Vip.</span></p></body></html>"
            strSubject = "Sistema de Gestión SalónVip - Anulación de solicitud - PRUEBA"
            ' Each value from the request or the user is HTML-encoded. The cancellation date uses
            ' "dd/M/yyyy", so day 5 of month 3 gives "05/3/" followed by the year.
            strMsg = "<p><span style='font-size: 12pt; font-family: 'Arial', 'sans-serif', serif, 'EmojiFont';'>Su solicitud ha sido Anulada. A continuación se muestra el detalle de la solicitud:</span></p><br /><p><span style='font-size: 14pt; font-family: 'Arial', 'sans-serif', serif, 'EmojiFon';'>#Servicio: " + Server.HtmlEncode(_idReq) + "</span> </p><p><span style='font-size: 14pt; font-family: 'Arial', 'sans-serif', serif, 'EmojiFon';'>Fecha Anulación: " + DateTime.Today.ToString("dd/M/yyyy") + "</span> </p><p><span style='font-size: 14pt; font-family: 'Arial', 'sans-serif', serif, 'EmojiFon';'>Fecha Servicio: " + Server.HtmlEncode(strFSServ) + "</span> </p><p><span style='font-size: 14pt; font-family: 'Arial', 'sans-serif', serif, 'EmojiFon';'>Motivo: " + Server.HtmlEncode(_motivoAnula) + "</span> </p><br /><br /><h3>Pasajero(s):</h3><br /><p><span style='font-size: 14pt; font-family: 'Arial', 'sans-serif', serif, 'EmojiFon';'>Nombre: " + Server.HtmlEncode(strNomPax) + "</span> </p><p><span style='font-size: 14pt; font-family: 'Arial', 'sans-serif', serif, 'EmojiFon';'>Email: " + Server.HtmlEncode(strEmailPax) + "</span> </p>"
            strBody = strHtmlMsg + strMsg + strFoot
            ' Sender and CC are still Nothing here. The returned code is stored, but the success
            ' alert below is shown whatever it is.
            _idResponse = objRequest.EnviarCorreo(strSender, strEmailPax, strCC, strBody, strSubject)

            FillAlerts(4, "Solicitud anulada correctamente.")
        Else
            FillAlerts(1, "Hubo un error al anular la solicitud. Por favor contacte al administrador del sistema.")
        End If
        ' Reloading after the update lets the labels show the new status and re-applies the column
        ' 8 check on the cancel section.
        Carga_Variables()
    End Sub

    ''' <summary>
    ''' The back link only redraws the detail, which is needed because postbacks skip loading in
    ''' Page_Load.
    ''' </summary>
    Private Sub lnkVolverSolctdID_ServerClick(sender As Object, e As EventArgs) Handles lnkVolverSolctdID.ServerClick
        Carga_Variables()
    End Sub
End Class
