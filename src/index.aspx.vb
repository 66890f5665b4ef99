' Serves the main page only to sessions whose _ses_UserLogin flag is True and redirects every
' other request to the login page. On the first load, and not on postbacks, it fills three grids
' from ListarAliados, ListarProveedor and Listar_SolicitudesServicios, calling each of them with
' fixed arguments.
Imports System.Web.Services
Imports Newtonsoft.Json
Imports System.Web.Script.Serialization
Imports System.Web.Script.Services
Imports System.Web
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.Common

Public Class index
    Inherits System.Web.UI.Page

    Dim objRequest As New request
    Dim objFnt As New funciones

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A session that never logged in holds Nothing under this key, which does not compare
        ' equal to True, so it is redirected. A session whose last attempt failed holds False and
        ' is also redirected. Exit Sub keeps the rest of Page_Load from running.
        If Session("_ses_UserLogin") = True Then
        Else
            Response.Redirect("~/account/login.aspx")
            Exit Sub
        End If

        If IsPostBack Then
            Exit Sub
        End If

        Carga_Variables()
    End Sub

    Sub Carga_Variables()
        Cargar_Aliados()
        Cargar_Proveedores()
        Cargar_Solicitudes()
    End Sub

    ''' <summary>
    ''' Binds only a table that exists and has rows, because HeaderRow is read after DataBind to
    ''' render the header in a thead section, and a grid bound to no rows may have no header row. On
    ''' Nothing or an empty table the grid stays unbound.
    ''' </summary>
    Sub Cargar_Aliados()
        Dim dt As DataTable = Nothing
        dt = objRequest.ListarAliados(True, 0, False, 0)

        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                grvLstAliadosID.DataSource = dt
                grvLstAliadosID.DataBind()
                grvLstAliadosID.UseAccessibleHeader = True
                grvLstAliadosID.HeaderRow.TableSection = TableRowSection.TableHeader
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Same guard as Cargar_Aliados: the provider grid is bound and given a thead header only when
    ''' the table is non-empty.
    ''' </summary>
    Sub Cargar_Proveedores()
        Dim dt As DataTable = Nothing
        dt = objRequest.ListarProveedor(True, False, 0)

        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                grvLstProvID.DataSource = dt
                grvLstProvID.DataBind()
                grvLstProvID.UseAccessibleHeader = True
                grvLstProvID.HeaderRow.TableSection = TableRowSection.TableHeader
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Same guard again for the request grid, which is bound from Listar_SolicitudesServicios
    ''' called with 0, 1, 0, 0.
    ''' </summary>
    Sub Cargar_Solicitudes()
        Dim dt As DataTable = Nothing
        dt = objRequest.Listar_SolicitudesServicios(0, 1, 0, 0)

        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                grvListSolicitudID.DataSource = dt
                grvListSolicitudID.DataBind()
                grvListSolicitudID.UseAccessibleHeader = True
                grvListSolicitudID.HeaderRow.TableSection = TableRowSection.TableHeader
            Else

            End If
        Else

        End If
    End Sub

    Protected Sub grvLstAliadosID_RowCommand(sender As Object, e As GridViewCommandEventArgs)

    End Sub

    Protected Sub grvLstProvID_RowCommand(sender As Object, e As GridViewCommandEventArgs)

    End Sub

    Protected Sub grvListSolicitudID_RowCommand(sender As Object, e As GridViewCommandEventArgs)

    End Sub
End Class
