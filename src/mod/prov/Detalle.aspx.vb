''' <summary>
''' Shows the details of one supplier, chosen by the ip query-string value, once the login session
''' flag is confirmed. On the first request CargaVariables calls ListarTarifas and then
''' Cargar_Detalle, while postbacks skip both.
''' </summary>
Public Class Detalle
    Inherits System.Web.UI.Page

    Dim objRequest As New request


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This is the same session check as the ally registration page, and it runs before the
        ' postback test.
        If Session("_ses_UserLogin") <> True Then Response.Redirect("~/account/login.aspx")
        If IsPostBack Then Return
        Call CargaVariables()

    End Sub



    Sub CargaVariables()

        Call ListarTarifas()
        Call Cargar_Detalle()

    End Sub

    ''' <summary>
    ''' Fills the supplier's labels from the ip query value; columns are read by position, as
    ''' Aliado_Registro.aspx.vb reads them.
    ''' </summary>
    Sub Cargar_Detalle()
        Dim dtt As DataTable = Nothing
        ' When ip is missing, CInt converts it to 0, while a non-numeric ip throws
        ' InvalidCastException.
        dtt = objRequest.ListarProveedor(False, False, CInt(Request.QueryString("ip")))
        ' When no row is returned, the labels keep whatever text their markup gives them.
        If dtt IsNot Nothing AndAlso dtt.Rows.Count > 0 Then
            Me.lbl_idProvID.InnerText = dtt.Rows(0)(0).ToString()
            Me.lbl_nameProvID.InnerText = dtt.Rows(0)(1).ToString()
            Me.lbl_rznSocialProvID.InnerText = dtt.Rows(0)(2).ToString()
            Me.lbl_rifProvID.InnerText = dtt.Rows(0)(3).ToString()
            Me.lbl_direccProvID.InnerText = dtt.Rows(0)(6).ToString()
            Me.lbl_email1ProvID.InnerText = dtt.Rows(0)(7).ToString()
            Me.lbl_email2ProvID.InnerText = dtt.Rows(0)(8).ToString()
            Me.lbl_telfProvID.InnerText = dtt.Rows(0)(10).ToString()
            Me.lbl_celProvID.InnerText = dtt.Rows(0)(13).ToString()
            ' Column 15 is turned into text with ToString, so a date value is formatted by the
            ' current culture.
            Me.lbl_fecRegProvID.InnerText = dtt.Rows(0)(15).ToString()
        End If
    End Sub

    Sub ListarTarifas()
        Dim dtt As DataTable = Nothing
        dtt = objRequest.ListarTarifas(0, 0)

    End Sub

End Class
