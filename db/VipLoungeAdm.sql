-- VipLoungeAdm database for MariaDB: tables, the 14 stored procedures that src/request.vb calls
-- (reached through the SQL Server stand-in in stubs/sqlserver) and seed data.
-- Loading it drops and creates the database afresh.
DROP DATABASE IF EXISTS VipLoungeAdm;
CREATE DATABASE VipLoungeAdm CHARACTER SET utf8mb4 COLLATE utf8mb4_unicode_ci;
USE VipLoungeAdm;

CREATE TABLE tipo_aliado (
    Id_TipoAliado INT AUTO_INCREMENT PRIMARY KEY,
    Nombre VARCHAR(100) NOT NULL,
    Activo BOOLEAN NOT NULL DEFAULT 1,
    Comercial BOOLEAN NOT NULL DEFAULT 0,
    Consolidador BOOLEAN NOT NULL DEFAULT 0
);

CREATE TABLE aliado (
    id_aliado INT AUTO_INCREMENT PRIMARY KEY,
    Nombre VARCHAR(150) NOT NULL,
    RazonSocial VARCHAR(150),
    Rif VARCHAR(20),
    Cedula VARCHAR(20),
    Direccion VARCHAR(300),
    Email1 VARCHAR(150),
    Email2 VARCHAR(150),
    TipoCedula VARCHAR(2),
    TipoRif VARCHAR(2),
    Notas VARCHAR(500),
    Activo BOOLEAN NOT NULL DEFAULT 1,
    Telefono VARCHAR(30),
    Celular VARCHAR(30),
    IdAgenciaCapto INT NOT NULL DEFAULT 0,
    Id_TipoAliado INT NOT NULL REFERENCES tipo_aliado (Id_TipoAliado),
    FechaRegistro DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE tipo_usuario (
    Id_TipoUsuario INT PRIMARY KEY,
    Nombre VARCHAR(50) NOT NULL
);

CREATE TABLE usuario (
    Id_Usuario INT AUTO_INCREMENT PRIMARY KEY,
    id_aliado INT NULL REFERENCES aliado (id_aliado),
    Id_Rol INT NOT NULL,
    Id_TipoUsuario INT NOT NULL REFERENCES tipo_usuario (Id_TipoUsuario),
    Activo BOOLEAN NOT NULL DEFAULT 1,
    BitAdmin BOOLEAN NOT NULL DEFAULT 0,
    BitAliado BOOLEAN NOT NULL DEFAULT 0,
    BitProveedor BOOLEAN NOT NULL DEFAULT 0,
    Clave VARCHAR(100) NOT NULL,
    Usuario VARCHAR(50) NOT NULL UNIQUE,
    Registro DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
    EmplNombre VARCHAR(100),
    EmplApellido VARCHAR(100),
    EmplIdentf VARCHAR(20),
    EmplCargo VARCHAR(100),
    EmplEmail VARCHAR(150),
    EmplTelf VARCHAR(30),
    EmplCelular VARCHAR(30),
    EmplActivo BOOLEAN NOT NULL DEFAULT 1
);

CREATE TABLE proveedor (
    Id_Proveedor INT AUTO_INCREMENT PRIMARY KEY,
    Nombre VARCHAR(150) NOT NULL,
    RazonSocial VARCHAR(150),
    Rif VARCHAR(20),
    TipoRif VARCHAR(2),
    Cedula VARCHAR(20),
    Direccion VARCHAR(300),
    Email1 VARCHAR(150),
    Email2 VARCHAR(150),
    Contacto VARCHAR(150),
    Telefono VARCHAR(30),
    Telefono2 VARCHAR(30),
    Fax VARCHAR(30),
    Celular VARCHAR(30),
    Activo BOOLEAN NOT NULL DEFAULT 1,
    FechaRegistro DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

CREATE TABLE servicio (
    Id_Servicio INT AUTO_INCREMENT PRIMARY KEY,
    Nombre VARCHAR(150) NOT NULL,
    Id_TipoServicio INT NOT NULL,
    Activo BOOLEAN NOT NULL DEFAULT 1
);

CREATE TABLE tarifa (
    Id_Tarifa INT AUTO_INCREMENT PRIMARY KEY,
    Id_Proveedor INT NOT NULL REFERENCES proveedor (Id_Proveedor),
    Id_Servicio INT NOT NULL REFERENCES servicio (Id_Servicio),
    Monto DECIMAL(18, 2) NOT NULL,
    Activo BOOLEAN NOT NULL DEFAULT 1
);

CREATE TABLE aerolinea (
    Id_Aerolinea INT AUTO_INCREMENT PRIMARY KEY,
    Codigo VARCHAR(3) NOT NULL,
    Nombre VARCHAR(100) NOT NULL
);

CREATE TABLE aeropuerto (
    Id_Aeropuerto INT AUTO_INCREMENT PRIMARY KEY,
    Codigo VARCHAR(3) NOT NULL,
    Nombre VARCHAR(150) NOT NULL,
    Ciudad VARCHAR(100) NOT NULL
);

CREATE TABLE tipo_pax (
    Id_TipoPax INT AUTO_INCREMENT PRIMARY KEY,
    Nombre VARCHAR(50) NOT NULL
);

CREATE TABLE pasajero (
    Id_Pax INT AUTO_INCREMENT PRIMARY KEY,
    Id_TipoPax INT NOT NULL REFERENCES tipo_pax (Id_TipoPax),
    id_aliado INT NULL REFERENCES aliado (id_aliado),
    Nombre VARCHAR(100),
    Apellido VARCHAR(100),
    NombreCompleto VARCHAR(200),
    TipoDoc VARCHAR(2),
    Cedula VARCHAR(20),
    TipoRif VARCHAR(2),
    Rif VARCHAR(20),
    Pasaporte VARCHAR(20),
    Celular VARCHAR(30),
    Telefono VARCHAR(30),
    Email VARCHAR(150),
    Sexo VARCHAR(1)
);

CREATE TABLE estatus_solicitud (
    Id_Estatus INT PRIMARY KEY,
    Nombre VARCHAR(50) NOT NULL
);

CREATE TABLE estatus_uso (
    Id_EstatusUso INT PRIMARY KEY,
    Nombre VARCHAR(50) NOT NULL
);

CREATE TABLE solicitud (
    Id_Solicitud INT AUTO_INCREMENT PRIMARY KEY,
    Id_TipoServicio INT NOT NULL,
    Id_Servicio INT NULL REFERENCES servicio (Id_Servicio),
    id_aliado INT NULL REFERENCES aliado (id_aliado),
    Id_Tarifa INT NULL REFERENCES tarifa (Id_Tarifa),
    Id_AdcTraslado INT NOT NULL DEFAULT 0,
    Id_AdcAsistencia INT NOT NULL DEFAULT 0,
    Id_Estatus INT NOT NULL DEFAULT 1 REFERENCES estatus_solicitud (Id_Estatus),
    FechaSolicitud DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
    FechaServicio DATE,
    HoraServicio VARCHAR(8),
    VigDesde DATE,
    HoraDesde VARCHAR(8),
    VigHasta DATE,
    HoraHasta VARCHAR(8),
    CantPax INT NOT NULL DEFAULT 1,
    Observaciones VARCHAR(500),
    Registro INT NULL,
    MotivoAnula VARCHAR(500),
    AnuladoPor INT NULL,
    FechaAnula DATETIME NULL
);

CREATE TABLE solicitud_pax (
    Id_SolctdxPax INT AUTO_INCREMENT PRIMARY KEY,
    Id_Solicitud INT NOT NULL REFERENCES solicitud (Id_Solicitud),
    Id_Pax INT NOT NULL REFERENCES pasajero (Id_Pax),
    Id_EstatusUso INT NOT NULL DEFAULT 1 REFERENCES estatus_uso (Id_EstatusUso),
    CodValidaUso VARCHAR(20)
);

CREATE TABLE ticket (
    Id_Ticket INT AUTO_INCREMENT PRIMARY KEY,
    Id_SolctdxPax INT NOT NULL REFERENCES solicitud_pax (Id_SolctdxPax),
    NoTkt VARCHAR(20),
    Localizador VARCHAR(10),
    ServSalida BOOLEAN NOT NULL DEFAULT 0,
    ServLlegada BOOLEAN NOT NULL DEFAULT 0
);

CREATE TABLE ticket_segmento (
    Id_Segmento INT AUTO_INCREMENT PRIMARY KEY,
    Id_Ticket INT NOT NULL REFERENCES ticket (Id_Ticket),
    NoSegmento INT NOT NULL DEFAULT 1,
    Segmento VARCHAR(20),
    CodLa VARCHAR(3),
    NoVuelo VARCHAR(10),
    Origen VARCHAR(3),
    Destino VARCHAR(3),
    FecSalida DATE,
    FecLlegada DATE,
    HoraSalida VARCHAR(8),
    HoraLlegada VARCHAR(8)
);

-- Stand-in for SQL Server's Database Mail: sp_EnviarCorreo queues each mail here; nothing sends it.
CREATE TABLE correo_cola (
    Id_Correo INT AUTO_INCREMENT PRIMARY KEY,
    Remitente VARCHAR(150),
    Receptor VARCHAR(500),
    Copia VARCHAR(500),
    Asunto VARCHAR(300),
    Mensaje TEXT,
    FechaCola DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

CREATE PROCEDURE sp_ListarUsuarios(IN ID_USER INT, IN `USER` VARCHAR(50), IN CLAVE VARCHAR(100), IN LOGIN BOOLEAN)
BEGIN
    SELECT u.Id_Usuario, u.id_aliado, u.Id_Rol, u.Id_TipoUsuario, u.Activo, u.BitAdmin, u.BitAliado,
           u.BitProveedor, u.Clave, u.Usuario, a.Activo AS AliadoActivo, a.IdAgenciaCapto, a.Direccion,
           a.Email1, a.Email2, a.Cedula, a.Nombre AS AliadoNombre, a.Rif, a.Notas, a.RazonSocial,
           a.Id_TipoAliado, a.TipoCedula, a.TipoRif, u.Registro, tu.Nombre AS TipoUser,
           ta.Nombre AS TipoAliado, u.EmplNombre, u.EmplApellido, u.EmplIdentf, u.EmplCargo,
           u.EmplEmail, u.EmplTelf, u.EmplCelular, u.EmplActivo
    FROM usuario u
    JOIN tipo_usuario tu ON tu.Id_TipoUsuario = u.Id_TipoUsuario
    LEFT JOIN aliado a ON a.id_aliado = u.id_aliado
    LEFT JOIN tipo_aliado ta ON ta.Id_TipoAliado = a.Id_TipoAliado
    WHERE IF(LOGIN, u.Usuario = `USER` AND u.Clave = CLAVE,
             IFNULL(ID_USER, 0) = 0 OR u.Id_Usuario = ID_USER)
    ORDER BY u.Id_Usuario;
END //

CREATE PROCEDURE sp_ListarAliados(IN TODOS BOOLEAN, IN ID_AGENCIA_CAPTO INT, IN ACTIVO BOOLEAN, IN ID_ALIADO INT)
BEGIN
    SELECT a.id_aliado, a.Nombre, a.RazonSocial, a.Rif, a.Cedula, a.Direccion, a.Email1, a.Email2,
           a.TipoCedula, a.TipoRif, a.Notas, a.Activo, a.Telefono, a.Celular, a.IdAgenciaCapto,
           a.Id_TipoAliado, ta.Nombre AS TipoAliado, a.FechaRegistro
    FROM aliado a
    JOIN tipo_aliado ta ON ta.Id_TipoAliado = a.Id_TipoAliado
    WHERE (TODOS OR IFNULL(ID_ALIADO, 0) = 0 OR a.id_aliado = ID_ALIADO)
      AND (IFNULL(ID_AGENCIA_CAPTO, 0) = 0 OR a.IdAgenciaCapto = ID_AGENCIA_CAPTO)
      AND (NOT ACTIVO OR a.Activo)
    ORDER BY a.id_aliado;
END //

CREATE PROCEDURE sp_ListarTipoAliado(IN TODOS BOOLEAN, IN ACTIVO BOOLEAN, IN COMERCIAL BOOLEAN, IN CONSOLIDADOR BOOLEAN)
BEGIN
    SELECT t.Id_TipoAliado, t.Nombre, t.Activo, t.Comercial, t.Consolidador
    FROM tipo_aliado t
    WHERE (NOT ACTIVO OR t.Activo) AND (NOT COMERCIAL OR t.Comercial) AND (NOT CONSOLIDADOR OR t.Consolidador)
    ORDER BY t.Id_TipoAliado;
END //

CREATE PROCEDURE sp_ListarServicios(IN TODOS BOOLEAN, IN ACTIVOS BOOLEAN)
BEGIN
    SELECT Id_Servicio, Nombre, Id_TipoServicio, Activo
    FROM servicio
    WHERE NOT ACTIVOS OR Activo
    ORDER BY Id_Servicio;
END //

CREATE PROCEDURE sp_ListarProveedor(IN TODOS BOOLEAN, IN ACTIVOS BOOLEAN, IN ID_PROV INT)
BEGIN
    SELECT Id_Proveedor, Nombre, RazonSocial, Rif, TipoRif, Cedula, Direccion, Email1, Email2,
           Contacto, Telefono, Telefono2, Fax, Celular, Activo, FechaRegistro
    FROM proveedor
    WHERE (TODOS OR IFNULL(ID_PROV, 0) = 0 OR Id_Proveedor = ID_PROV)
      AND (NOT ACTIVOS OR Activo)
    ORDER BY Id_Proveedor;
END //

CREATE PROCEDURE sp_ListarTarifaxServicio(IN ID_PROVEEDOR INT, IN ID_SERVICIO INT)
BEGIN
    SELECT t.Id_Tarifa, t.Id_Proveedor, p.Nombre AS Proveedor, t.Id_Servicio, s.Nombre AS Servicio,
           t.Monto, t.Activo
    FROM tarifa t
    JOIN proveedor p ON p.Id_Proveedor = t.Id_Proveedor
    JOIN servicio s ON s.Id_Servicio = t.Id_Servicio
    WHERE (IFNULL(ID_PROVEEDOR, 0) = 0 OR t.Id_Proveedor = ID_PROVEEDOR)
      AND (IFNULL(ID_SERVICIO, 0) = 0 OR t.Id_Servicio = ID_SERVICIO)
    ORDER BY t.Id_Tarifa;
END //

CREATE PROCEDURE sp_ListarTipoPax(IN ID_TIPOPAX INT)
BEGIN
    SELECT t.Id_TipoPax, t.Nombre FROM tipo_pax t
    WHERE IFNULL(ID_TIPOPAX, 0) = 0 OR t.Id_TipoPax = ID_TIPOPAX
    ORDER BY t.Id_TipoPax;
END //

CREATE PROCEDURE sp_ListarAerolineas(IN ID_LA INT, IN COD_LA VARCHAR(3))
BEGIN
    SELECT Id_Aerolinea, Codigo, Nombre FROM aerolinea
    WHERE (IFNULL(ID_LA, 0) = 0 OR Id_Aerolinea = ID_LA)
      AND (IFNULL(COD_LA, '') = '' OR Codigo = COD_LA)
    ORDER BY Id_Aerolinea;
END //

CREATE PROCEDURE sp_ListarAreopuertos()
BEGIN
    SELECT Id_Aeropuerto, Codigo, Nombre, Ciudad FROM aeropuerto ORDER BY Id_Aeropuerto;
END //

-- One row per passenger of a request; the pages read the columns by position.
CREATE PROCEDURE sp_ListarSolicitudes(IN ID_SOLICITUD INT, IN ID_TIPOSERV VARCHAR(10), IN ID_PROVEEDOR INT, IN ID_SOLCTDXPAX INT)
BEGIN
    SELECT s.Id_Solicitud, s.Id_TipoServicio, s.Id_Servicio, s.id_aliado, t.Id_Proveedor,
           s.FechaSolicitud, s.FechaServicio, s.HoraServicio, s.Id_Estatus, s.VigDesde, s.VigHasta,
           s.Observaciones, sv.Nombre AS Servicio, a.Nombre AS Aliado, es.Nombre AS Estatus,
           s.CantPax, s.Registro, s.MotivoAnula, s.AnuladoPor, s.FechaAnula, tk.NoTkt,
           tk.ServLlegada, tk.ServSalida, tk.Localizador, s.Id_Tarifa, t.Monto, p.Nombre AS Proveedor,
           sg.FecSalida, sg.FecLlegada, sg.Origen, sg.Destino, sg.HoraSalida, sg.HoraLlegada,
           sg.NoVuelo, la.Nombre AS Aerolinea, sg.NoSegmento, px.Id_Pax,
           px.NombreCompleto AS Pasajero, px.TipoDoc, px.Cedula, px.Celular, px.Telefono, px.Email,
           sp.Id_EstatusUso, eu.Nombre AS EstatusUso, sp.Id_SolctdxPax, sp.CodValidaUso
    FROM solicitud s
    JOIN estatus_solicitud es ON es.Id_Estatus = s.Id_Estatus
    JOIN solicitud_pax sp ON sp.Id_Solicitud = s.Id_Solicitud
    JOIN pasajero px ON px.Id_Pax = sp.Id_Pax
    JOIN estatus_uso eu ON eu.Id_EstatusUso = sp.Id_EstatusUso
    LEFT JOIN servicio sv ON sv.Id_Servicio = s.Id_Servicio
    LEFT JOIN aliado a ON a.id_aliado = s.id_aliado
    LEFT JOIN tarifa t ON t.Id_Tarifa = s.Id_Tarifa
    LEFT JOIN proveedor p ON p.Id_Proveedor = t.Id_Proveedor
    LEFT JOIN ticket tk ON tk.Id_SolctdxPax = sp.Id_SolctdxPax
    LEFT JOIN ticket_segmento sg ON sg.Id_Ticket = tk.Id_Ticket AND sg.NoSegmento = 1
    LEFT JOIN aerolinea la ON la.Codigo = sg.CodLa
    WHERE (IFNULL(ID_SOLICITUD, 0) = 0 OR s.Id_Solicitud = ID_SOLICITUD)
      AND (IFNULL(ID_TIPOSERV, '0') IN ('', '0') OR s.Id_TipoServicio = ID_TIPOSERV)
      AND (IFNULL(ID_PROVEEDOR, 0) = 0 OR t.Id_Proveedor = ID_PROVEEDOR)
      AND (IFNULL(ID_SOLCTDXPAX, 0) = 0 OR sp.Id_SolctdxPax = ID_SOLCTDXPAX)
    ORDER BY s.Id_Solicitud, sp.Id_SolctdxPax;
END //

-- A salon-VIP request (service type 1) for one passenger: a new passenger, or ID_PAX when
-- BIT_EXISTE_PAX; ID_ADC_SALON is the lounge's rate (tarifa), which names service and supplier.
CREATE PROCEDURE sp_RegistroSolicitud_SalonVip(
    IN REGISTRO INT, IN FECHA_SERVICIO VARCHAR(20), IN HORA_SERVICIO VARCHAR(8),
    IN VIG_DESDE VARCHAR(20), IN HORA_DESDE VARCHAR(8), IN VIG_HASTA VARCHAR(20), IN HORA_HASTA VARCHAR(8),
    IN CANT_PAX INT, IN OBSERVACIONES VARCHAR(500),
    IN TIPO_PAX INT, IN ID_ALIADO_PAX INT, IN NAME_PAX VARCHAR(100), IN APELLIDO_PAX VARCHAR(100),
    IN FULLNAME_PAX VARCHAR(200), IN TIPO_DOC VARCHAR(2), IN CEDULA_PAX VARCHAR(20),
    IN TIPO_RIF_PAX VARCHAR(2), IN RIF_PAX VARCHAR(20), IN PASAPORTE_PAX VARCHAR(20),
    IN TELEFONO_PAX VARCHAR(30), IN EMAIL_PAX VARCHAR(150), IN SEXO_PAX VARCHAR(1),
    IN ID_ADC_SALON INT, IN ID_ADC_TRASLADO INT, IN ID_ADC_ASISTENCIA INT,
    IN BIT_EXISTE_PAX BOOLEAN, IN ID_PAX INT, IN NO_TKT VARCHAR(20), IN LOCALIZADOR_TKT VARCHAR(10),
    IN BIT_SERV_SALIDA BOOLEAN, IN BIT_SERV_LLEGADA BOOLEAN,
    IN TKT_NO_SEGMENTO INT, IN TKT_SEGMENTO VARCHAR(20), IN TKT_COD_LA VARCHAR(3), IN TKT_NO_VUELO VARCHAR(10),
    IN TKT_ORIGEN VARCHAR(3), IN TKT_DESTINO VARCHAR(3), IN TKT_FEC_SALIDA VARCHAR(20), IN TKT_FEC_LLEGADA VARCHAR(20),
    IN TKT_HORA_SALIDA VARCHAR(8), IN TKT_HORA_LLEGADA VARCHAR(8),
    IN ID_ESTATUS_USO INT, IN COD_VALIDA_USO VARCHAR(20), OUT INT_ERROR INT)
proc: BEGIN
    DECLARE v_pax INT;
    DECLARE v_solicitud INT;
    DECLARE v_solctdxpax INT;
    DECLARE EXIT HANDLER FOR SQLEXCEPTION
    BEGIN
        ROLLBACK;
        SET INT_ERROR = 1;
    END;

    SET INT_ERROR = 1;
    START TRANSACTION;
    IF BIT_EXISTE_PAX THEN
        SELECT p.Id_Pax INTO v_pax FROM pasajero p WHERE p.Id_Pax = ID_PAX;
        IF v_pax IS NULL THEN
            ROLLBACK;
            LEAVE proc;
        END IF;
    ELSE
        INSERT INTO pasajero (Id_TipoPax, id_aliado, Nombre, Apellido, NombreCompleto, TipoDoc, Cedula,
                              TipoRif, Rif, Pasaporte, Telefono, Email, Sexo)
        VALUES (TIPO_PAX, NULLIF(ID_ALIADO_PAX, 0), NAME_PAX, APELLIDO_PAX,
                IFNULL(FULLNAME_PAX, CONCAT_WS(' ', NAME_PAX, APELLIDO_PAX)), TIPO_DOC, CEDULA_PAX,
                TIPO_RIF_PAX, RIF_PAX, PASAPORTE_PAX, TELEFONO_PAX, EMAIL_PAX, SEXO_PAX);
        SET v_pax = LAST_INSERT_ID();
    END IF;

    INSERT INTO solicitud (Id_TipoServicio, Id_Servicio, id_aliado, Id_Tarifa, Id_AdcTraslado,
                           Id_AdcAsistencia, FechaServicio, HoraServicio, VigDesde, HoraDesde, VigHasta,
                           HoraHasta, CantPax, Observaciones, Registro)
    SELECT 1, (SELECT Id_Servicio FROM tarifa WHERE Id_Tarifa = ID_ADC_SALON), NULLIF(ID_ALIADO_PAX, 0),
           NULLIF(ID_ADC_SALON, 0), IFNULL(ID_ADC_TRASLADO, 0), IFNULL(ID_ADC_ASISTENCIA, 0),
           FECHA_SERVICIO, HORA_SERVICIO, VIG_DESDE, HORA_DESDE, VIG_HASTA, HORA_HASTA,
           IF(IFNULL(CANT_PAX, 0) > 0, CANT_PAX, 1), OBSERVACIONES, REGISTRO;
    SET v_solicitud = LAST_INSERT_ID();

    INSERT INTO solicitud_pax (Id_Solicitud, Id_Pax, Id_EstatusUso, CodValidaUso)
    VALUES (v_solicitud, v_pax, IF(IFNULL(ID_ESTATUS_USO, 0) > 0, ID_ESTATUS_USO, 1), COD_VALIDA_USO);
    SET v_solctdxpax = LAST_INSERT_ID();

    INSERT INTO ticket (Id_SolctdxPax, NoTkt, Localizador, ServSalida, ServLlegada)
    VALUES (v_solctdxpax, NO_TKT, LOCALIZADOR_TKT, IFNULL(BIT_SERV_SALIDA, 0), IFNULL(BIT_SERV_LLEGADA, 0));

    INSERT INTO ticket_segmento (Id_Ticket, NoSegmento, Segmento, CodLa, NoVuelo, Origen, Destino,
                                 FecSalida, FecLlegada, HoraSalida, HoraLlegada)
    VALUES (LAST_INSERT_ID(), IF(IFNULL(TKT_NO_SEGMENTO, 0) > 0, TKT_NO_SEGMENTO, 1), TKT_SEGMENTO,
            TKT_COD_LA, TKT_NO_VUELO, TKT_ORIGEN, TKT_DESTINO, TKT_FEC_SALIDA, TKT_FEC_LLEGADA,
            TKT_HORA_SALIDA, TKT_HORA_LLEGADA);
    COMMIT;
    SET INT_ERROR = 0;
END //

-- BIT_ANULAR cancels the request (status 3) with the motive and who did it.
CREATE PROCEDURE sp_ActualizarSolicitud_SV(IN ID_SOLICITUD INT, IN BIT_ANULAR BOOLEAN, IN MOTIVO_ANULA VARCHAR(500), IN REGISTRO INT, OUT INT_ERROR INT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM solicitud s WHERE s.Id_Solicitud = ID_SOLICITUD) THEN
        SET INT_ERROR = 1;
    ELSE
        IF BIT_ANULAR THEN
            UPDATE solicitud s
            SET s.Id_Estatus = 3, s.MotivoAnula = MOTIVO_ANULA, s.AnuladoPor = REGISTRO, s.FechaAnula = NOW()
            WHERE s.Id_Solicitud = ID_SOLICITUD;
        END IF;
        SET INT_ERROR = 0;
    END IF;
END //

CREATE PROCEDURE sp_ActualizarUsoSalonVip(IN ID_PAXSOLCTD INT, IN ID_STATUS_USO INT, OUT INT_ERROR INT)
BEGIN
    IF NOT EXISTS (SELECT 1 FROM solicitud_pax WHERE Id_SolctdxPax = ID_PAXSOLCTD)
       OR NOT EXISTS (SELECT 1 FROM estatus_uso WHERE Id_EstatusUso = ID_STATUS_USO) THEN
        SET INT_ERROR = 1;
    ELSE
        UPDATE solicitud_pax SET Id_EstatusUso = ID_STATUS_USO WHERE Id_SolctdxPax = ID_PAXSOLCTD;
        SET INT_ERROR = 0;
    END IF;
END //

CREATE PROCEDURE sp_EnviarCorreo(IN strRemitente VARCHAR(150), IN strReceptor VARCHAR(500), IN strReceptorCopy VARCHAR(500), IN strMensaje TEXT, IN strsubject VARCHAR(300), OUT INT_ERROR INT)
BEGIN
    INSERT INTO correo_cola (Remitente, Receptor, Copia, Asunto, Mensaje)
    VALUES (strRemitente, strReceptor, strReceptorCopy, strsubject, strMensaje);
    SET INT_ERROR = 0;
END //

CREATE PROCEDURE sp_RegistroProveedor(IN NOMBRE VARCHAR(150), IN RAZON_SOCIAL VARCHAR(150), IN TIPO_RIF VARCHAR(2), IN RIF VARCHAR(20),
                                      IN EMAIL1 VARCHAR(150), IN EMAIL2 VARCHAR(150), IN TELEFONO VARCHAR(30), IN CELULAR VARCHAR(30),
                                      IN DIRECCION VARCHAR(300), OUT INT_ERROR INT)
BEGIN
    INSERT INTO proveedor (Nombre, RazonSocial, TipoRif, Rif, Email1, Email2, Telefono, Celular, Direccion, Activo, FechaRegistro)
    VALUES (NOMBRE, RAZON_SOCIAL, TIPO_RIF, RIF, EMAIL1, EMAIL2, TELEFONO, CELULAR, DIRECCION, 1, NOW());
    SET INT_ERROR = 0;
END //

DELIMITER ;

-- Seed data
INSERT INTO tipo_aliado (Id_TipoAliado, Nombre, Activo, Comercial, Consolidador) VALUES
    (1, 'Agencia de viajes', 1, 1, 0),
    (2, 'Consolidador', 1, 0, 1);

INSERT INTO aliado (id_aliado, Nombre, RazonSocial, Rif, Cedula, Direccion, Email1, Email2, TipoCedula, TipoRif,
                    Notas, Activo, Telefono, Celular, IdAgenciaCapto, Id_TipoAliado, FechaRegistro) VALUES
    (1, 'Viajes Caribe', 'Viajes Caribe C.A.', '301234567', '12345678', 'Av. Principal, Caracas',
     'ventas@viajescaribe.example', 'admin@viajescaribe.example', 'V', 'J', '', 1, '0212-5550101',
     '0414-5550101', 0, 1, '2026-01-10 09:00:00'),
    (2, 'Turismo Andino', 'Turismo Andino S.A.', '302345678', '23456789', 'Calle 5, Mérida',
     'info@turismoandino.example', 'reservas@turismoandino.example', 'V', 'J', '', 1, '0274-5550202',
     '0416-5550202', 1, 1, '2026-02-15 10:30:00'),
    (3, 'Consolidadora Global', 'Consolidadora Global C.A.', '303456789', '34567890', 'Av. Bolívar, Valencia',
     'ops@consglobal.example', 'pagos@consglobal.example', 'V', 'J', '', 1, '0241-5550303',
     '0424-5550303', 0, 2, '2026-03-20 11:45:00');

INSERT INTO tipo_usuario (Id_TipoUsuario, Nombre) VALUES (1, 'Administrador'), (2, 'Aliado');

INSERT INTO usuario (Id_Usuario, id_aliado, Id_Rol, Id_TipoUsuario, Activo, BitAdmin, BitAliado, BitProveedor,
                     Clave, Usuario, Registro, EmplNombre, EmplApellido, EmplIdentf, EmplCargo, EmplEmail,
                     EmplTelf, EmplCelular, EmplActivo) VALUES
    (1, NULL, 1, 1, 1, 1, 0, 0, 'admin123', 'admin', '2026-01-01 08:00:00', 'Ana', 'Pérez', 'V-10111222',
     'Administradora', 'ana.perez@viplounge.example', '0212-5550000', '0414-5550000', 1),
    (2, 1, 2, 2, 1, 0, 1, 0, 'caribe123', 'caribe', '2026-01-10 09:00:00', 'Luis', 'Gómez', 'V-20333444',
     'Agente', 'luis.gomez@viajescaribe.example', '0212-5550102', '0414-5550102', 1);

INSERT INTO proveedor (Id_Proveedor, Nombre, RazonSocial, Rif, TipoRif, Cedula, Direccion, Email1, Email2, Contacto,
                       Telefono, Telefono2, Fax, Celular, Activo, FechaRegistro) VALUES
    (1, 'Salón Sky Lounge', 'Sky Lounge C.A.', '401234567', 'J', '', 'Aeropuerto Internacional, Maiquetía',
     'contacto@skylounge.example', 'facturas@skylounge.example', 'María Rojas', '0212-5551001', '0212-5551002',
     '', '0414-5551001', 1, '2026-01-05 08:00:00'),
    (2, 'Traslados Express', 'Traslados Express S.A.', '402345678', 'J', '', 'Av. Aeropuerto, Maiquetía',
     'ventas@trasladosexpress.example', 'ops@trasladosexpress.example', 'José Díaz', '0212-5552001', '',
     '', '0416-5552001', 1, '2026-01-06 08:00:00'),
    (3, 'Asistencia VIP', 'Asistencia VIP C.A.', '403456789', 'J', '', 'Terminal Nacional, Maiquetía',
     'info@asistenciavip.example', 'admin@asistenciavip.example', 'Carla Suárez', '0212-5553001', '',
     '', '0424-5553001', 0, '2026-01-07 08:00:00');

INSERT INTO servicio (Id_Servicio, Nombre, Id_TipoServicio, Activo) VALUES
    (1, 'Salón VIP', 1, 1), (2, 'Traslado', 2, 1), (3, 'Asistencia en aeropuerto', 3, 1);

INSERT INTO tarifa (Id_Tarifa, Id_Proveedor, Id_Servicio, Monto, Activo) VALUES
    (1, 1, 1, 45.00, 1), (2, 2, 2, 30.50, 1), (3, 3, 3, 25.00, 1);

INSERT INTO aerolinea (Id_Aerolinea, Codigo, Nombre) VALUES
    (1, 'AV', 'Avianca'), (2, 'CM', 'Copa Airlines'), (3, 'IB', 'Iberia');

INSERT INTO aeropuerto (Id_Aeropuerto, Codigo, Nombre, Ciudad) VALUES
    (1, 'CCS', 'Aeropuerto Internacional Simón Bolívar', 'Maiquetía'),
    (2, 'PTY', 'Aeropuerto Internacional de Tocumen', 'Panamá'),
    (3, 'MAD', 'Aeropuerto Adolfo Suárez Madrid-Barajas', 'Madrid');

INSERT INTO tipo_pax (Id_TipoPax, Nombre) VALUES (1, 'Adulto'), (2, 'Niño'), (3, 'Infante');

INSERT INTO estatus_solicitud (Id_Estatus, Nombre) VALUES (1, 'Registrada'), (2, 'Confirmada'), (3, 'Anulada');
INSERT INTO estatus_uso (Id_EstatusUso, Nombre) VALUES (1, 'Pendiente'), (2, 'Asistencia confirmada'), (3, 'Usado');

INSERT INTO pasajero (Id_Pax, Id_TipoPax, id_aliado, Nombre, Apellido, NombreCompleto, TipoDoc, Cedula, Pasaporte,
                      Celular, Telefono, Email, Sexo) VALUES
    (1, 1, 1, 'Carlos', 'Mendoza', 'Carlos Mendoza', 'V', '11222333', 'P1122233', '0414-6660001', '0212-6660001',
     'carlos.mendoza@mail.example', 'M'),
    (2, 1, 2, 'Elena', 'Torres', 'Elena Torres', 'V', '12333444', 'P1233344', '0416-6660002', '0274-6660002',
     'elena.torres@mail.example', 'F'),
    (3, 2, 2, 'Pablo', 'Torres', 'Pablo Torres', 'V', '30444555', 'P3044455', '0416-6660003', '0274-6660003',
     'pablo.torres@mail.example', 'M'),
    (4, 1, 3, 'Rosa', 'Linares', 'Rosa Linares', 'V', '13444555', 'P1344455', '0424-6660004', '0241-6660004',
     'rosa.linares@mail.example', 'F'),
    (5, 1, 1, 'Miguel', 'Castro', 'Miguel Castro', 'V', '14555666', 'P1455566', '0414-6660005', '0212-6660005',
     'miguel.castro@mail.example', 'M');

-- 1: one passenger; 2: two passengers; 3: already cancelled; 4: one passenger, kept for cancelling.
INSERT INTO solicitud (Id_Solicitud, Id_TipoServicio, Id_Servicio, id_aliado, Id_Tarifa, Id_Estatus, FechaSolicitud,
                       FechaServicio, HoraServicio, CantPax, Observaciones, Registro, MotivoAnula, AnuladoPor, FechaAnula) VALUES
    (1, 1, 1, 1, 1, 1, '2026-12-01 10:00:00', '2026-12-20', '08:30', 1, '', 2, NULL, NULL, NULL),
    (2, 1, 1, 2, 1, 2, '2026-12-02 11:00:00', '2026-12-22', '14:00', 2, 'Familia', 1, NULL, NULL, NULL),
    (3, 1, 1, 3, 1, 3, '2026-12-03 12:00:00', '2026-12-24', '06:00', 1, '', 1, 'Vuelo cancelado', 1, '2026-12-04 09:00:00'),
    (4, 1, 1, 1, 1, 1, '2026-12-05 09:00:00', '2026-12-28', '17:45', 1, '', 2, NULL, NULL, NULL);

INSERT INTO solicitud_pax (Id_SolctdxPax, Id_Solicitud, Id_Pax, Id_EstatusUso, CodValidaUso) VALUES
    (1, 1, 1, 1, 'SV-0001'), (2, 2, 2, 2, 'SV-0002'), (3, 2, 3, 2, 'SV-0003'), (4, 3, 4, 1, 'SV-0004'),
    (5, 4, 5, 1, 'SV-0005');

INSERT INTO ticket (Id_Ticket, Id_SolctdxPax, NoTkt, Localizador, ServSalida, ServLlegada) VALUES
    (1, 1, '1342100000001', 'ABC123', 1, 0), (2, 2, '2302100000002', 'DEF456', 0, 1),
    (3, 3, '2302100000003', 'DEF456', 0, 1), (4, 4, '0752100000004', 'GHI789', 1, 0),
    (5, 5, '1342100000005', 'JKL012', 1, 0);

INSERT INTO ticket_segmento (Id_Ticket, NoSegmento, Segmento, CodLa, NoVuelo, Origen, Destino, FecSalida, FecLlegada,
                             HoraSalida, HoraLlegada) VALUES
    (1, 1, 'CCS-PTY', 'CM', 'CM221', 'CCS', 'PTY', '2026-12-20', '2026-12-20', '10:30', '12:45'),
    (2, 1, 'PTY-CCS', 'CM', 'CM222', 'PTY', 'CCS', '2026-12-22', '2026-12-22', '13:00', '15:10'),
    (3, 1, 'PTY-CCS', 'CM', 'CM222', 'PTY', 'CCS', '2026-12-22', '2026-12-22', '13:00', '15:10'),
    (4, 1, 'CCS-MAD', 'IB', 'IB6674', 'CCS', 'MAD', '2026-12-24', '2026-12-25', '08:00', '23:20'),
    (5, 1, 'CCS-BOG', 'AV', 'AV61', 'CCS', 'BOG', '2026-12-28', '2026-12-28', '19:45', '21:30');
