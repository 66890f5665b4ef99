' Lists service requests for a logged-in user and lets them open one. On the first load it fills a
' grid from the request object, or shows an alert in a placeholder when nothing comes back. When a
' row's "verSolicitud" command fires, it reads that row's id and redirects to the detail page with
' the id in the query string.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Public Class list_solicitud
    Inherits System.Web.UI.Page

    Dim objRequest As New request
    Dim objFnt As New funciones

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing session flag also fails this check, so the user is sent to login.
        If Session("_ses_UserLogin") <> True Then Response.Redirect("~/account/login.aspx")
        If IsPostBack = False Then
            CargaVariables()
        End If
    End Sub
    Sub CargaVariables()
        Cargar_Solicitudes()
    End Sub

    Sub FillAlerts(ByVal intTipoAlert As Integer, ByVal strMensaje As String, Optional ByVal intModulo As Integer = 0)
        Dim litAlert As New Literal
        litAlert.Text = objFnt.Alerts(intTipoAlert, strMensaje)
        Me.plhAlertListSolctdID.Controls.Add(litAlert)
        Me.plhAlertListSolctdID.Visible = True
    End Sub

    Sub Cargar_Solicitudes()
        Dim dtListaSolicitudes As DataTable = Nothing
        dtListaSolicitudes = objRequest.Listar_SolicitudesServicios(0, 1, 0, 0)
        ' Nothing means the load failed (alert type 1), and an empty table gives the milder type 2
        ' notice.
        If (dtListaSolicitudes IsNot Nothing) Then
            If dtListaSolicitudes.Rows.Count > 0 Then
                grvListSolicitudID.DataSource = dtListaSolicitudes
                grvListSolicitudID.DataBind()
                grvListSolicitudID.UseAccessibleHeader = True
                ' This is set after DataBind, so the header row is emitted inside thead.
                grvListSolicitudID.HeaderRow.TableSection = TableRowSection.TableHeader
            Else
                FillAlerts(2, "No se encontraron solicitudes cargadas.")
            End If
        Else
            FillAlerts(1, "Hubo un problema al cargar las solicitudes. Contacta al administrador del sistema.")
        End If
    End Sub

    Protected Sub grvListSolicitudID_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs)
        Dim intIndex As Integer = 0
        Dim intIdSolicitud As Integer = 0
        If e.CommandName = "verSolicitud" Then
            intIndex = System.Convert.ToInt32(e.CommandArgument)
            ' The id is read from the first cell's text, so column 0 must show it, and CInt throws
            ' on non-numeric text.
            intIdSolicitud = CInt(grvListSolicitudID.Rows(intIndex).Cells(0).Text)
            If intIdSolicitud > 0 Then
                Response.Redirect("~/mod/servicios/salonvip/detalle_solicitud.aspx?is=" & intIdSolicitud)
            End If
            ' Response.Redirect ends the response, so this reload only runs when the id is zero or
            ' negative.
            Cargar_Solicitudes()
        End If
    End Sub

End Class
