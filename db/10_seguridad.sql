-- Login, menu permissions, the security editor's saved forms and operations, the backup notice
-- and the grids' saved column settings. One function per stored procedure the program calls
-- (the SQL Server stand-in runs procedure X as lower(X) with named arguments).

CREATE TABLE SeguridadUnificada_Identidad (
    IdIdentidad   serial PRIMARY KEY,
    IdUsuario     integer NOT NULL,
    IdTipoUsuario integer NOT NULL,
    Usuario       varchar(50) NOT NULL UNIQUE,
    Contrasena    varchar(50) NOT NULL,
    AvisoBackup   integer NOT NULL DEFAULT 0
);

-- The security editor's entries: one row per menu item saved for an application. Nombre is the
-- form the item opens (empty for a plain menu).
CREATE TABLE SeguridadUnificada_Formulario (
    IdFormulario    serial PRIMARY KEY,
    IdAplicacion    integer NOT NULL,
    Nombre          varchar(100),
    NombreMenuPadre varchar(100),
    DescripcionMenu varchar(200),
    Menu            varchar(100) NOT NULL,
    EsMenu          integer NOT NULL DEFAULT 0,
    Orden           integer,
    UNIQUE (IdAplicacion, Menu)
);

-- The operations (toolbars 2, toolbar buttons 3, tabs 4) saved for an editor entry.
CREATE TABLE SeguridadUnificada_Operacion (
    IdOperacion  serial PRIMARY KEY,
    IdAplicacion integer NOT NULL,
    Menu         varchar(100) NOT NULL,
    Nombre       varchar(200),
    Control      varchar(100) NOT NULL,
    ControlPadre varchar(100),
    SoloLectura  integer NOT NULL DEFAULT 0,
    Tipo         integer
);

-- The menu items an identity is granted for an application. An item shows only while it is
-- also saved in the editor (SeguridadUnificada_Formulario).
CREATE TABLE SeguridadUnificada_Permiso (
    IdIdentidad  integer NOT NULL REFERENCES SeguridadUnificada_Identidad,
    IdAplicacion integer NOT NULL,
    Menu         varchar(100) NOT NULL,
    PRIMARY KEY (IdIdentidad, IdAplicacion, Menu)
);

CREATE TABLE SeguridadUnificada_Backup (
    FechaUltimoBackup timestamp
);

CREATE TABLE ConfiguracionGrids (
    IdUsuario     integer NOT NULL,
    Formulario    varchar(100) NOT NULL,
    Grid          varchar(100) NOT NULL,
    Configuracion text,
    PRIMARY KEY (IdUsuario, Formulario, Grid)
);

-- Login: no row for an unknown user or a wrong password.
CREATE FUNCTION SeguridadUnificada_Identidad_Select(usuario varchar, contrasena varchar)
RETURNS TABLE ("IdIdentidad" integer, "IdUsuario" integer, "IdTipoUsuario" integer, "AvisoBackup" integer)
LANGUAGE sql AS $$
    SELECT i.IdIdentidad, i.IdUsuario, i.IdTipoUsuario, i.AvisoBackup
    FROM SeguridadUnificada_Identidad i
    WHERE i.Usuario = $1 AND i.Contrasena = $2
$$;

CREATE FUNCTION SeguridadUnificada_Identidad_Update_Contrasena(ididentidad integer, contrasena varchar)
RETURNS void LANGUAGE sql AS $$
    UPDATE SeguridadUnificada_Identidad SET Contrasena = $2 WHERE IdIdentidad = $1
$$;

-- Menu items granted to the identity and saved in the editor for the application.
CREATE FUNCTION SeguridadUnificada_Menu_Select_PorIdentidad(ididentidad integer, idaplicacion integer)
RETURNS TABLE ("Menu" varchar)
LANGUAGE sql AS $$
    SELECT f.Menu
    FROM SeguridadUnificada_Formulario f
    JOIN SeguridadUnificada_Permiso p ON p.IdAplicacion = f.IdAplicacion AND p.Menu = f.Menu
    WHERE p.IdIdentidad = $1 AND f.IdAplicacion = $2
$$;

