-- Version control and updates: modules of the applications, their change records (versions),
-- the download paths (FTP server where versions are published) and what the distribution web
-- service reads.

-- Folder of the built program on this machine: the seed modules are installed there.
\set ruta `realpath -m ../src/bin/Debug/net48`

CREATE TABLE Modulo (
    IdModulo serial PRIMARY KEY,
    IdAplicacion integer NOT NULL,
    Nombre varchar(100) NOT NULL,
    RutaInstalacion varchar(500) NOT NULL,
    ArchivoMaestro varchar(200) NOT NULL,
    TipoListados boolean NOT NULL DEFAULT false,
    ArchivoRAR varchar(200) NOT NULL DEFAULT '',
    VersionPrincipal integer NOT NULL DEFAULT 0,
    VersionSecundaria integer NOT NULL DEFAULT 0
);

CREATE TABLE RegistroCambios (
    IdRegistroCambios serial PRIMARY KEY,
    IdModulo integer NOT NULL REFERENCES Modulo,
    FechaInicioDesarrollo timestamp NOT NULL,
    VersionPrincipal integer NOT NULL,
    VersionSecundaria integer NOT NULL,
    Texto text NOT NULL DEFAULT '',
    Publicado integer NOT NULL DEFAULT 0,
    FechaPublicacion timestamp
);

CREATE TABLE RutasDescarga (
    IdRutaDescarga serial PRIMARY KEY,
    IdAplicacion integer NOT NULL,
    Servidor varchar(200) NOT NULL,
    Usuario varchar(100) NOT NULL,
    Contrasena varchar(100) NOT NULL,
    Principal integer NOT NULL DEFAULT 0
);

-- The program itself (file version of its .exe) and a listados module (Version table of its XML).
INSERT INTO Modulo (IdAplicacion, Nombre, RutaInstalacion, ArchivoMaestro, TipoListados, ArchivoRAR, VersionPrincipal, VersionSecundaria) VALUES
    (13, 'SistemaProduccion', :'ruta', 'SistemaProduccionPlansFormativos.exe', false, 'acSistemaProduccion1_0.rar', 1, 0),
    (13, 'Listados', :'ruta' || '/Listados', 'Listados.xml', true, 'acListados2_3.rar', 2, 3);

INSERT INTO RegistroCambios (IdModulo, FechaInicioDesarrollo, VersionPrincipal, VersionSecundaria, Texto, Publicado, FechaPublicacion) VALUES
    (1, '2026-01-12', 1, 0, 'Primeira versión do programa.', 1, '2026-03-02'),
    (2, '2025-11-03', 2, 2, 'Listado de parrillas por sector.', 1, '2025-12-01'),
    (2, '2026-02-09', 2, 3, 'Arranxos no listado de tarifas.', 1, '2026-04-20'),
    (2, '2026-09-14', 2, 4, 'Novo listado de clientes (en desenrolo).', 0, NULL);

-- Main row: the FTP server of this machine (stubs/ftp).
INSERT INTO RutasDescarga (IdAplicacion, Servidor, Usuario, Contrasena, Principal) VALUES
    (13, '127.0.0.1:2121', 'sppfftp', 'sppfftp', 1);

CREATE FUNCTION up_fx_RegistroCambios_Select(
    idregistrocambios integer DEFAULT NULL, idmodulo integer DEFAULT NULL,
    versionprincipal integer DEFAULT NULL, versionsecundaria integer DEFAULT NULL,
    publicado integer DEFAULT NULL,
    fechainiciodesarrollodesde timestamp DEFAULT NULL, fechainiciodesarrollohasta timestamp DEFAULT NULL,
    fechapublicaciondesde timestamp DEFAULT NULL, fechapublicacionhasta timestamp DEFAULT NULL,
    texto text DEFAULT NULL)
RETURNS TABLE("IdRegistroCambios" integer, "IdModulo" integer, "Modulo" varchar, "VersionPrincipal" integer,
              "VersionSecundaria" integer, "FechaInicioDesarrollo" timestamp, "Publicado" integer,
              "PublicadoDesc" varchar, "FechaPublicacion" timestamp, "Texto" text)
