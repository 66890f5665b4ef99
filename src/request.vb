Imports System.Data.SqlClient
Public Class request
    Inherits System.Web.Http.ApiController

    Public Function ListarAliados(Optional ByVal bitTodos As Boolean = False, Optional ByVal idCliente_Capta As Integer = 0, Optional ByVal bitActivos As Boolean = False, Optional ByVal idAliado As Integer = 0) As DataTable

        ' Starts as an empty table, so a query that succeeds with no matches returns a table with
        ' zero rows, never Nothing.
        Dim response As New DataTable
        ' The text is only a procedure name; it becomes a procedure call once CommandType is set
        ' to StoredProcedure below.
        Dim dt As New SqlCommand("sp_ListarAliados")
        Try
            dt.CommandType = CommandType.StoredProcedure
            ' AddWithValue infers the SQL type from the .NET value: a Boolean is sent as bit, an
            ' Integer as int, and a String as nvarchar sized to its length.
            dt.Parameters.AddWithValue("@TODOS", bitTodos)
            ' The idCliente_Capta argument is bound to the procedure parameter @ID_AGENCIA_CAPTO.
            ' SqlClient matches parameters by name, so each name here must equal the procedure's
            ' declared name exactly.
            dt.Parameters.AddWithValue("@ID_AGENCIA_CAPTO", idCliente_Capta)
            dt.Parameters.AddWithValue("@ACTIVO", bitActivos)
            dt.Parameters.AddWithValue("@ID_ALIADO", idAliado)

            ' Each call opens a fresh connection and closes it before returning, so no connection
            ' is kept between calls.
            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")
            dt.Connection.Open()
            dt.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(dt)
            ' Fill leaves an already-open connection open, so the explicit Close after the Try
            ' block is what releases this connection.
            da.Fill(response)

        Catch ex As Exception
            dt.Connection.Close()
            ' On any failure the caller gets Nothing rather than an empty table, so callers must
            ' test for Nothing before reading rows.
            response = Nothing
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    ''' <summary>
    ''' Lists ally types through sp_ListarTipoAliado. It sends four bit flags, each defaulting to 0,
    ''' and uses the same connection, fill and failure handling as ListarAliados.
    ''' </summary>
    Public Function ListarTipoAliado(Optional ByVal bitTodos As Boolean = False, Optional ByVal bitActivos As Boolean = False, Optional ByVal bitComercial As Boolean = False, Optional ByVal bitConsolidador As Boolean = False) As DataTable

        Dim response As New DataTable
        Dim dt As New SqlCommand("sp_ListarTipoAliado")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Parameters.AddWithValue("@TODOS", bitTodos)
            dt.Parameters.AddWithValue("@ACTIVO", bitActivos)
            dt.Parameters.AddWithValue("@COMERCIAL", bitComercial)
            dt.Parameters.AddWithValue("@CONSOLIDADOR", bitConsolidador)

            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")
            dt.Connection.Open()
            dt.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(dt)
            da.Fill(response)

        Catch ex As Exception
            dt.Connection.Close()
            response = Nothing
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    Public Function ListarServicios(Optional ByVal bitTodos As Boolean = False, Optional ByVal bitActivos As Boolean = False) As DataTable

        Dim response As New DataTable
        Dim dt As New SqlCommand("sp_ListarServicios")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Parameters.AddWithValue("@TODOS", bitTodos)
            dt.Parameters.AddWithValue("@ACTIVOS", bitActivos)

            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")
            dt.Connection.Open()
            dt.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(dt)
            da.Fill(response)

        Catch ex As Exception
            dt.Connection.Close()
            response = Nothing
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    Public Function ListarProveedor(Optional ByVal bitTodos As Boolean = False, Optional ByVal bitActivos As Boolean = False, Optional ByVal idProveedor As Integer = 0) As DataTable

        Dim response As New DataTable
        Dim dt As New SqlCommand("sp_ListarProveedor")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Parameters.AddWithValue("@TODOS", bitTodos)
            dt.Parameters.AddWithValue("@ACTIVOS", bitActivos)
            dt.Parameters.AddWithValue("@ID_PROV", idProveedor)

            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")
            dt.Connection.Open()
            dt.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(dt)
            da.Fill(response)

        Catch ex As Exception
            dt.Connection.Close()
            response = Nothing
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    ''' <summary>
    ''' Lists rates through sp_ListarTarifaxServicio, filtered by provider and service ids. Both ids
    ''' default to 0 and are always sent as ints, never omitted.
    ''' </summary>
    Public Function ListarTarifas(Optional ByVal IdProveedor As Integer = 0, Optional ByVal IdServicio As Integer = 0) As DataTable

        Dim response As New DataTable
        Dim dt As New SqlCommand("sp_ListarTarifaxServicio")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Parameters.AddWithValue("@ID_PROVEEDOR", IdProveedor)
            dt.Parameters.AddWithValue("@ID_SERVICIO", IdServicio)

            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")
            dt.Connection.Open()
            dt.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(dt)
            da.Fill(response)

        Catch ex As Exception
            dt.Connection.Close()
            response = Nothing
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    Public Function Registrar_ServicioSalonxPAx(idRegistro As Integer, idTipoPax As Integer, idAliado As Integer, Optional strFecServicio As String = Nothing, Optional strHoraServicio As String = Nothing, Optional ByVal strVigDesde As String = Nothing, Optional ByVal strHoraDesde As String = Nothing, Optional ByVal strVigHasta As String = Nothing, Optional ByVal strHoraHasta As String = Nothing, Optional ByVal intCantPax As Integer = 0, Optional ByVal strObservaciones As String = Nothing, Optional ByVal strNombrePax As String = Nothing, Optional ByVal strApellidoPax As String = Nothing, Optional ByVal strFullName As String = Nothing, Optional ByVal strTipoDoc As String = Nothing, Optional ByVal strCedulaPax As String = Nothing, Optional ByVal strTipoRif As String = Nothing, Optional ByVal strRif As String = Nothing, Optional ByVal strPasaporte As String = Nothing, Optional ByVal strTelfPax As String = Nothing, Optional ByVal strEmailPax As String = Nothing, Optional ByVal strSexo As String = Nothing, Optional ByVal idAdcServsalon As Integer = 0, Optional ByVal idAdcServTrasl As Integer = 0,
                       Optional ByVal idAdcServAsist As Integer = 0, Optional ByVal bitExistPax As Boolean = False, Optional ByVal idPax As Integer = 0, Optional ByVal strNoTkt As String = Nothing, Optional ByVal strLocalizadorTkt As String = Nothing,
                       Optional ByVal bitServSalida As Boolean = False, Optional ByVal bitServLlegada As Boolean = False, Optional ByVal intNoSegmento As Integer = 0, Optional ByVal strSegmento As String = Nothing, Optional ByVal strCodLa As String = Nothing, Optional ByVal strNoVuelo As String = Nothing, Optional ByVal strOrigen As String = Nothing, Optional ByVal strDestino As String = Nothing, Optional ByVal strfechaSalidaTkt As String = Nothing, Optional ByVal strFechaLlegadaTkt As String = Nothing,
                       Optional ByVal strHoraSalidaTkt As String = Nothing, Optional ByVal strHoraLlegadaTkt As String = Nothing, Optional ByVal intEstatusUsoSv As Integer = 0, Optional ByVal strCodValdUso As String = Nothing) As Integer

        ' Holds 0 until the procedure's output is read; it is replaced on success and set to -1 on
        ' failure.
        Dim response As Integer = 0
        Dim dt As New SqlCommand("sp_RegistroSolicitud_SalonVip")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")

            dt.Parameters.AddWithValue("@REGISTRO", idRegistro)
            ' A string left at Nothing gives the parameter a null Value. SqlClient treats that as
            ' not supplying the parameter, so the procedure uses its declared default; if it has
            ' none, the call fails and the method returns -1.
            dt.Parameters.AddWithValue("@FECHA_SERVICIO", strFecServicio)
            dt.Parameters.AddWithValue("@HORA_SERVICIO", strHoraServicio)
            ' salon_vip
            dt.Parameters.AddWithValue("@VIG_DESDE", strVigDesde)
            dt.Parameters.AddWithValue("@HORA_DESDE", strHoraDesde)
            dt.Parameters.AddWithValue("@VIG_HASTA", strVigHasta)
            dt.Parameters.AddWithValue("@HORA_HASTA", strHoraHasta)
            ' Numeric and Boolean optionals are always sent. An omitted count reaches the
            ' procedure as 0, unlike an omitted string, which is not sent at all.
            dt.Parameters.AddWithValue("@CANT_PAX", intCantPax)
            dt.Parameters.AddWithValue("@OBSERVACIONES", strObservaciones)
            'pax
            dt.Parameters.AddWithValue("@TIPO_PAX", idTipoPax)
            dt.Parameters.AddWithValue("@ID_ALIADO_PAX", idAliado)
            dt.Parameters.AddWithValue("@NAME_PAX", strNombrePax)
            dt.Parameters.AddWithValue("@APELLIDO_PAX", strApellidoPax)
            dt.Parameters.AddWithValue("@FULLNAME_PAX", strFullName)
            dt.Parameters.AddWithValue("@TIPO_DOC", strTipoDoc)
            dt.Parameters.AddWithValue("@CEDULA_PAX", strCedulaPax)
            dt.Parameters.AddWithValue("@TIPO_RIF_PAX", strTipoRif)
            dt.Parameters.AddWithValue("@RIF_PAX", strRif)
            dt.Parameters.AddWithValue("@PASAPORTE_PAX", strPasaporte)
            dt.Parameters.AddWithValue("@TELEFONO_PAX", strTelfPax)
            dt.Parameters.AddWithValue("@EMAIL_PAX", strEmailPax)
            dt.Parameters.AddWithValue("@SEXO_PAX", strSexo)
            'servicios additional
            dt.Parameters.AddWithValue("@ID_ADC_SALON", idAdcServsalon)
            dt.Parameters.AddWithValue("@ID_ADC_TRASLADO", idAdcServTrasl)
            dt.Parameters.AddWithValue("@ID_ADC_ASISTENCIA", idAdcServAsist)
            'existe pax
            dt.Parameters.AddWithValue("@BIT_EXISTE_PAX", bitExistPax)
            dt.Parameters.AddWithValue("@ID_PAX", idPax)
            'ticket_data
            dt.Parameters.AddWithValue("@NO_TKT", strNoTkt)
            dt.Parameters.AddWithValue("@LOCALIZADOR_TKT", strLocalizadorTkt)
            'servtkt
            dt.Parameters.AddWithValue("@BIT_SERV_SALIDA", bitServSalida)
            dt.Parameters.AddWithValue("@BIT_SERV_LLEGADA", bitServLlegada)
            'tktdet
            dt.Parameters.AddWithValue("@TKT_NO_SEGMENTO", intNoSegmento)
            dt.Parameters.AddWithValue("@TKT_SEGMENTO", strSegmento)
            dt.Parameters.AddWithValue("@TKT_COD_LA", strCodLa)
            dt.Parameters.AddWithValue("@TKT_NO_VUELO", strNoVuelo)
            dt.Parameters.AddWithValue("@TKT_ORIGEN", strOrigen)
            dt.Parameters.AddWithValue("@TKT_DESTINO", strDestino)
            'tktvueklo
            dt.Parameters.AddWithValue("@TKT_FEC_SALIDA", strfechaSalidaTkt)
            dt.Parameters.AddWithValue("@TKT_FEC_LLEGADA", strFechaLlegadaTkt)
            dt.Parameters.AddWithValue("@TKT_HORA_SALIDA", strHoraSalidaTkt)
            dt.Parameters.AddWithValue("@TKT_HORA_LLEGADA", strHoraLlegadaTkt)
            dt.Parameters.AddWithValue("@ID_ESTATUS_USO", intEstatusUsoSv)
            dt.Parameters.AddWithValue("@COD_VALIDA_USO", strCodValdUso)

            ' The output parameter is added after the connection opens. That order does not
            ' matter; it only has to be in the collection before ExecuteNonQuery runs.
            dt.Connection.Open()

            ' Added with Add rather than AddWithValue because an output parameter has no input
            ' value to infer its type from, so SqlDbType.Int is stated explicitly.
            dt.Parameters.Add("@INT_ERROR", SqlDbType.Int)
            dt.Parameters("@INT_ERROR").Direction = ParameterDirection.Output
            dt.ExecuteNonQuery()

            ' The output is read only after ExecuteNonQuery returns. If the procedure leaves
            ' @INT_ERROR NULL, the value is DBNull, CInt throws, and the Catch block turns the
            ' result into -1.
            response = CInt(dt.Parameters("@INT_ERROR").Value)

        Catch ex As Exception
            dt.Connection.Close()
            ' -1 covers every exception: a failed open, a procedure error, or a NULL output cast.
            ' A caller cannot tell these cases apart from a procedure that itself returns -1.
            response = -1
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    Public Function Listar_TipoPax(Optional ByVal idTipoPax As Integer = 0) As DataTable

        Dim response As New DataTable
        Dim dt As New SqlCommand("sp_ListarTipoPax")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Parameters.AddWithValue("@ID_TIPOPAX", idTipoPax)

            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")
            dt.Connection.Open()
            dt.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(dt)
            da.Fill(response)

        Catch ex As Exception
            dt.Connection.Close()
            response = Nothing
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    Public Function Listar_Aerolineas(Optional ByVal idLa As Integer = 0, Optional ByVal codLa As String = Nothing) As DataTable

        Dim response As New DataTable
        Dim dt As New SqlCommand("sp_ListarAerolineas")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Parameters.AddWithValue("@ID_LA", idLa)
            dt.Parameters.AddWithValue("@COD_LA", codLa)

            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")
            dt.Connection.Open()
            dt.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(dt)
            da.Fill(response)

        Catch ex As Exception
            dt.Connection.Close()
            response = Nothing
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    Public Function Listar_SolicitudesServicios(Optional ByVal idSolicitud As Integer = 0, Optional ByVal idTipoServ As String = Nothing, Optional ByVal idProveedor As Integer = 0, Optional ByVal idSolctdxPax As Integer = 0) As DataTable

        Dim response As New DataTable
        Dim dt As New SqlCommand("sp_ListarSolicitudes")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Parameters.AddWithValue("@ID_SOLICITUD", idSolicitud)
            dt.Parameters.AddWithValue("@ID_TIPOSERV", idTipoServ)
            dt.Parameters.AddWithValue("@ID_PROVEEDOR", idProveedor)
            dt.Parameters.AddWithValue("@ID_SOLCTDXPAX", idSolctdxPax)

            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")
            dt.Connection.Open()
            dt.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(dt)
            da.Fill(response)

        Catch ex As Exception
            dt.Connection.Close()
            response = Nothing
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    Public Function Actualizar_Solicitud_SV(idSolicitud As Integer, idRegistro As Integer, bitAnula As Boolean, Optional ByVal strMotivoAnula As String = Nothing) As Integer

        Dim response As Integer = 0
        Dim dt As New SqlCommand("sp_ActualizarSolicitud_SV")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")

            dt.Parameters.AddWithValue("@ID_SOLICITUD", idSolicitud)
            dt.Parameters.AddWithValue("@BIT_ANULAR", bitAnula)
            ' When no reason is given, @MOTIVO_ANULA is not sent, so the procedure's default
            ' stands in for the missing reason.
            dt.Parameters.AddWithValue("@MOTIVO_ANULA", strMotivoAnula)
            dt.Parameters.AddWithValue("@REGISTRO", idRegistro)
            dt.Connection.Open()

            dt.Parameters.Add("@INT_ERROR", SqlDbType.Int)
            dt.Parameters("@INT_ERROR").Direction = ParameterDirection.Output
            dt.ExecuteNonQuery()

            response = CInt(dt.Parameters("@INT_ERROR").Value)

        Catch ex As Exception
            dt.Connection.Close()
            response = -1
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    ''' <summary>
    ''' Lists airports. It sends no parameters, so the procedure alone decides which rows come back;
    ''' otherwise it behaves like the other list methods.
    ''' </summary>
    Public Function Listar_Aeropuertos() As DataTable

        Dim response As New DataTable
        Dim dt As New SqlCommand("sp_ListarAreopuertos")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")
            dt.Connection.Open()
            dt.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(dt)
            da.Fill(response)
        Catch ex As Exception
            dt.Connection.Close()
            response = Nothing
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    Public Function Actualizar_SalonVip_Uso(idSolicitud As Integer, idEstatus As Integer) As Integer

        Dim response As Integer = 0
        Dim dt As New SqlCommand("sp_ActualizarUsoSalonVip")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")
            dt.Parameters.AddWithValue("@ID_PAXSOLCTD", idSolicitud)
            dt.Parameters.AddWithValue("@ID_STATUS_USO", idEstatus)
            dt.Connection.Open()

            dt.Parameters.Add("@INT_ERROR", SqlDbType.Int)
            dt.Parameters("@INT_ERROR").Direction = ParameterDirection.Output
            dt.ExecuteNonQuery()

            response = CInt(dt.Parameters("@INT_ERROR").Value)

        Catch ex As Exception
            dt.Connection.Close()
            response = -1
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    ''' <summary>
    ''' Queries users through sp_ListarUsuarios, by id, by user name and password, or in login mode
    ''' when bitLogin is True. The declared return type is Object, but the value is always a
    ''' DataTable or Nothing, so callers must cast it before reading rows.
    ''' </summary>
    Public Function ListarUsuarios(Optional ByVal idUser As Integer = 0, Optional ByVal strUser As String = Nothing, Optional ByVal strClave As String = Nothing, Optional ByVal bitLogin As Boolean = False) As Object

        Dim response As New DataTable
        Dim dt As New SqlCommand("sp_ListarUsuarios")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Parameters.AddWithValue("@ID_USER", idUser)
            dt.Parameters.AddWithValue("@USER", strUser)
            ' When strClave is Nothing, @CLAVE is not sent at all rather than sent as an empty
            ' string.
            dt.Parameters.AddWithValue("@CLAVE", strClave)
            dt.Parameters.AddWithValue("@LOGIN", bitLogin)

            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")
            dt.Connection.Open()
            dt.ExecuteNonQuery()
            Dim da As New SqlDataAdapter(dt)
            da.Fill(response)

        Catch ex As Exception
            dt.Connection.Close()
            response = Nothing
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    Public Function EnviarCorreo(strRemitente As String, strReceptor As String, strCopy As String, strMensaje As String, strSubject As String) As Integer

        ' Starts at -1 rather than 0, but both paths overwrite it: success with the output value,
        ' failure with -1.
        Dim response As Integer = -1
        Dim dt As New SqlCommand("sp_EnviarCorreo")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")

            dt.Parameters.AddWithValue("@strRemitente", strRemitente)
            dt.Parameters.AddWithValue("@strReceptor", strReceptor)
            ' The strCopy argument is bound to @strReceptorCopy. A Nothing copy address leaves
            ' that parameter unsent.
            dt.Parameters.AddWithValue("@strReceptorCopy", strCopy)
            dt.Parameters.AddWithValue("@strMensaje", strMensaje)
            dt.Parameters.AddWithValue("@strsubject", strSubject)
            dt.Connection.Open()

            dt.Parameters.Add("@INT_ERROR", SqlDbType.Int)
            dt.Parameters("@INT_ERROR").Direction = ParameterDirection.Output
            dt.ExecuteNonQuery()

            response = CInt(dt.Parameters("@INT_ERROR").Value)

        Catch ex As Exception
            dt.Connection.Close()
            response = -1
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function

    Public Function Registrar_Proveedor(strNombre As String, strRazonSocial As String, strTipoRif As String, strRif As String, strEmail1 As String, strEmail2 As String, strTelefono As String, strCelular As String, strDireccion As String) As Integer

        Dim response As Integer = 0
        Dim dt As New SqlCommand("sp_RegistroProveedor")
        Try
            dt.CommandType = CommandType.StoredProcedure
            dt.Connection = New SqlConnection("Data Source=dbserver.example;Initial Catalog=VipLoungeAdm;User ID=<db-user>;Password=<db-password>")

            dt.Parameters.AddWithValue("@NOMBRE", strNombre)
            dt.Parameters.AddWithValue("@RAZON_SOCIAL", strRazonSocial)
            dt.Parameters.AddWithValue("@TIPO_RIF", strTipoRif)
            dt.Parameters.AddWithValue("@RIF", strRif)
            dt.Parameters.AddWithValue("@EMAIL1", strEmail1)
            dt.Parameters.AddWithValue("@EMAIL2", strEmail2)
            dt.Parameters.AddWithValue("@TELEFONO", strTelefono)
            dt.Parameters.AddWithValue("@CELULAR", strCelular)
            dt.Parameters.AddWithValue("@DIRECCION", strDireccion)
            dt.Connection.Open()

            dt.Parameters.Add("@INT_ERROR", SqlDbType.Int)
            dt.Parameters("@INT_ERROR").Direction = ParameterDirection.Output
            dt.ExecuteNonQuery()

            ' Same read-after-execute rule as the other write methods: a NULL output makes CInt
            ' throw, and the result becomes -1.
            response = CInt(dt.Parameters("@INT_ERROR").Value)

        Catch ex As Exception
            dt.Connection.Close()
            response = -1
            Return response
        End Try
        dt.Connection.Close()
        Return response
    End Function
End Class