CREATE FUNCTION SeguridadUnificada_Backup_Select()
RETURNS TABLE ("FechaUltimoBackup" timestamp)
LANGUAGE sql AS $$
    SELECT max(b.FechaUltimoBackup) FROM SeguridadUnificada_Backup b
$$;

-- Security editor: saved entries.
CREATE FUNCTION SeguridadUnificada_Formulario_Select(idaplicacion integer)
RETURNS TABLE ("IdFormulario" integer, "Nombre" varchar, "NombreMenuPadre" varchar, "DescripcionMenu" varchar,
               "Menu" varchar, "EsMenu" integer, "Orden" integer)
LANGUAGE sql AS $$
    SELECT f.IdFormulario, f.Nombre, f.NombreMenuPadre, f.DescripcionMenu, f.Menu, f.EsMenu, f.Orden
    FROM SeguridadUnificada_Formulario f
    WHERE f.IdAplicacion = $1
    ORDER BY f.NombreMenuPadre, f.Orden
$$;

-- Saves an entry (an entry already saved for the menu item is updated) and returns its id.
CREATE FUNCTION SeguridadUnificada_Formulario_CreaFormulario(
    INOUT idformulario integer DEFAULT NULL, idaplicacion integer DEFAULT NULL, nombre varchar DEFAULT NULL,
    nombremenupadre varchar DEFAULT NULL, descripcionmenu varchar DEFAULT NULL, menu varchar DEFAULT NULL,
    esmenu integer DEFAULT NULL, orden integer DEFAULT NULL)
LANGUAGE sql AS $$
    INSERT INTO SeguridadUnificada_Formulario (IdAplicacion, Nombre, NombreMenuPadre, DescripcionMenu, Menu, EsMenu, Orden)
    VALUES ($2, $3, $4, $5, $6, $7, $8)
    ON CONFLICT (IdAplicacion, Menu) DO UPDATE
        SET Nombre = EXCLUDED.Nombre, NombreMenuPadre = EXCLUDED.NombreMenuPadre,
            DescripcionMenu = EXCLUDED.DescripcionMenu, EsMenu = EXCLUDED.EsMenu, Orden = EXCLUDED.Orden
    RETURNING IdFormulario
$$;

-- Removes the entry, the entries beneath it and their operations.
CREATE FUNCTION SeguridadUnificada_Formulario_EliminaFormulario(menu varchar, idaplicacion integer)
RETURNS void LANGUAGE sql AS $$
    WITH RECURSIVE arbol(Menu) AS (
        SELECT $1::varchar
        UNION
        SELECT f.Menu FROM SeguridadUnificada_Formulario f JOIN arbol a ON f.NombreMenuPadre = a.Menu
        WHERE f.IdAplicacion = $2
    ), operaciones AS (
        DELETE FROM SeguridadUnificada_Operacion o USING arbol a WHERE o.IdAplicacion = $2 AND o.Menu = a.Menu
    )
    DELETE FROM SeguridadUnificada_Formulario f USING arbol a WHERE f.IdAplicacion = $2 AND f.Menu = a.Menu
$$;

-- Security editor: operations of an entry.
CREATE FUNCTION SeguridadUnificada_Operacion_CreaOperacion(
    INOUT idoperacion integer DEFAULT NULL, idaplicacion integer DEFAULT NULL, menu varchar DEFAULT NULL,
    nombre varchar DEFAULT NULL, control varchar DEFAULT NULL, sololectura integer DEFAULT NULL,
    tipo integer DEFAULT NULL, controlpadre varchar DEFAULT NULL)
LANGUAGE sql AS $$
    INSERT INTO SeguridadUnificada_Operacion (IdAplicacion, Menu, Nombre, Control, SoloLectura, Tipo, ControlPadre)
    VALUES ($2, $3, $4, $5, $6, $7, $8)
    RETURNING IdOperacion
$$;