LANGUAGE sql AS $$
    SELECT r.IdRegistroCambios, r.IdModulo, m.Nombre, r.VersionPrincipal, r.VersionSecundaria,
           r.FechaInicioDesarrollo, r.Publicado,
           (CASE WHEN r.Publicado = 1 THEN 'Sí' ELSE 'No' END)::varchar, r.FechaPublicacion, r.Texto
    FROM RegistroCambios r JOIN Modulo m ON m.IdModulo = r.IdModulo
    WHERE (up_fx_RegistroCambios_Select.idregistrocambios IS NULL OR r.IdRegistroCambios = up_fx_RegistroCambios_Select.idregistrocambios)
      AND (up_fx_RegistroCambios_Select.idmodulo IS NULL OR r.IdModulo = up_fx_RegistroCambios_Select.idmodulo)
      AND (up_fx_RegistroCambios_Select.versionprincipal IS NULL OR r.VersionPrincipal = up_fx_RegistroCambios_Select.versionprincipal)
      AND (up_fx_RegistroCambios_Select.versionsecundaria IS NULL OR r.VersionSecundaria = up_fx_RegistroCambios_Select.versionsecundaria)
      AND (up_fx_RegistroCambios_Select.publicado IS NULL OR r.Publicado = up_fx_RegistroCambios_Select.publicado)
      AND (fechainiciodesarrollodesde IS NULL OR r.FechaInicioDesarrollo::date >= fechainiciodesarrollodesde::date)
      AND (fechainiciodesarrollohasta IS NULL OR r.FechaInicioDesarrollo::date <= fechainiciodesarrollohasta::date)
      AND (fechapublicaciondesde IS NULL OR r.FechaPublicacion::date >= fechapublicaciondesde::date)
      AND (fechapublicacionhasta IS NULL OR r.FechaPublicacion::date <= fechapublicacionhasta::date)
      AND (up_fx_RegistroCambios_Select.texto IS NULL OR r.Texto ILIKE '%' || up_fx_RegistroCambios_Select.texto || '%')
    ORDER BY m.Nombre, r.VersionPrincipal, r.VersionSecundaria
$$;

CREATE FUNCTION up_fx_RegistroCambios_Insert(
    INOUT idregistrocambios integer, idmodulo integer, fechainiciodesarrollo timestamp,
    versionprincipal integer, versionsecundaria integer, texto text, publicado integer,
    fechapublicacion timestamp DEFAULT NULL)
LANGUAGE sql AS $$
    INSERT INTO RegistroCambios (IdModulo, FechaInicioDesarrollo, VersionPrincipal, VersionSecundaria, Texto, Publicado, FechaPublicacion)
    VALUES (idmodulo, fechainiciodesarrollo, versionprincipal, versionsecundaria, coalesce(texto, ''), publicado, fechapublicacion)
    RETURNING IdRegistroCambios
$$;

CREATE FUNCTION up_fx_RegistroCambios_Update(
    idregistrocambios integer, idmodulo integer, fechainiciodesarrollo timestamp,
    versionprincipal integer, versionsecundaria integer, texto text, publicado integer,
    fechapublicacion timestamp DEFAULT NULL)
RETURNS void LANGUAGE sql AS $$
    UPDATE RegistroCambios r SET IdModulo = up_fx_RegistroCambios_Update.idmodulo,
           FechaInicioDesarrollo = up_fx_RegistroCambios_Update.fechainiciodesarrollo,
           VersionPrincipal = up_fx_RegistroCambios_Update.versionprincipal,
           VersionSecundaria = up_fx_RegistroCambios_Update.versionsecundaria,
           Texto = coalesce(up_fx_RegistroCambios_Update.texto, ''),
           Publicado = up_fx_RegistroCambios_Update.publicado,
           FechaPublicacion = up_fx_RegistroCambios_Update.fechapublicacion
    WHERE r.IdRegistroCambios = up_fx_RegistroCambios_Update.idregistrocambios
