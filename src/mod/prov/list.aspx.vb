Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class list_proveedor
    Inherits System.Web.UI.Page

    Dim objRequest As New request()
    Dim objFnt As New funciones()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any value other than True, including an unset flag, sends the user to the login page.
        If Session("_ses_UserLogin") = True Then
            ' Rows are bound only on the first request; postbacks keep them through view state,
            ' which the row command reads.
            If IsPostBack Then
            Else
                Carga_Variables()
            End If
        Else
            Response.Redirect("~/account/login.aspx")
        End If
    End Sub

    Public Sub Carga_Variables()
        Cargar_Proveedores()
    End Sub

    Public Sub FillAlerts(ByVal intTipoAlert As Integer, ByVal strMensaje As String, Optional ByVal intModulo As Integer = 0)
        ' Each call appends another literal, so several alerts in one request stack in call order.
        Dim plhAlertCollectionID As ControlCollection = plhAlertListProvID.Controls
        Dim ltAlertID As New Literal()
        ltAlertID.Text = objFnt.Alerts(intTipoAlert, strMensaje)
        plhAlertCollectionID.Add(ltAlertID)
        plhAlertListProvID.Visible = True
    End Sub

    Public Sub Cargar_Proveedores()
        Dim dtListadoProveedor As DataTable = Nothing
        dtListadoProveedor = objRequest.ListarProveedor(True, False, 0)
        If dtListadoProveedor IsNot Nothing Then
            If dtListadoProveedor.Rows.Count > 0 Then
                grvLstProvID.DataSource = dtListadoProveedor
                grvLstProvID.DataBind()

                ' HeaderRow exists only after DataBind; this makes the header render in a thead
                ' section.
                grvLstProvID.UseAccessibleHeader = True
                grvLstProvID.HeaderRow.TableSection = TableRowSection.TableHeader

            Else
                Me.FillAlerts(2, "No se encontraron registros cargados.")
            End If
        Else
            Me.FillAlerts(1, "Hubo un problema al cargar los registros. Contacta al administrador del sistema.")
        End If

    End Sub

    Protected Sub grvLstProvID_RowCommand(sender As Object, e As GridViewCommandEventArgs)
        Dim index As Integer = 0
        Dim intIdProveedor As Integer = 0

        If e.CommandName = "verProveedor" Then

            ' The argument is used as the clicked row's index, and that row's first cell must hold
            ' the numeric supplier id.
            index = Convert.ToInt32(e.CommandArgument)
            intIdProveedor = grvLstProvID.Rows(index).Cells(0).Text

            If intIdProveedor > 0 Then
                Response.Redirect("~/mod/prov/Detalle.aspx?ip=" & intIdProveedor)
            End If

            ' Response.Redirect ends the request, so this rebind is reached only when the id is
            ' zero or negative.
            Cargar_Proveedores()

        End If
    End Sub


End Class