-- Removes the operation and those beneath it (a toolbar's buttons).
CREATE FUNCTION SeguridadUnificada_Operacion_EliminaOperacion(control varchar, idaplicacion integer, menu varchar)
RETURNS void LANGUAGE sql AS $$
    DELETE FROM SeguridadUnificada_Operacion o
    WHERE o.IdAplicacion = $2 AND o.Menu = $3 AND (o.Control = $1 OR o.ControlPadre = $1)
$$;

CREATE FUNCTION SeguridadUnificada_Operacion_Select_PorNombreFormulario(idaplicacion integer, menu varchar)
RETURNS TABLE ("IdOperacion" integer, "Menu" varchar, "Nombre" varchar, "Control" varchar,
               "ControlPadre" varchar, "SoloLectura" integer, "Tipo" integer)
LANGUAGE sql AS $$
    SELECT o.IdOperacion, o.Menu, o.Nombre, o.Control, o.ControlPadre, o.SoloLectura, o.Tipo
    FROM SeguridadUnificada_Operacion o
    WHERE o.IdAplicacion = $1 AND o.Menu = $2
$$;

-- The operations saved for the editor entry that opens the form (by its type name).
CREATE FUNCTION SeguridadUnificada_Operacion_Select_PorFormulario(idaplicacion integer, formulario varchar)
RETURNS TABLE ("Control" varchar, "SoloLectura" integer)
LANGUAGE sql AS $$
    SELECT o.Control, o.SoloLectura
    FROM SeguridadUnificada_Operacion o
    JOIN SeguridadUnificada_Formulario f ON f.IdAplicacion = o.IdAplicacion AND f.Menu = o.Menu
    WHERE o.IdAplicacion = $1 AND f.Nombre = $2
$$;

-- Grid column settings per user, form and grid.
CREATE FUNCTION UP_ConfiguracionGrids_Insertar(idusuario integer, formulario varchar, grid varchar, configuracion text)
RETURNS void LANGUAGE sql AS $$
    INSERT INTO ConfiguracionGrids (IdUsuario, Formulario, Grid, Configuracion) VALUES ($1, $2, $3, $4)
    ON CONFLICT (IdUsuario, Formulario, Grid) DO UPDATE SET Configuracion = EXCLUDED.Configuracion
$$;

CREATE FUNCTION up_ConfiguracionGrids_Select(idusuario integer, formulario varchar, grid varchar)
RETURNS TABLE ("Configuracion" text)
LANGUAGE sql AS $$
    SELECT c.Configuracion FROM ConfiguracionGrids c
    WHERE c.IdUsuario = $1 AND c.Formulario = $2 AND c.Grid = $3
$$;

-- Seed. Users (password = user name): control keeps the designer's menu, admin is granted every
-- menu item, limitado only some, copias every item and gets the backup notice.
INSERT INTO SeguridadUnificada_Identidad (IdUsuario, IdTipoUsuario, Usuario, Contrasena, AvisoBackup) VALUES
    (1, 1, 'control', 'control', 0),
    (2, 1, 'admin', 'admin', 0),
    (3, 2, 'limitado', 'limitado', 0),
    (4, 2, 'copias', 'copias', 1);

INSERT INTO SeguridadUnificada_Backup VALUES ('2026-12-11 22:30');

-- The main menu of application 14 as the security editor saves it.
INSERT INTO SeguridadUnificada_Formulario (IdAplicacion, Nombre, NombreMenuPadre, DescripcionMenu, Menu, EsMenu, Orden) VALUES
    (14, '', '', 'Arquivo', 'uxMenuArchivo', 1, 0),
    (14, 'CambiarContrasenaForm', 'uxMenuArchivo', 'Cambiar contrasinal', 'uxMenuCambiarContrasena', 0, 0),
    (14, '', 'uxMenuArchivo', 'Saír', 'uxMenuSalir', 1, 2),
    (14, '', '', 'Creación de plans', 'uxMenuCreacionPlanes', 1, 1),
    (14, '', 'uxMenuCreacionPlanes', 'Grupos de plantillas', 'uxMenuGruposPlantilas', 1, 0),
    (14, '', 'uxMenuCreacionPlanes', 'Plantillas de accións formativas (exportación)', 'uxMenuPlantillasAccionesFormativasExportacion', 1, 1),
    (14, '', 'uxMenuCreacionPlanes', 'Plantillas de accións formativas (catálogo)', 'uxMenuPlantillasAccionesFormativasCatalogo', 1, 2),
    (14, 'ParrillasForm', 'uxMenuCreacionPlanes', 'Parrillas de plantillas de acción', 'uxMenuParrillasPlantillaAccion', 0, 3),
    (14, '', 'uxMenuCreacionPlanes', 'Horas contidos por tipo plan', 'uxMenuHorasContenidosTipoPlan', 1, 4),
    (14, '', 'uxMenuCreacionPlanes', 'Control de publicación de plantillas', 'uxMenuControlPublicacionPlantillas', 1, 5),
    (14, 'DatosPlantillasAccionForm', 'uxMenuCreacionPlanes', 'Datos para plantillas de acción', 'uxMenuDatosPlantillasAccion', 0, 6),
    (14, '', 'uxMenuCreacionPlanes', 'Xestión de plans de FORCEM', 'uxMenuGestionPlanesForcem', 1, 7),
    (14, '', 'uxMenuCreacionPlanes', 'Contidos e-learning', 'uxMenuContenidosElearning', 1, 8),
    (14, '', 'uxMenuCreacionPlanes', 'Homologacións', 'uxMenuHomologaciones', 1, 9),
    (14, '', 'uxMenuCreacionPlanes', 'Restriccións de uso', 'uxMenuRestriccionesUso', 1, 10),
    (14, '', 'uxMenuCreacionPlanes', 'Tipos de plans', 'uxMenuTiposPlanes', 1, 11),
    (14, '', '', 'Ventá', 'uxMenuVentana', 1, 2),
    (14, '', 'uxMenuVentana', 'Cambiar fondo', 'uxMenuCambiarFondo', 1, 0),
    (14, '', 'uxMenuVentana', 'Cascada', 'uxMenuCascada', 1, 1),
    (14, '', 'uxMenuVentana', 'Mosaico horizontal', 'uxMenuMosaicoHorizontal', 1, 2),
    (14, '', 'uxMenuVentana', 'Mosaico vertical', 'uxMenuMosaicoVertical', 1, 3),
    (14, '', 'uxMenuVentana', 'Ordenar iconos', 'uxMenuOrdearIconos', 1, 4),
    (14, '', '', 'Axuda', 'uxMenuAxuda', 1, 3),
    (14, 'ConexionForm', 'uxMenuAxuda', 'Configurar conexión', 'uxMenuConfigurarConexion', 0, 0),
    (14, '', 'uxMenuAxuda', 'Actualizar programa', 'uxMenuActualizarPrograma', 1, 1),
    (14, 'ControlVersionesForm', 'uxMenuAxuda', 'Control das versións', 'uxMenuControlVersions', 0, 2),
    (14, '', 'uxMenuAxuda', 'Axuda do programa', 'uxMenuAxuda1', 1, 3),
    (14, 'AboutForm', 'uxMenuAxuda', 'Acerca de', 'uxMenuAcercaDe', 0, 4),
    (14, '', '', 'Galvara', 'uxMenuGalvara', 1, 4),
    (14, 'EditorSeguridadForm', 'uxMenuGalvara', 'Editor de seguridade', 'uxMenuEditorSeguridad', 0, 0);

INSERT INTO SeguridadUnificada_Permiso (IdIdentidad, IdAplicacion, Menu)
    SELECT i.IdIdentidad, f.IdAplicacion, f.Menu
    FROM SeguridadUnificada_Identidad i, SeguridadUnificada_Formulario f
    WHERE i.Usuario IN ('admin', 'copias');

INSERT INTO SeguridadUnificada_Permiso (IdIdentidad, IdAplicacion, Menu)
    SELECT i.IdIdentidad, 14, m.Menu
    FROM SeguridadUnificada_Identidad i,
         (VALUES ('uxMenuArchivo'), ('uxMenuCambiarContrasena'), ('uxMenuSalir'),
                 ('uxMenuCreacionPlanes'), ('uxMenuParrillasPlantillaAccion'),
                 ('uxMenuAxuda'), ('uxMenuAcercaDe')) AS m(Menu)
    WHERE i.Usuario = 'limitado';
