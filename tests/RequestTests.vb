''' <summary>
''' request's 15 calls, made as the pages make them, against the seeded database through the SQL
''' Server stand-in (the README's start command must have run).
''' </summary>
Public Class RequestTests
    Private ReadOnly objRequest As New request

    Private Function Register(strNombre As String, Optional bitExistPax As Boolean = False, Optional idPax As Integer = 0) As Integer
        Return objRequest.Registrar_ServicioSalonxPAx(2, 1, 1, "2027-01-15", "09:00", intCantPax:=1, strNombrePax:=strNombre,
            strApellidoPax:="Prueba", strFullName:=strNombre & " Prueba", strTipoDoc:="V", strCedulaPax:="99888777",
            strTelfPax:="0212-0000000", strEmailPax:="prueba@mail.example", strSexo:="F", idAdcServsalon:=1,
            bitExistPax:=bitExistPax, idPax:=idPax, strNoTkt:="9990000000001", strLocalizadorTkt:="ZZZ999",
            bitServSalida:=True, intNoSegmento:=1, strSegmento:="CCS-MAD", strCodLa:="IB", strNoVuelo:="IB6674",
            strOrigen:="CCS", strDestino:="MAD", strfechaSalidaTkt:="2027-01-15", strFechaLlegadaTkt:="2027-01-16",
            strHoraSalidaTkt:="11:00", strHoraLlegadaTkt:="04:30", strCodValdUso:="SV-TEST")
    End Function

    Private Function Registered(strNombre As String) As DataRow
        Return objRequest.Listar_SolicitudesServicios(0, 1, 0, 0).AsEnumerable().Last(Function(r) r(37).ToString() = strNombre & " Prueba")
    End Function

    <Fact>
    Public Sub ListarUsuarios_LogsInOnlyWithTheRightPassword()
        Dim dt As DataTable = objRequest.ListarUsuarios(0, "caribe", "caribe123", True)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(34, dt.Columns.Count)
        Assert.Equal(1, dt.Rows(0)(1))
        Assert.Equal("caribe", dt.Rows(0)(9))
        Assert.Equal("Viajes Caribe", dt.Rows(0)(16))
        Assert.Equal(0, objRequest.ListarUsuarios(0, "caribe", "wrong", True).Rows.Count)
        Assert.Equal(2, objRequest.ListarUsuarios().Rows.Count)
    End Sub

    <Fact>
    Public Sub ListarAliados_AllOrOne()
        Assert.Equal(3, objRequest.ListarAliados(True, 0, False, 0).Rows.Count)
        Dim row = objRequest.ListarAliados(False, 0, False, 2).Rows.Cast(Of DataRow).Single()
        Assert.Equal("Turismo Andino", row("Nombre"))
        Assert.Equal("302345678", row(3))
        Assert.Equal("Agencia de viajes", row(16))
        Assert.Equal(New Date(2026, 2, 15, 10, 30, 0), row(17))
    End Sub

    <Fact>
    Public Sub ListarTipoAliado_FiltersByFlags()
        Assert.Equal({"Agencia de viajes", "Consolidador"}, objRequest.ListarTipoAliado(True, True, False, False).AsEnumerable().Select(Function(r) r("Nombre").ToString()))
        Assert.Equal("Consolidador", objRequest.ListarTipoAliado(False, False, False, True).Rows.Cast(Of DataRow).Single()("Nombre"))
    End Sub

    <Fact>
    Public Sub ListarServicios_ListsTheServices()
        Assert.Equal("Salón VIP", objRequest.ListarServicios(True, True).Rows(0)("Nombre"))
    End Sub

    <Fact>
    Public Sub ListarProveedor_AllActiveOrOne()
        Assert.Equal({1, 2, 3}, objRequest.ListarProveedor(True, False, 0).AsEnumerable().Take(3).Select(Function(r) CInt(r(0))))
        Assert.Equal({1, 2}, objRequest.ListarProveedor(False, True, 0).AsEnumerable().Select(Function(r) CInt(r(0))).Where(Function(i) i <= 3))
        Dim row = objRequest.ListarProveedor(False, False, 2).Rows.Cast(Of DataRow).Single()
        Assert.Equal("Traslados Express", row(1))
        Assert.Equal("ventas@trasladosexpress.example", row(7))
        Assert.Equal(True, row("Activo"))
    End Sub

    <Fact>
    Public Sub ListarTarifas_OfOneSupplier()
        Dim row = objRequest.ListarTarifas(2, 0).Rows.Cast(Of DataRow).Single()
        Assert.Equal("Traslado", row("Servicio"))
        Assert.Equal(30.5D, CDec(row("Monto")))
    End Sub

    <Fact>
    Public Sub Listar_TipoPax_AllOrOne()
        Assert.Equal(3, objRequest.Listar_TipoPax().Rows.Count)
        Assert.Equal("Niño", objRequest.Listar_TipoPax(2).Rows.Cast(Of DataRow).Single()("Nombre"))
    End Sub

    <Fact>
    Public Sub Listar_Aerolineas_ByCode()
        Assert.Equal("Iberia", objRequest.Listar_Aerolineas(0, "IB").Rows.Cast(Of DataRow).Single()("Nombre"))
    End Sub

    <Fact>
    Public Sub Listar_Aeropuertos_ListsTheAirports()
        Assert.Equal("CCS", objRequest.Listar_Aeropuertos().Rows(0)("Codigo"))
    End Sub

    <Fact>
    Public Sub Listar_SolicitudesServicios_OneRowPerPassenger()
        Dim dt As DataTable = objRequest.Listar_SolicitudesServicios(2, 1, 0, 0)
        Assert.Equal({"Elena Torres", "Pablo Torres"}, dt.AsEnumerable().Select(Function(r) r(37).ToString()))
        Assert.Equal(True, dt.Rows(0)(21))
        Assert.Equal(False, dt.Rows(0)(22))
        Assert.Equal("Salón Sky Lounge", dt.Rows(0)(26))
        Assert.Equal("SV-0003", objRequest.Listar_SolicitudesServicios(0, 0, 0, 3).Rows.Cast(Of DataRow).Single()(46))
        Assert.Equal("3", objRequest.Listar_SolicitudesServicios(3, 1, 0, 0).Rows(0)(8).ToString())
    End Sub

    <Fact>
    Public Sub Registrar_ServicioSalonxPAx_RegistersARequestThatIsListed()
        Assert.Equal(0, Register("Lucia"))
        Dim row = Registered("Lucia")
        Assert.Equal(New Date(2027, 1, 15), row(6))
        Assert.Equal("Registrada", row(14))
        Assert.Equal("Salón Sky Lounge", row(26))
        Assert.Equal("IB6674", row(33))
        Assert.Equal("Iberia", row(34))
        Assert.Equal("Pendiente", row(44))
        Assert.Equal(0, Register("Lucia", True, CInt(row(36))))
        Assert.Equal(row(36), Registered("Lucia")(36))
        Assert.NotEqual(0, Register("Nadie", True, 9999))
    End Sub

    <Fact>
    Public Sub Actualizar_Solicitud_SV_CancelsWithMotive()
        Register("Marta")
        Dim idSolicitud = CInt(Registered("Marta")(0))
        Assert.Equal(0, objRequest.Actualizar_Solicitud_SV(idSolicitud, 1, True, "Cambio de planes"))
        Dim row = objRequest.Listar_SolicitudesServicios(idSolicitud, 1, 0, 0).Rows(0)
        Assert.Equal(3, row(8))
        Assert.Equal("Anulada", row(14))
        Assert.Equal("Cambio de planes", row(17))
        Assert.Equal(1, row(18))
        Assert.NotEqual(0, objRequest.Actualizar_Solicitud_SV(9999, 1, True, "x"))
    End Sub

    <Fact>
    Public Sub Actualizar_SalonVip_Uso_SetsTheUsageStatus()
        Register("Sofia")
        Dim idSolctdxPax = CInt(Registered("Sofia")(45))
        Assert.Equal(0, objRequest.Actualizar_SalonVip_Uso(idSolctdxPax, 3))
        Assert.Equal("Usado", objRequest.Listar_SolicitudesServicios(0, 0, 0, idSolctdxPax).Rows(0)(44))
        Assert.NotEqual(0, objRequest.Actualizar_SalonVip_Uso(9999, 2))
    End Sub

    <Fact>
    Public Sub Registrar_Proveedor_AnswersMinusOneWhenTheInsertFails()
        Assert.Equal(-1, objRequest.Registrar_Proveedor(Nothing, "Sin Nombre C.A.", "J", "409999999", "", "", "", "", ""))
        Assert.Equal("0", Site.Query("SELECT COUNT(*) FROM proveedor WHERE RazonSocial = 'Sin Nombre C.A.'"))
    End Sub

    <Fact>
    Public Sub EnviarCorreo_QueuesTheMail()
        Dim strMensaje = "<p>" & New String("x"c, 5000) & "</p>"
        Assert.Equal(0, objRequest.EnviarCorreo("salonvip@viplounge.example", "cliente@mail.example", "copia@mail.example", strMensaje, "Prueba de correo"))
        Assert.Equal("salonvip@viplounge.example	cliente@mail.example	copia@mail.example	5007",
                     Site.Query("SELECT Remitente, Receptor, Copia, LENGTH(Mensaje) FROM correo_cola WHERE Asunto = 'Prueba de correo' ORDER BY Id_Correo DESC LIMIT 1"))
    End Sub
End Class
