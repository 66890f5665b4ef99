' Fills an ally registration form. On the first request it binds a supplier list and an ally-type
' list from the shared request object. When the user picks a supplier, the form's input fields are
' copied from that supplier's record. Page_Load first sends users without the login session flag
' to the login page. It binds the lists only when the request is not a postback, so later
' postbacks keep the user's selection for the change handler.
Imports System.Web.UI.WebControls

Public Class registro
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' One request instance per page object, shared by both list loaders and the supplier lookup.
    ''' </summary>
    Dim objRequest As New request


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This check runs before the postback test, so postbacks are redirected too when the flag
        ' is not True.
        If Session("_ses_UserLogin") <> True Then Response.Redirect("~/account/login.aspx")
        ' Rebinding on a postback would clear the items and lose the selection before
        ' SelectedIndexChanged reads it.
        If IsPostBack Then Return
        Call Carga_Variables()


    End Sub



    Public Sub Carga_Variables()
        Call Listar_Proveedor()
        Call Listar_TipoAliado()
    End Sub


    Sub Listar_Proveedor()
        Dim dtt As DataTable = Nothing
        dtt = objRequest.ListarProveedor(False, True, 0)
        ' A Nothing result leaves the list untouched and adds no error item.
        If dtt Is Nothing Then
            Return
        End If
        If dtt.Rows.Count > 0 Then
            Me.lstProvID.Items.Clear()
            Me.lstProvID.DataSource = dtt
            Me.lstProvID.DataValueField = "Id_Proveedor"
            Me.lstProvID.DataTextField = "Nombre"
            Me.lstProvID.DataBind()

            ' This placeholder sits at index 0 with its text as its value, which is why
            ' InfoAliado_Existente only acts on an index above 0.
            Me.lstProvID.Items.Insert(0, "Seleccione si es un proveedor existente.")

        Else
            Me.lstProvID.Items.Insert(0, "Error...No se genero el listado")
        End If
    End Sub


    Sub Listar_TipoAliado()
        Dim dtt As DataTable = Nothing
        dtt = objRequest.ListarTipoAliado(True, True, False, False)
        If dtt Is Nothing Then
            Return
        End If
        If dtt.Rows.Count > 0 Then
            Me.lstTipoAliadoID.Items.Clear()
            Me.lstTipoAliadoID.DataSource = dtt
            Me.lstTipoAliadoID.DataValueField = "Id_TipoAliado"
            Me.lstTipoAliadoID.DataTextField = "Nombre"
            Me.lstTipoAliadoID.DataBind()

        Else
            ' No placeholder is added here, so index 0 is a real ally type.
            Me.lstTipoAliadoID.Items.Insert(0, "Error...No se genero el listado")
        End If
    End Sub


    Sub InfoAliado_Existente()
        Dim intIndex As Integer
        intIndex = Me.lstProvID.SelectedIndex
        Dim intIdProveedor As Integer = 0
        Dim dtt As DataTable = Nothing

        If IsNumeric(intIndex) Then
            ' Skipping index 0 avoids converting the placeholder text; the CDbl test then ignores
            ' ids of 0 or below.
            If intIndex > 0 Then
                If CDbl(Me.lstProvID.SelectedValue) > 0 Then
                    intIdProveedor = CInt(Me.lstProvID.SelectedValue)
                    dtt = objRequest.ListarProveedor(False, False, intIdProveedor)
                    If dtt IsNot Nothing AndAlso dtt.Rows.Count > 0 Then
                        ' Only the first row is read, and columns are taken by position, so any
                        ' change in the column order of ListarProveedor's result would put values
                        ' into the wrong fields.
                        Me.inpCeluAldoID.Value = dtt.Rows(0).Item(13).ToString()
                        Me.inpDireccAldoID.Value = dtt.Rows(0).Item(6).ToString()
                        Me.inpEmail1AldoID.Value = dtt.Rows(0).Item(7).ToString()
                        Me.inpEmail2AldoID.Value = dtt.Rows(0).Item(8).ToString()
                        Me.inpNombreAldoID.Value = dtt.Rows(0).Item(1).ToString()
                        Me.inpRifAldoID.Value = dtt.Rows(0).Item(3).ToString()
                        Me.inpRznSocialAldoID.Value = dtt.Rows(0).Item(2).ToString()
                        Me.inpTlfnoAldoID.Value = dtt.Rows(0).Item(10).ToString()
                    End If
                End If
            End If
        End If


    End Sub

    Private Sub lstProvID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstProvID.SelectedIndexChanged
        Call InfoAliado_Existente()
    End Sub
End Class
