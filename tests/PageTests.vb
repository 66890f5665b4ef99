''' <summary>
''' What each page does through the started site, as a user does it: open, pick, click, post back.
''' </summary>
Public Class PageTests

    <Fact>
    Public Sub Login_RefusesAnEmptyUserWithItsErrorAlert()
        Dim s As New Site()
        s.Open("account/login.aspx")
        s.PostBack("account/login.aspx", "btnLoginID", "", "inpUserID", "", "inpClaveID", "")
        Assert.Null(s.Location)
        Assert.Contains("<div class='alert alert-danger' role='alert'>Hubo un error en el inicio de sesi&#243;n. Por favor verifique usuario/clave", s.Page)
    End Sub

    <Fact>
    Public Sub PagesThatCheckTheLogin_SendAVisitorToLogin()
        For Each path In {"index.aspx", "mod/aliado/list_aliado.aspx", "mod/aliado/detalle.aspx?ia=1", "mod/aliado/Aliado_Registro.aspx", "mod/prov/list.aspx",
                          "mod/prov/Detalle.aspx?ip=1", "mod/prov/registro01.aspx", "mod/servicios/salonvip/list_solicitud.aspx", "mod/servicios/salonvip/detalle_solicitud.aspx?is=1",
                          "mod/prov/servicios/salonvip/listado_servicios.aspx", "mod/prov/servicios/salonvip/detalle_servicio.aspx?is=1"}
            Dim s As New Site()
            s.Open(path)
            Assert.Equal("/account/login.aspx", s.Location)
        Next
    End Sub

    <Fact>
    Public Sub Index_ShowsTheThreeGridsAfterLogin()
        Dim s = Site.LoggedIn()
        s.Open("index.aspx")
        Assert.Contains("<td>Consolidadora Global</td>", s.Page)
        Assert.Contains("<td>Traslados Express</td>", s.Page)
        Assert.Contains("<td>Pablo Torres</td>", s.Page)
    End Sub

    <Theory>
    <InlineData("mod/aliado/list_aliado.aspx", "grvLstAliadosID", "verAliado$1", "<td>Turismo Andino</td>", "/mod/aliado/detalle.aspx?ia=2")>
    <InlineData("mod/prov/list.aspx", "grvLstProvID", "verProveedor$2", "<td>Asistencia VIP</td>", "/mod/prov/Detalle.aspx?ip=3")>
    <InlineData("mod/servicios/salonvip/list_solicitud.aspx", "grvListSolicitudID", "verSolicitud$3", "<td>Rosa Linares</td>", "/mod/servicios/salonvip/detalle_solicitud.aspx?is=3")>
    <InlineData("mod/prov/servicios/salonvip/listado_servicios.aspx", "grvListSolicitudID", "verSolicitud$2", "<td>Pablo Torres</td>", "/mod/prov/servicios/salonvip/detalle_servicio.aspx?is=3")>
    Public Sub List_ShowsTheRowsAndItsRowCommandOpensTheDetail(path As String, grid As String, command As String, row As String, detail As String)
        Dim s = Site.LoggedIn()
        s.Open(path)
        Assert.Contains(row, s.Page)
        s.PostBack(path, grid, command)
        Assert.Equal(detail, s.Location)
    End Sub

    <Fact>
    Public Sub AliadoDetalle_ShowsThePartner()
        Dim s = Site.LoggedIn()
        s.Open("mod/aliado/detalle.aspx?ia=3")
        Assert.Equal("Consolidadora Global", s.Text("lbl_nameAliadoID"))
        Assert.Equal("303456789", s.Text("lbl_rifAliadoID"))
        Assert.Equal("pagos@consglobal.example", s.Text("lbl_email2AliadoID"))
        Assert.Equal("0241-5550303", s.Text("lbl_telfAliadoID"))
        Assert.Equal("Consolidador", s.Text("lbl_tipoAliadoID"))
    End Sub

    <Fact>
    Public Sub ProveedorDetalle_ShowsTheSupplierOfTheIdGiven()
        Dim s = Site.LoggedIn()
        s.Open("mod/prov/Detalle.aspx?ip=2")
        Assert.Equal("2", s.Text("lbl_idProvID"))
        Assert.Equal("Traslados Express", s.Text("lbl_nameProvID"))
        Assert.Equal("402345678", s.Text("lbl_rifProvID"))
        Assert.Equal("Av. Aeropuerto, Maiquetía", s.Text("lbl_direccProvID"))
        Assert.Equal("ops@trasladosexpress.example", s.Text("lbl_email2ProvID"))
        Assert.Equal("0212-5552001", s.Text("lbl_telfProvID"))
        Assert.Equal("0416-5552001", s.Text("lbl_celProvID"))
    End Sub

    <Fact>
    Public Sub AliadoRegistro_FillsTheFieldsFromTheSupplierPicked()
        Dim s = Site.LoggedIn()
        s.Open("mod/aliado/Aliado_Registro.aspx")
        s.PostBack("mod/aliado/Aliado_Registro.aspx", "lstProvID", "", "lstProvID", "1")
        Assert.Equal("Salón Sky Lounge", s.Value("inpNombreAldoID"))
        Assert.Equal("401234567", s.Value("inpRifAldoID"))
        Assert.Equal("facturas@skylounge.example", s.Value("inpEmail2AldoID"))
        Assert.Equal("0414-5551001", s.Value("inpCeluAldoID"))
        Assert.Equal("Aeropuerto Internacional, Maiquetía", s.Text("inpDireccAldoID"))
    End Sub

    <Fact>
    Public Sub Registro01_FillsTheFieldsFromThePartnerPickedAndRegistersTheSupplier()
        Dim s = Site.LoggedIn()
        s.Open("mod/prov/registro01.aspx")
        s.PostBack("mod/prov/registro01.aspx", "lstAliadoID", "", "lstAliadoID", "2")
        Assert.Equal("Turismo Andino", s.Value("inpProvNombreID"))
        Assert.Equal("302345678", s.Value("inpProvRifID"))
        Assert.Equal("info@turismoandino.example", s.Value("inpProvEmail1ID"))
        Assert.Equal("reservas@turismoandino.example", s.Value("inpProvEmail2ID"))
        Assert.Equal("0274-5550202", s.Value("inpProvTlfno1ID"))
        Assert.Equal("0416-5550202", s.Value("inpProvTlfno2ID"))
        Assert.Equal("Calle 5, Mérida", s.Text("inpProvDireccionID"))
        s.PostBack("mod/prov/registro01.aspx", "btnRegProvID", "", "inpProvNombreID", "Lounge Oriente", "inpProvRznScialID", "Lounge Oriente C.A.",
                   "lstProvTipoRifID", "G", "inpProvRifID", "404567890", "inpProvEmail1ID", "info@loungeoriente.example",
                   "inpProvEmail2ID", "pagos@loungeoriente.example", "inpProvTlfno1ID", "0281-5554001", "inpProvTlfno2ID", "0414-5554001",
                   "inpProvDireccionID", "Aeropuerto de Barcelona")
        Assert.Contains("alert-success' role='alert'>Proveedor agregado correctamente", s.Page)
        Dim id = Site.Query("SELECT MAX(Id_Proveedor) FROM proveedor")
        Assert.Contains("<td>" & id & "</td><td>Lounge Oriente</td><td>Lounge Oriente C.A.</td><td>404567890</td><td>info@loungeoriente.example</td>",
                        Site.LoggedIn().Open("mod/prov/list.aspx"))
        Assert.Equal("G	1	1", Site.Query("SELECT TipoRif, Activo, DATE(FechaRegistro) = CURDATE() FROM proveedor WHERE Id_Proveedor = " & id))
        s.Open("mod/prov/Detalle.aspx?ip=" & id)
        Assert.Equal({"Lounge Oriente", "pagos@loungeoriente.example", "0281-5554001", "0414-5554001", "Aeropuerto de Barcelona"},
                     {s.Text("lbl_nameProvID"), s.Text("lbl_email2ProvID"), s.Text("lbl_telfProvID"), s.Text("lbl_celProvID"), s.Text("lbl_direccProvID")})
    End Sub

    <Fact>
    Public Sub DetalleSolicitud_CancelsTheRequestAndMailsThePassenger()
        Dim s = Site.LoggedIn()
        Const path = "mod/servicios/salonvip/detalle_solicitud.aspx?is=4"
        s.Open(path)
        Assert.Equal("Miguel Castro", Regex.Match(s.Page, "<a href='#'>([^<]*)</a>").Groups(1).Value)
        Assert.Contains("id=""dv_AnularsolctdID""", s.Page)
        s.PostBack(path, "btnAnulaSolctdID", "", "inpMotivoAnulaID", "Vuelo reprogramado")
        Assert.Contains("alert-success' role='alert'>Solicitud anulada correctamente.", s.Page)
        Assert.Equal("Anulada", s.Text("lbl_statusServID"))
        Assert.DoesNotContain("id=""dv_AnularsolctdID""", s.Page)
        Assert.Equal("miguel.castro@mail.example	1", Site.Query("SELECT Receptor, INSTR(Mensaje, 'Vuelo reprogramado') > 0 FROM correo_cola ORDER BY Id_Correo DESC LIMIT 1"))
    End Sub

    <Fact>
    Public Sub DetalleServicio_ButtonsSetTheUsageStatus()
        Dim s = Site.LoggedIn()
        Const path = "mod/prov/servicios/salonvip/detalle_servicio.aspx?is=1"
        s.Open(path)
        Assert.Equal("SV-0001", s.Text("lbl_codValdUsoID"))
        s.PostBack(path, "btnConfirmarID", "")
        Assert.Contains("alert-success' role='alert'>Solicitud actualizada correctamente.", s.Page)
        Assert.Equal("Asistencia confirmada", s.Text("lbl_statusUsoId"))
        s.PostBack(path, "btnConfUsadoID", "")
        Assert.Equal("Usado", s.Text("lbl_statusUsoId"))
    End Sub
End Class
