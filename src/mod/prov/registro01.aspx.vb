Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class registro1
    Inherits System.Web.UI.Page

    Dim objRequest As New request()
    Dim objFnt As New funciones()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Redirect ends the request, so nothing below runs for a user whose session flag is not
        ' True.
        If Session("_ses_UserLogin") <> True Then Response.Redirect("~/account/login.aspx")
        If IsPostBack Then
        Else
            ' The ally list is filled only once; later postbacks, such as a selection change, keep
            ' its items through view state.
            Carga_Variables()
        End If
    End Sub

    Public Sub Carga_Variables()
        Listar_Aliado()
    End Sub

    Public Sub FillAlerts(ByVal intTipoAlert As Integer, ByVal strMensaje As String, Optional ByVal intModulo As Integer = 0)
        Dim plhAlertCollectionID As ControlCollection = plhAlert_regProvID.Controls
        Dim ltAlertID As New Literal()
        ltAlertID.Text = objFnt.Alerts(intTipoAlert, strMensaje)
        plhAlertCollectionID.Add(ltAlertID)
        plhAlert_regProvID.Visible = True
    End Sub

    Public Sub Listar_Aliado()
        Dim dtListadoAliado As DataTable = Nothing
        dtListadoAliado = objRequest.ListarAliados(True, 0, False, 0)
        If dtListadoAliado IsNot Nothing Then

            If dtListadoAliado.Rows.Count > 0 Then

                ' Clearing first keeps repeated calls from appending a second copy of the items.
                lstAliadoID.Items.Clear()

                lstAliadoID.DataSource = dtListadoAliado
                lstAliadoID.DataValueField = "id_aliado"
                lstAliadoID.DataTextField = "Nombre"
                lstAliadoID.DataBind()

                ' The prompt is inserted after binding at index 0; its value equals its text,
                ' which is not numeric, so Info_Aliado ignores it.
                lstAliadoID.Items.Insert(0, "Seleccione si es un aliado existente.")
            Else
                ' An empty table leaves only this error item; a Nothing table leaves the list
                ' untouched.
                lstAliadoID.Items.Insert(0, "Error...No se genero el listado")
            End If
        End If


    End Sub

    Public Sub Info_Aliado()
        Dim intAliadoID As Integer = 0
        Dim stProvNombre As String = Nothing
        Dim strProvRazonSocial As String = Nothing
        Dim stProvRif As String = Nothing

        Dim stProvCorreo1 As String = Nothing
        Dim stProvCorreo2 As String = Nothing

        Dim stProvDireccion As String = Nothing

        Dim stProvTlfno1 As String = Nothing
        Dim stProvTlfno2 As String = Nothing

        Dim dtListadoAliado As DataTable = Nothing


        ' Skips the prompt and error items: a selected "7" passes both checks and loads ally 7,
        ' while the prompt text fails IsNumeric and "0" fails the next test.
        If IsNumeric(lstAliadoID.SelectedValue) Then
            If CDbl(lstAliadoID.SelectedValue) > 0 Then

                intAliadoID = CInt(lstAliadoID.SelectedValue)
                dtListadoAliado = objRequest.ListarAliados(False, 0, False, intAliadoID)

                ' When no row comes back, the form fields keep whatever they already held.
                If dtListadoAliado IsNot Nothing AndAlso dtListadoAliado.Rows.Count > 0 Then

                    ' Columns are read by position (1, 2, 3, 5, 6, 7, 12 and 13), so the query's
                    ' column order must stay fixed for each value to reach its field.
                    stProvNombre = dtListadoAliado.Rows(0).Item(1).ToString
                    strProvRazonSocial = dtListadoAliado.Rows(0).Item(2).ToString

                    stProvRif = dtListadoAliado.Rows(0).Item(3).ToString

                    stProvCorreo1 = dtListadoAliado.Rows(0).Item(6).ToString
                    stProvCorreo2 = dtListadoAliado.Rows(0).Item(7).ToString

                    stProvTlfno1 = dtListadoAliado.Rows(0).Item(12).ToString
                    stProvTlfno2 = dtListadoAliado.Rows(0).Item(13).ToString

                    stProvDireccion = dtListadoAliado.Rows(0).Item(5).ToString

                    ' Copying into the inputs lets the user edit the ally's data before the
                    ' register button submits it.
                    inpProvNombreID.Value = stProvNombre
                    inpProvRznScialID.Value = strProvRazonSocial
                    inpProvRifID.Value = stProvRif
                    inpProvEmail1ID.Value = stProvCorreo1
                    inpProvEmail2ID.Value = stProvCorreo2
                    inpProvDireccionID.Value = stProvDireccion
                    inpProvTlfno1ID.Value = stProvTlfno1
                    inpProvTlfno2ID.Value = stProvTlfno2

                End If

            End If

        End If

    End Sub

    Private Sub lstAliadoID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstAliadoID.SelectedIndexChanged

        Info_Aliado()

    End Sub

    ''' <summary>
    ''' Whatever the inputs hold at click time is sent, whether typed by hand or filled from an ally
    ''' selection.
    ''' </summary>
    Private Sub btnRegProvID_ServerClick(sender As Object, e As EventArgs) Handles btnRegProvID.ServerClick

        Dim result As Integer = objRequest.Registrar_Proveedor(inpProvNombreID.Value, inpProvRznScialID.Value, lstProvTipoRifID.SelectedValue, inpProvRifID.Value, inpProvEmail1ID.Value, inpProvEmail2ID.Value, inpProvTlfno1ID.Value, inpProvTlfno2ID.Value, inpProvDireccionID.Value)

        ' Only a result of 0 counts as success; any other value shows the error alert.
        If result = 0 Then
            Me.FillAlerts(4, "Proveedor agregado correctamente")
        Else
            Me.FillAlerts(1, "Error agregando al proveedor. Contacte al administrador de la aplicación.")
        End If
    End Sub

End Class
