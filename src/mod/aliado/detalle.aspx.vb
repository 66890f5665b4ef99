' Shows the details of one aliado, and only when the session is logged in; other sessions are sent
' to the login page. On the first load (not on postbacks), Page_Load calls Carga_Variables, which
' calls Cargar_Detalle. That method reads the id from the "ia" query-string value and asks
' objRequest.ListarAliados for that one record. It then copies columns of the first row into the
' labels by fixed position.
Imports System.Web.UI.WebControls

Public Class detalle1
    Inherits System.Web.UI.Page

    Dim objRequest As New request
    Dim objFnt As New funciones
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("_ses_UserLogin") = True Then
            ' Postbacks do nothing here, so the labels are filled only once per request chain.
            If IsPostBack Then
            Else
                Carga_Variables()
            End If
        Else
            Response.Redirect("~/account/login.aspx")
        End If
    End Sub
    Public Sub Carga_Variables()
        Cargar_Detalle()
    End Sub
    ''' <summary>
    ''' Wraps the markup returned by objFnt.Alerts in a Literal, adds it to the placeholder and
    ''' makes the placeholder visible; each call appends another alert.
    ''' </summary>
    Public Sub FillAlerts(ByVal intTipoAlert As Integer, ByVal strMensaje As String, Optional ByVal intModulo As Integer = 0)
        Dim alert = New Literal
        alert.Text = objFnt.Alerts(intTipoAlert, strMensaje)
        plhAlertDetlID.Controls.Add(alert)
        plhAlertDetlID.Visible = True
    End Sub
    '***LOAD ALIADO
    Public Sub Cargar_Detalle()
        Dim strIdAliado As String = Nothing
        Dim dtDetalleAliado As DataTable = Nothing
        ' If "ia" is absent, QueryString returns Nothing and ToString throws; a non-numeric value
        ' makes CInt throw.
        strIdAliado = Request.QueryString("ia").ToString()
        dtDetalleAliado = objRequest.ListarAliados(False, 0, False, CInt(strIdAliado))
        ' Nothing or zero rows leave every label empty and show no alert.
        If dtDetalleAliado IsNot Nothing Then
            If dtDetalleAliado.Rows.Count > 0 Then
                ' Columns are taken by ordinal, so these labels depend on ListarAliados's column
                ' order; for example, column 0 fills the id label and column 1 the name.
                Me.lbl_celAliadoID.InnerText = dtDetalleAliado.Rows(0)(13).ToString()
                Me.lbl_direccAliadoID.InnerText = dtDetalleAliado.Rows(0)(5).ToString()
                Me.lbl_email1AliadoID.InnerText = dtDetalleAliado.Rows(0)(6).ToString()
                Me.lbl_email2AliadoID.InnerText = dtDetalleAliado.Rows(0)(7).ToString()
                Me.lbl_fecRegAliadoID.InnerText = dtDetalleAliado.Rows(0)(17).ToString()
                Me.lbl_idAliadoID.InnerText = dtDetalleAliado.Rows(0)(0).ToString()
                Me.lbl_identfAliadoID.InnerText = dtDetalleAliado.Rows(0)(4).ToString()
                Me.lbl_nameAliadoID.InnerText = dtDetalleAliado.Rows(0)(1).ToString()
                Me.lbl_rifAliadoID.InnerText = dtDetalleAliado.Rows(0)(3).ToString()
                Me.lbl_rznSocialAliadoID.InnerText = dtDetalleAliado.Rows(0)(2).ToString()
                Me.lbl_telfAliadoID.InnerText = dtDetalleAliado.Rows(0)(12).ToString()
                Me.lbl_tipoAliadoID.InnerText = dtDetalleAliado.Rows(0)(16).ToString()
            End If
        End If
    End Sub
End Class