$$;

CREATE FUNCTION up_fx_RegistroCambios_Delete(idregistrocambios integer)
RETURNS void LANGUAGE sql AS $$
    DELETE FROM RegistroCambios r WHERE r.IdRegistroCambios = up_fx_RegistroCambios_Delete.idregistrocambios
$$;

CREATE FUNCTION TelrivelGestion_Modulo_Select(idmodulo integer DEFAULT NULL)
RETURNS TABLE("IdModulo" integer, "IdAplicacion" integer, "Nombre" varchar, "RutaInstalacion" varchar,
              "ArchivoMaestro" varchar, "TipoListados" boolean, "ArchivoRAR" varchar,
              "VersionPrincipal" integer, "VersionSecundaria" integer)
LANGUAGE sql AS $$
    SELECT m.IdModulo, m.IdAplicacion, m.Nombre, m.RutaInstalacion, m.ArchivoMaestro, m.TipoListados,
           m.ArchivoRAR, m.VersionPrincipal, m.VersionSecundaria
    FROM Modulo m
    WHERE TelrivelGestion_Modulo_Select.idmodulo IS NULL OR m.IdModulo = TelrivelGestion_Modulo_Select.idmodulo
    ORDER BY m.Nombre
$$;

-- Makes the published version the module's current one, so the login offers it as an update.
CREATE FUNCTION TelrivelGestion_Modulo_FuerzaVersion(idmodulo integer, versionprincipal integer,
    versionsecundaria integer, archivorar varchar)
RETURNS void LANGUAGE sql AS $$
    UPDATE Modulo m SET VersionPrincipal = TelrivelGestion_Modulo_FuerzaVersion.versionprincipal,
           VersionSecundaria = TelrivelGestion_Modulo_FuerzaVersion.versionsecundaria,
           ArchivoRAR = TelrivelGestion_Modulo_FuerzaVersion.archivorar
    WHERE m.IdModulo = TelrivelGestion_Modulo_FuerzaVersion.idmodulo
$$;

CREATE FUNCTION up_fx_RutasDescarga_Select(principal integer DEFAULT NULL, idaplicacion integer DEFAULT NULL)
RETURNS TABLE("IdRutaDescarga" integer, "IdAplicacion" integer, "Servidor" varchar, "Usuario" varchar,
              "Contrasena" varchar, "Principal" integer)
LANGUAGE sql AS $$
    SELECT r.IdRutaDescarga, r.IdAplicacion, r.Servidor, r.Usuario, r.Contrasena, r.Principal
    FROM RutasDescarga r
    WHERE (up_fx_RutasDescarga_Select.principal IS NULL OR r.Principal = up_fx_RutasDescarga_Select.principal)
      AND (up_fx_RutasDescarga_Select.idaplicacion IS NULL OR r.IdAplicacion = up_fx_RutasDescarga_Select.idaplicacion)
    ORDER BY r.IdRutaDescarga
$$;

-- Read by the distribution web service (stubs/Distribucion) for CogeModulosPorIdAplicacion;
-- VersionInstalada is filled in by the client.
CREATE FUNCTION Distribucion_ModulosPorIdAplicacion(idaplicacion integer)
RETURNS TABLE("IdModulo" integer, "Nombre" varchar, "RutaInstalacion" varchar, "ArchivoMaestro" varchar,
              "TipoListados" boolean, "ArchivoRAR" varchar, "VersionPrincipal" integer,
              "VersionSecundaria" integer, "VersionInstalada" varchar)
LANGUAGE sql AS $$
    SELECT m.IdModulo, m.Nombre, m.RutaInstalacion, m.ArchivoMaestro, m.TipoListados, m.ArchivoRAR,
           m.VersionPrincipal, m.VersionSecundaria, NULL::varchar
    FROM Modulo m
    WHERE m.IdAplicacion = Distribucion_ModulosPorIdAplicacion.idaplicacion
    ORDER BY m.IdModulo
$$;
