Public Class Detalle
    Inherits System.Web.UI.Page

    Dim objRequest As New request


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If IsPostBack Then Return
        Call CargaVariables()

    End Sub



    Sub CargaVariables()

        Call ListarTarifas()

    End Sub

    ''' <summary>
    ''' Runs only on the first request; both arguments are passed as 0.
    ''' </summary>
    Sub ListarTarifas()
        Dim dtt As DataTable = Nothing
        dtt = objRequest.ListarTarifas(0, 0)

    End Sub

End Class
