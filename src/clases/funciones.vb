''' <summary>
''' Helpers shared by the pages. Alerts gives the HTML of one alert box: 1 error, 2 notice, 4 success.
''' </summary>
Public Class funciones

    Public Function Alerts(ByVal intTipoAlert As Integer, ByVal strMensaje As String) As String
        Dim strClase As String = Nothing
        Select Case intTipoAlert
            Case 1
                strClase = "alert-danger"
            Case 2
                strClase = "alert-warning"
            Case 4
                strClase = "alert-success"
            Case Else
                strClase = "alert-info"
        End Select
        Return "<div class='alert " & strClase & "' role='alert'>" & HttpUtility.HtmlEncode(strMensaje) & "</div>"
    End Function

End Class
