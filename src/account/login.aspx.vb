' Handles the sign-in page. On a button click it looks up the typed user and password through
' ListarUsuarios. When a row comes back, Cargar_InfoUsuario copies that first row into session
' keys, the _ses_UserLogin flag is set to True and the browser is sent to the index page. A
' missing table, an empty table or a failure while copying sets the flag to False and shows a
' Spanish alert in the placeholder. Page_Load acts only on the first request and not on postbacks.
Imports System.Web.Services
Imports Newtonsoft.Json
Imports System.Web.Script.Serialization
Imports System.Web.Script.Services
Imports System.Web
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.Common

Public Class login
    Inherits System.Web.UI.Page

    Dim objFnt As New funciones
    Dim objRequest As New request

    ''' <summary>
    ''' On a postback this returns at once so only the button handler acts; on a first load
    ''' CargaVariables runs unless the bitLogin session value compares equal to True.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If IsPostBack Then
            Exit Sub
        End If

        If Session("bitLogin") = True Then

        Else
            CargaVariables()
        End If
    End Sub

    Sub CargaVariables()

    End Sub

    ''' <summary>
    ''' Builds one Literal from objFnt.Alerts with the alert type and message, appends it to the
    ''' placeholder and makes the placeholder visible; each call adds another Literal, so two calls
    ''' in one request show two alerts.
    ''' </summary>
    Sub FillAlerts(intTipoAlert As Integer, strMensaje As String, Optional intModulo As Integer = 0)
        Dim objControls As System.Web.UI.ControlCollection = plhAlertLoginID.Controls
        Dim objLit As New Literal
        objLit.Text = objFnt.Alerts(intTipoAlert, strMensaje)
        objControls.Add(objLit)
        plhAlertLoginID.Visible = True

    End Sub

    ''' <summary>
    ''' Passes the raw input values to ListarUsuarios with 0 and True, and the result splits three
    ''' ways: Nothing and zero rows both give the same check-user-and-password alert, while a
    ''' returned row that cannot be copied into session gives a separate contact-the-administrator
    ''' alert.
    ''' </summary>
    Private Sub btnLoginID_ServerClick(sender As Object, e As EventArgs) Handles btnLoginID.ServerClick
        Dim dt As DataTable = Nothing
        Dim strUser As String = inpUserID.Value
        Dim strClave As String = inpClaveID.Value

        dt = objRequest.ListarUsuarios(0, strUser, strClave, True)

        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                If Cargar_InfoUsuario(dt) = True Then
                    ' Session.Add replaces the value of an existing key, so a later failed attempt
                    ' in the same session turns this flag back to False; index.aspx checks this
                    ' flag before it shows anything.
                    Session.Add("_ses_UserLogin", True)
                    Response.Redirect("~/index.aspx")
                Else
                    Session.Add("_ses_UserLogin", False)
                    FillAlerts(1, "Hubo un error en el inicio de sesión. No se cargó la información del usuario. Por favor contacte al administrador del sistema. ", 0)
                End If
            Else
                Session.Add("_ses_UserLogin", False)
                FillAlerts(1, "Hubo un error en el inicio de sesión. Por favor verifique usuario/clave y vuelva a intentarlo.", 0)
            End If
        Else
            Session.Add("_ses_UserLogin", False)
            FillAlerts(1, "Hubo un error en el inicio de sesión. Por favor verifique usuario/clave y vuelva a intentarlo.", 0)
        End If
    End Sub

    ''' <summary>
    ''' Copies columns 0 to 33 of the first row into session by position and not by name, so the
    ''' query behind ListarUsuarios must return them in exactly this order, and rows after the first
    ''' are ignored. Any exception returns False. For example, a table with only 20 columns fails
    ''' when column 20 is read, and the 20 keys written before that stay in session.
    ''' </summary>
    Function Cargar_InfoUsuario(dt As DataTable) As Boolean
        Try

            Session.Add("_ses_UserId", dt.Rows(0)(0))                  '0 as userId
            Session.Add("_ses_UserAliadoId", dt.Rows(0)(1))            '1 as userAliadoId
            Session.Add("_ses_UserRolId", dt.Rows(0)(2))               '2 as userRolId
            Session.Add("_ses_TipoUserId", dt.Rows(0)(3))              '3 as TipoUserId
            Session.Add("_ses_UserActivo", dt.Rows(0)(4))              '4 as UserActivo
            Session.Add("_ses_BitAdmUser", dt.Rows(0)(5))              '5 as BitAdminUser
            Session.Add("_ses_BitAliadoUser", dt.Rows(0)(6))           '6 as bitAliadoUser
            Session.Add("_ses_BitProveedorUser", dt.Rows(0)(7))        '7 as bitProveedorUser
            Session.Add("_ses_UserPassw", dt.Rows(0)(8))               '8 as userPassw
            Session.Add("_ses_User", dt.Rows(0)(9))                    '9 as userUser
            Session.Add("_ses_AliadoActivo", dt.Rows(0)(10))           '10 as AliadoActivo
            Session.Add("_ses_AliadoCaptadoID", dt.Rows(0)(11))        '11 as AliadoCaptadoId
            Session.Add("_ses_AliadoAdress", dt.Rows(0)(12))           '12 as AliadoAdress
            Session.Add("_ses_AliadoEmail_1", dt.Rows(0)(13))          '13 as AliadoEmail_1
            Session.Add("_ses_AliadoEmail_2", dt.Rows(0)(14))          '14 as AliadoEmail_2
            Session.Add("_ses_AliadoCedula", dt.Rows(0)(15))           '15 as AliadoCedula
            Session.Add("_ses_AliadoNombre", dt.Rows(0)(16))           '16 as AliadoNombre
            Session.Add("_ses_AliadoRif", dt.Rows(0)(17))              '17 as AliadoRif
            Session.Add("_ses_AliadoNotas", dt.Rows(0)(18))            '18 as AliadoNotas
            Session.Add("_ses_AliadoRazonSocial", dt.Rows(0)(19))      '19 as AliadoRazonSocial
            Session.Add("_ses_TipoAliadoId", dt.Rows(0)(20))           '20 as TipoAliadoId
            Session.Add("_ses_TipoCedula", dt.Rows(0)(21))             '21 as TipoCedula
            Session.Add("_ses_TipoRif", dt.Rows(0)(22))                '22 as TipoRif
            Session.Add("_ses_Registro", dt.Rows(0)(23))               '23 as Registro
            Session.Add("_ses_TipoUser", dt.Rows(0)(24))               '24 as TipoUser
            Session.Add("_ses_TipoAliado", dt.Rows(0)(25))             '25 as TipoAliado
            Session.Add("_ses_EmplNombre", dt.Rows(0)(26))             '26 as EmplNombre
            Session.Add("_ses_EmplApellido", dt.Rows(0)(27))           '27 as EmplApellido
            Session.Add("_ses_EmplIdentf", dt.Rows(0)(28))             '28 as EmplIdentf
            Session.Add("_ses_EmplCargo", dt.Rows(0)(29))              '29 as EmplCargo
            Session.Add("_ses_EmplEmail", dt.Rows(0)(30))              '30 as EmplEmail
            Session.Add("_ses_EmplTelf", dt.Rows(0)(31))               '31 as EmplTelf
            Session.Add("_ses_EmplCelular", dt.Rows(0)(32))            '32 as EmplCelular
            Session.Add("_ses_EmplActivo", dt.Rows(0)(33))             '33 as EmplActivo

        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function


End Class
