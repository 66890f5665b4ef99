' Lists service requests in a grid and sends the user to a request's detail page. After a session
' login check, first load fetches the requests through objRequest and binds them to the grid. An
' empty or Nothing result instead adds an alert to the placeholder. The "verSolicitud" row command
' takes the ID from the clicked row's first cell and redirects.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class list_serv
    Inherits System.Web.UI.Page

    Dim objRequest As New request
    Dim objFnt As New funciones

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The login check comes before the postback exit, so postbacks are checked too.
        If Session("_ses_UserLogin") <> True Then Response.Redirect("~/account/login.aspx")
        If IsPostBack Then
            Exit Sub
        End If
        Call CargaVariables()
    End Sub

    Sub CargaVariables()
        Call Cargar_Solicitudes()
    End Sub

    Sub FillAlerts(ByVal intTipoAlert As Integer, ByVal strMensaje As String, Optional ByVal intModulo As Integer = 0)
        Dim objControlCollection As ControlCollection = plhAlertListSolctdID.Controls
        Dim objLiteral As New Literal

        objLiteral.Text = objFnt.Alerts(intTipoAlert, strMensaje)
        objControlCollection.Add(objLiteral)
        plhAlertListSolctdID.Visible = True
    End Sub

    Sub Cargar_Solicitudes()
        Dim objTableSolicitud As DataTable = Nothing

        objTableSolicitud = objRequest.Listar_SolicitudesServicios(0, 1, 0, 0)
        If objTableSolicitud IsNot Nothing Then
            If objTableSolicitud.Rows.Count > 0 Then
                grvListSolicitudID.DataSource = objTableSolicitud
                grvListSolicitudID.DataBind()
                grvListSolicitudID.UseAccessibleHeader = True
                ' HeaderRow only exists after a DataBind with rows, so this line must follow the
                ' bind; it renders the header inside a thead.
                grvListSolicitudID.HeaderRow.TableSection = TableRowSection.TableHeader
            Else
                Call FillAlerts(2, "No se encontraron solicitudes cargadas.")
            End If
        Else
            ' A Nothing table is reported as a load failure, while an empty table gets the milder
            ' alert above.
            Call FillAlerts(1, "Hubo un problema al cargar las solicitudes. Contacta al administrador del sistema.")
        End If
    End Sub

    Protected Sub grvListSolicitudID_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs)
        Dim intIndex As Integer = 0, intSolicitudID As Integer = 0

        If e.CommandName = "verSolicitud" Then
            intIndex = Convert.ToInt32(e.CommandArgument)
            ' Assumes column 0 holds the numeric request ID; CInt throws on non-numeric text.
            intSolicitudID = CInt(grvListSolicitudID.Rows(intIndex).Cells(0).Text)
            If intSolicitudID > 0 Then
                Response.Redirect("~/mod/prov/servicios/salonvip/detalle_servicio.aspx?is=" & intSolicitudID)
            End If
            ' Reached only when the ID is not positive, because Redirect ends the response.
            Call Cargar_Solicitudes()
        End If
    End Sub
End Class
