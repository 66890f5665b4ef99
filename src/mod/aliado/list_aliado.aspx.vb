' Lists every aliado in a grid for logged-in sessions and opens the detail page for a chosen row.
' On the first load, Cargar_Aliados binds the result of objRequest.ListarAliados to the grid. It
' shows alert type 2 when there are no rows and type 1 when the call returns Nothing. The
' "verAliado" row command takes the id from the clicked row's first cell and redirects to
' detalle.aspx with it as "ia", the key that page reads.
Imports System.Web.UI.WebControls

Public Class list_aliado
    Inherits System.Web.UI.Page

    Dim objRequest As New request
    Dim objFnt As New funciones
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("_ses_UserLogin") = True Then
            If IsPostBack Then
            Else
                Carga_Variables()
            End If
        Else
            Response.Redirect("~/account/login.aspx")
        End If
    End Sub
    Public Sub Carga_Variables()
        Cargar_Aliados()
    End Sub
    Public Sub FillAlerts(ByVal intTipoAlert As Integer, ByVal strMensaje As String, Optional ByVal intModulo As Integer = 0)
        Dim alert = New Literal
        alert.Text = objFnt.Alerts(intTipoAlert, strMensaje)
        plhAlertListAldoID.Controls.Add(alert)
        plhAlertListAldoID.Visible = True
    End Sub
    '***LOAD ALIADO
    Public Sub Cargar_Aliados()
        Dim dtListaAliados As DataTable = Nothing
        dtListaAliados = objRequest.ListarAliados(True, 0, False, 0)
        If dtListaAliados IsNot Nothing Then
            If dtListaAliados.Rows.Count > 0 Then
                grvLstAliadosID.DataSource = dtListaAliados
                grvLstAliadosID.DataBind()
                grvLstAliadosID.UseAccessibleHeader = True
                ' HeaderRow exists only after DataBind has produced rows, so this must follow the
                ' bind; TableHeader makes the header render inside a thead element.
                grvLstAliadosID.HeaderRow.TableSection = TableRowSection.TableHeader
            Else
                FillAlerts(2, "No se encontraron registros cargados.")
            End If
        Else
            FillAlerts(1, "Hubo un problema al cargar los registros. Contacta al administrador del sistema.")
        End If
    End Sub
    Protected Sub grvLstAliadosID_RowCommand(sender As Object, e As GridViewCommandEventArgs)
        Dim index As Integer = 0
        Dim intIdAliado As Integer = 0
        If (e.CommandName = "verAliado") Then
            ' CommandArgument is used as the row's index within the grid's current Rows.
            index = Convert.ToInt32(e.CommandArgument)
            ' The first cell's text must be the numeric id; CInt throws on any other text.
            intIdAliado = CInt(grvLstAliadosID.Rows(index).Cells(0).Text)
            If intIdAliado > 0 Then
                ' Response.Redirect with one argument ends the response, so the reload below runs
                ' only when the id is not positive.
                Response.Redirect("~/mod/aliado/detalle.aspx?ia=" & CStr(intIdAliado))
            End If
            Cargar_Aliados()
        End If
    End Sub
End Class
