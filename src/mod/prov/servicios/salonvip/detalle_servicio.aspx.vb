Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' Shows the details and passenger list of one service request, picked by the "is" query string
''' value, and lets the user set its VIP lounge use status to 2 or 3.
''' </summary>
Public Class detalle_servicio
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared by the initial load and both button handlers to list the request and update its
    ''' status.
    ''' </summary>
    Dim objRequest As New request
    Dim objFnt As New funciones

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The login check runs on every request, postbacks included, so a user without a login
        ' never reaches a button handler.
        If Session("_ses_UserLogin") <> True Then Response.Redirect("~/account/login.aspx")
        ' Postbacks skip loading here because each button handler calls Carga_Variables itself
        ' after its update.
        If IsPostBack Then Return
        Carga_Variables()
    End Sub

    Sub Carga_Variables()
        ' Prefills the input with the current time of day in 24-hour form, for example 14:05.
        inpHoraAsistConfID.Value = TimeOfDay.ToString("HH:mm")
        Cargar_Detalle()
    End Sub

    ''' <summary>
    ''' Turns an alert type and message into markup through objFnt.Alerts and appends it to the
    ''' placeholder. The handlers pass 4 on success and 1 on error, and calls made in the same
    ''' request stack up.
    ''' </summary>
    Public Sub FillAlerts(intTipoAlert As Integer, strMensaje As String, Optional intModulo As Integer = 0)
        Dim alrt As New Literal()
        alrt.Text = objFnt.Alerts(intTipoAlert, strMensaje)
        plhAlertDetlID.Controls.Add(alrt)

        plhAlertDetlID.Visible = True

    End Sub

    Sub Cargar_Detalle()

        Dim Id_solicitud As String = Nothing
        Dim tablaPax As DataTable = Nothing
        Dim nomPx As String = Nothing : Dim emailPx As String = Nothing : Dim phoneHomPx As String = Nothing : Dim phoneCellPx As String = Nothing
        Dim PaxHTML As New System.Text.StringBuilder

        Id_solicitud = Request.QueryString("is").ToString

        ' Only the request id filter is given; the other three filters are passed as zero.
        tablaPax = objRequest.Listar_SolicitudesServicios(0, 0, 0, Id_solicitud)
        If Not tablaPax Is Nothing Then
            If tablaPax.Rows.Count > 0 Then

                ' The cancel section is hidden when column 8 of the first row reads "3".
                If tablaPax.Rows(0)(8).ToString = "3" Then
                    dv_AnularsolctdID.Visible = False
                End If

                ' Every header label reads from the first row by column position, so these indexes
                ' must match the column order of the returned table.
                lbl_idSolctdID.InnerText = tablaPax.Rows(0)(0).ToString
                lbl_nameServicio.InnerText = tablaPax.Rows(0)(12).ToString
                lbl_aliadoRegID.InnerText = tablaPax.Rows(0)(13).ToString
                lbl_provServicioID.InnerText = tablaPax.Rows(0)(26).ToString
                lbl_fecSolicitudID.InnerText = tablaPax.Rows(0)(5).ToString
                lbl_fecServicioID.InnerText = tablaPax.Rows(0)(6).ToString
                lbl_horaLlegadaServID.InnerText = tablaPax.Rows(0)(7).ToString
                lbl_cantPaxID.InnerText = tablaPax.Rows(0)(15).ToString
                lbl_statusServID.InnerText = tablaPax.Rows(0)(14).ToString
                ' The column text is converted to a Boolean for IIf. A value of True shows SI and
                ' False shows NO.
                lbl_servLlegadaID.InnerText = IIf(tablaPax.Rows(0)(21).ToString, "SI", "NO")
                lbl_servSalidaID.InnerText = IIf(tablaPax.Rows(0)(22).ToString, "SI", "NO")

                lbl_fecVueloID.InnerText = tablaPax.Rows(0)(27).ToString
                lbl_horaSalidaVueloID.InnerText = tablaPax.Rows(0)(31).ToString
                lbl_horaLlegadaVueloID.InnerText = tablaPax.Rows(0)(32).ToString
                lbl_origenVueloID.InnerText = tablaPax.Rows(0)(29).ToString
                lbl_destinoVueloID.InnerText = tablaPax.Rows(0)(30).ToString
                lbl_laVueloID.InnerText = tablaPax.Rows(0)(34).ToString
                lbl_nroVueloID.InnerText = tablaPax.Rows(0)(33).ToString
                lbl_statusUsoId.InnerText = tablaPax.Rows(0)(44).ToString
                lbl_codValdUsoID.InnerText = tablaPax.Rows(0)(46).ToString

                ' Each row adds one passenger box. Name, email and phone values are HTML-encoded
                ' because they are concatenated into raw markup, while the labels above are set
                ' through InnerText.
                For Each row As DataRow In tablaPax.Rows
                    nomPx = Server.HtmlEncode(row(37).ToString)
                    emailPx = Server.HtmlEncode(row(42).ToString)
                    phoneHomPx = Server.HtmlEncode(row(41).ToString)
                    phoneCellPx = Server.HtmlEncode(row(40).ToString)

                    PaxHTML.Append("<div class='icon-box style7 border-bottom'><i class='soap-icon-user yellow-bg'></i><div class='description'><h4 class='box-title'><a href='#'>" & nomPx & "</a></h4><div class='second-row'><div class='time'><div class='take-off col-sm-4' style='border-right: 1px solid #f5f5f5;display: inline-table'><div><span class='skin-color'>Correo</span><br>" & emailPx & "</div></div><div class='take-off col-sm-4' style='border-right: 1px solid #f5f5f5;display: inline-table'><div><span class='skin-color'>Teléfono</span><br>" & phoneHomPx & "</div></div><div class='take-off col-sm-4' style='border-right: 1px solid #f5f5f5;display: inline-table'><div><span class='skin-color'>Celular</span><br>" & phoneCellPx & "</div></div></div></div></div></div>")
                Next

                ' All passenger boxes go into the page as one Literal built from the
                ' StringBuilder.
                Dim paxT As New Literal
                paxT.Text = PaxHTML.ToString
                plhPaxID.Controls.Add(paxT)

            End If
        End If
    End Sub

    Private Sub btnConfirmarID_ServerClick(sender As Object, e As EventArgs) Handles btnConfirmarID.ServerClick
        Dim Id_solicitud As String = Nothing, UserId As String = Nothing

        Id_solicitud = Request.QueryString("is")
        UserId = Session("_ses_UserId").ToString

        ' Status code 2 is written. A return of 0 means success and any other value shows the
        ' error alert.
        Dim resp = objRequest.Actualizar_SalonVip_Uso(Id_solicitud, 2)

        If resp = 0 Then
            FillAlerts(4, "Solicitud actualizada correctamente.")
        Else
            FillAlerts(1, "Hubo un error al actualizar la solicitud. Por favor contacte al administrador del sistema.")
        End If

        ' Reloading after the update refreshes the labels with the new status, because Page_Load
        ' does not load on postback.
        Carga_Variables()

    End Sub

    Private Sub btnConfUsadoID_ServerClick(sender As Object, e As EventArgs) Handles btnConfUsadoID.ServerClick
        Dim Id_solicitud As String = Nothing, UserId As String = Nothing

        Id_solicitud = Request.QueryString("is")
        UserId = Session("_ses_UserId").ToString

        ' Same flow as the confirm button, but status code 3 is written.
        Dim resp = objRequest.Actualizar_SalonVip_Uso(Id_solicitud, 3)

        If resp = 0 Then
            FillAlerts(4, "Solicitud actualizada correctamente.")
        Else
            FillAlerts(1, "Hubo un error al actualizar la solicitud. Por favor contacte al administrador del sistema.")
        End If

        Carga_Variables()

    End Sub

End Class
