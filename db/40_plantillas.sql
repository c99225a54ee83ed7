-- Data for action templates: literacy modules (with their types and prices per year) and the
-- sectors of the FORCEM plans (colour, four images and a denomination per year). The years come
-- from the years table of 20_parrillas.sql.

CREATE TABLE TiposModulosTransversales (
    IdTipoModuloTransversal serial PRIMARY KEY,
    NombreModuloTransversal varchar(100) NOT NULL
);

CREATE TABLE ModulosAlfabetizacion (
    IdModuloAlfabetizacion serial PRIMARY KEY,
    Numero integer NOT NULL,
    NombreModulo varchar(200) NOT NULL,
    TipoModulo integer,
    Obsoleto integer NOT NULL DEFAULT 0,
    DuracionTeorica numeric(10,2) NOT NULL DEFAULT 0,
    DuracionPractica numeric(10,2) NOT NULL DEFAULT 0,
    Descripcion text NOT NULL DEFAULT '',
    ObjetivosGenerales text NOT NULL DEFAULT '',
    ObjetivosEspecificos text NOT NULL DEFAULT '',
    MetodologiaTeorica text NOT NULL DEFAULT '',
    MetodologiaPractica text NOT NULL DEFAULT '',
    CaracteristicasCentro text NOT NULL DEFAULT '',
    MaterialDidactico text NOT NULL DEFAULT ''
);

CREATE TABLE ModulosTransversalesPrecioAno (
    IdModuloTransversalPrecioAno serial PRIMARY KEY,
    IdModuloAlfabetizacion integer NOT NULL REFERENCES ModulosAlfabetizacion,
    IdAno integer NOT NULL REFERENCES Anos,
    Precio numeric(19,4) NOT NULL,
    UNIQUE (IdModuloAlfabetizacion, IdAno)
);

CREATE TABLE SectoresPlanesForcem (
    IdSectorPlanForcem serial PRIMARY KEY,
    Codigo varchar(50) NOT NULL,
    Denominacion varchar(200) NOT NULL DEFAULT '',
    Sitcps varchar(50),
    Territorio varchar(100),
    Constituida integer,
    Mesa integer,
    Fc integer,
    Uc integer,
    Ts integer,
    Uic integer,
    Rojo integer NOT NULL DEFAULT 255,
    Verde integer NOT NULL DEFAULT 255,
    Azul integer NOT NULL DEFAULT 255,
    FondoAccionesFormativas bytea,
    Logo bytea,
    Portada bytea,
    FondoIndice bytea
);

CREATE TABLE SectoresPlanesForcem_Anos (
    IdSectorPlanForcemAno serial PRIMARY KEY,
    IdSectorPlanForcem integer NOT NULL REFERENCES SectoresPlanesForcem,
    IdAno integer NOT NULL REFERENCES Anos,
    Denominacion varchar(200) NOT NULL,
    UNIQUE (IdSectorPlanForcem, IdAno)
);

INSERT INTO TiposModulosTransversales (NombreModuloTransversal) VALUES
    ('Alfabetización informática'), ('Sensibilización ambiental'), ('Igualdade de oportunidades');

INSERT INTO ModulosAlfabetizacion (Numero, NombreModulo, TipoModulo, DuracionTeorica, DuracionPractica, Descripcion) VALUES
    (1, 'Iniciación á informática', 1, 10, 5, 'O ordenador, o sistema operativo e internet.'),
    (2, 'Medio ambiente no traballo', 2, 4, 0, 'Boas prácticas ambientais no posto de traballo.');

INSERT INTO ModulosTransversalesPrecioAno (IdModuloAlfabetizacion, IdAno, Precio)
    SELECT 1, a."idaño", 6.5 FROM Anos a WHERE a."nombreaño" = '2025';

INSERT INTO SectoresPlanesForcem (Codigo, Denominacion, Rojo, Verde, Azul) VALUES
    ('HOST', 'Hostalería', 200, 80, 40),
    ('META', 'Metal', 90, 110, 160);

INSERT INTO SectoresPlanesForcem_Anos (IdSectorPlanForcem, IdAno, Denominacion)
    SELECT 1, a."idaño", 'Hostalería e turismo' FROM Anos a WHERE a."nombreaño" = '2025';

CREATE FUNCTION up_fx_TiposModulosTransversales_Select()
RETURNS TABLE("IdTipoModuloTransversal" integer, "NombreModuloTransversal" varchar)
LANGUAGE sql AS $$
    SELECT t.IdTipoModuloTransversal, t.NombreModuloTransversal FROM TiposModulosTransversales t
    ORDER BY t.NombreModuloTransversal
$$;

-- Literacy modules: all of them, or the one asked for (none for the id 0 of a new one).
CREATE FUNCTION up_fx_ModulosAlfabetizacion_Select(idmoduloalfabetizacion integer DEFAULT NULL)
RETURNS TABLE("IdModuloAlfabetizacion" integer, "Numero" integer, "NombreModulo" varchar, "TipoModulo" integer,
              "NombreModuloTransversal" varchar, "Obsoleto" integer, "DuracionTeorica" numeric,
              "DuracionPractica" numeric, "Descripcion" text, "ObjetivosGenerales" text,
              "ObjetivosEspecificos" text, "MetodologiaTeorica" text, "MetodologiaPractica" text,
              "CaracteristicasCentro" text, "MaterialDidactico" text)
LANGUAGE sql AS $$
    SELECT m.IdModuloAlfabetizacion, m.Numero, m.NombreModulo, m.TipoModulo, t.NombreModuloTransversal,
           m.Obsoleto, m.DuracionTeorica, m.DuracionPractica, m.Descripcion, m.ObjetivosGenerales,
           m.ObjetivosEspecificos, m.MetodologiaTeorica, m.MetodologiaPractica, m.CaracteristicasCentro,
           m.MaterialDidactico
    FROM ModulosAlfabetizacion m
    LEFT JOIN TiposModulosTransversales t ON t.IdTipoModuloTransversal = m.TipoModulo
    WHERE up_fx_ModulosAlfabetizacion_Select.idmoduloalfabetizacion IS NULL
       OR m.IdModuloAlfabetizacion = up_fx_ModulosAlfabetizacion_Select.idmoduloalfabetizacion
    ORDER BY m.Numero
$$;

CREATE FUNCTION up_fx_ModulosAlfabetizacion_Select_NumeroSiguiente()
RETURNS TABLE("NumeroSiguiente" integer)
LANGUAGE sql AS $$
    SELECT coalesce(max(Numero), 0) + 1 FROM ModulosAlfabetizacion
$$;

CREATE FUNCTION up_fx_ModulosAlfabetizacion_Insert(
    INOUT idmoduloalfabetizacion integer, nombremodulo varchar, tipomodulo integer, numero integer,
    obsoleto integer, duracionteorica numeric, duracionpractica numeric, descripcion text,
    objetivosgenerales text, objetivosespecificos text, metodologiateorica text,
    metodologiapractica text, caracteristicascentro text, materialdidactico text)
LANGUAGE sql AS $$
    INSERT INTO ModulosAlfabetizacion (NombreModulo, TipoModulo, Numero, Obsoleto, DuracionTeorica,
        DuracionPractica, Descripcion, ObjetivosGenerales, ObjetivosEspecificos, MetodologiaTeorica,
        MetodologiaPractica, CaracteristicasCentro, MaterialDidactico)
    VALUES (nombremodulo, tipomodulo, numero, coalesce(obsoleto, 0), coalesce(duracionteorica, 0),
        coalesce(duracionpractica, 0), coalesce(descripcion, ''), coalesce(objetivosgenerales, ''),
        coalesce(objetivosespecificos, ''), coalesce(metodologiateorica, ''), coalesce(metodologiapractica, ''),
        coalesce(caracteristicascentro, ''), coalesce(materialdidactico, ''))
    RETURNING IdModuloAlfabetizacion
$$;

CREATE FUNCTION up_fx_ModulosAlfabetizacion_Update(
    idmoduloalfabetizacion integer, nombremodulo varchar, tipomodulo integer, numero integer,
    obsoleto integer, duracionteorica numeric, duracionpractica numeric, descripcion text,
    objetivosgenerales text, objetivosespecificos text, metodologiateorica text,
    metodologiapractica text, caracteristicascentro text, materialdidactico text)
RETURNS void LANGUAGE sql AS $$
    UPDATE ModulosAlfabetizacion SET NombreModulo = $2, TipoModulo = $3, Numero = $4, Obsoleto = coalesce($5, 0),
        DuracionTeorica = coalesce($6, 0), DuracionPractica = coalesce($7, 0), Descripcion = coalesce($8, ''),
        ObjetivosGenerales = coalesce($9, ''), ObjetivosEspecificos = coalesce($10, ''),
        MetodologiaTeorica = coalesce($11, ''), MetodologiaPractica = coalesce($12, ''),
        CaracteristicasCentro = coalesce($13, ''), MaterialDidactico = coalesce($14, '')
    WHERE IdModuloAlfabetizacion = $1
$$;

-- A module goes with its prices per year.
CREATE FUNCTION up_fx_ModulosAlfabetizacion_Delete(idmoduloalfabetizacion integer)
RETURNS void LANGUAGE sql AS $$
    DELETE FROM ModulosTransversalesPrecioAno p WHERE p.IdModuloAlfabetizacion = up_fx_ModulosAlfabetizacion_Delete.idmoduloalfabetizacion;
    DELETE FROM ModulosAlfabetizacion m WHERE m.IdModuloAlfabetizacion = up_fx_ModulosAlfabetizacion_Delete.idmoduloalfabetizacion
$$;

-- Prices per year of a literacy module.
CREATE FUNCTION up_fx_ModulosTransversalesPrecioAno_Select(idmoduloalfabetizacion integer)
RETURNS TABLE("IdModuloTransversalPrecioAno" integer, "IdModuloAlfabetizacion" integer, "IdAno" integer,
              "Ano" varchar, "Precio" numeric)
LANGUAGE sql AS $$
    SELECT p.IdModuloTransversalPrecioAno, p.IdModuloAlfabetizacion, p.IdAno, a."nombreaño"::varchar, p.Precio
    FROM ModulosTransversalesPrecioAno p
    JOIN Anos a ON a."idaño" = p.IdAno
    WHERE p.IdModuloAlfabetizacion = up_fx_ModulosTransversalesPrecioAno_Select.idmoduloalfabetizacion
    ORDER BY a."nombreaño"
$$;

CREATE FUNCTION up_fx_ModulosTransversalesPrecioAno_Insert(
    INOUT idmodulotransversalprecioano integer, idmoduloalfabetizacion integer, idano integer, precio numeric)
LANGUAGE sql AS $$
    INSERT INTO ModulosTransversalesPrecioAno (IdModuloAlfabetizacion, IdAno, Precio)
    VALUES (idmoduloalfabetizacion, idano, precio)
    RETURNING IdModuloTransversalPrecioAno
$$;

CREATE FUNCTION up_fx_ModulosTransversalesPrecioAno_Update(
    idmodulotransversalprecioano integer, idmoduloalfabetizacion integer, idano integer, precio numeric)
RETURNS void LANGUAGE sql AS $$
    UPDATE ModulosTransversalesPrecioAno SET IdModuloAlfabetizacion = $2, IdAno = $3, Precio = $4
    WHERE IdModuloTransversalPrecioAno = $1
$$;

CREATE FUNCTION up_fx_ModulosTransversalesPrecioAno_Delete(idmodulotransversalprecioano integer)
RETURNS void LANGUAGE sql AS $$
    DELETE FROM ModulosTransversalesPrecioAno p
    WHERE p.IdModuloTransversalPrecioAno = up_fx_ModulosTransversalesPrecioAno_Delete.idmodulotransversalprecioano
$$;

-- Sectors of the FORCEM plans: all of them, or the one asked for (none for the id 0 of a new one).
CREATE FUNCTION up_fx_SectoresPlanesForcem_Select(idsectorplanforcem integer DEFAULT NULL)
RETURNS TABLE("IdSectorPlanForcem" integer, "Codigo" varchar, "Denominacion" varchar, "Sitcps" varchar,
              "Territorio" varchar, "Constituida" integer, "Mesa" integer, "Fc" integer, "Uc" integer,
              "Ts" integer, "Uic" integer, "Rojo" integer, "Verde" integer, "Azul" integer,
              "FondoAccionesFormativas" bytea, "Logo" bytea, "Portada" bytea, "FondoIndice" bytea)
LANGUAGE sql AS $$
    SELECT s.IdSectorPlanForcem, s.Codigo, s.Denominacion, s.Sitcps, s.Territorio, s.Constituida, s.Mesa,
           s.Fc, s.Uc, s.Ts, s.Uic, s.Rojo, s.Verde, s.Azul, s.FondoAccionesFormativas, s.Logo, s.Portada,
           s.FondoIndice
    FROM SectoresPlanesForcem s
    WHERE up_fx_SectoresPlanesForcem_Select.idsectorplanforcem IS NULL
       OR s.IdSectorPlanForcem = up_fx_SectoresPlanesForcem_Select.idsectorplanforcem
    ORDER BY s.Codigo
$$;

CREATE FUNCTION up_fx_SectoresPlanesForcem_Insert(
    INOUT idsectorplanforcem integer, codigo varchar, denominacion varchar, sitcps varchar,
    territorio varchar, constituida integer, mesa integer, fc integer, uc integer, ts integer,
    uic integer, verde integer, rojo integer, azul integer, fondoaccionesformativas bytea,
    logo bytea, portada bytea, fondoindice bytea)
LANGUAGE sql AS $$
    INSERT INTO SectoresPlanesForcem (Codigo, Denominacion, Sitcps, Territorio, Constituida, Mesa, Fc, Uc,
        Ts, Uic, Rojo, Verde, Azul, FondoAccionesFormativas, Logo, Portada, FondoIndice)
    VALUES (codigo, coalesce(denominacion, ''), sitcps, territorio, constituida, mesa, fc, uc, ts, uic,
        rojo, verde, azul, fondoaccionesformativas, logo, portada, fondoindice)
    RETURNING IdSectorPlanForcem
$$;

CREATE FUNCTION up_fx_SectoresPlanesForcem_Update(
    idsectorplanforcem integer, codigo varchar, denominacion varchar, sitcps varchar,
    territorio varchar, constituida integer, mesa integer, fc integer, uc integer, ts integer,
    uic integer, verde integer, rojo integer, azul integer, fondoaccionesformativas bytea,
    logo bytea, portada bytea, fondoindice bytea)
RETURNS void LANGUAGE sql AS $$
    UPDATE SectoresPlanesForcem SET Codigo = $2, Denominacion = coalesce($3, ''), Sitcps = $4, Territorio = $5,
        Constituida = $6, Mesa = $7, Fc = $8, Uc = $9, Ts = $10, Uic = $11, Verde = $12, Rojo = $13, Azul = $14,
        FondoAccionesFormativas = $15, Logo = $16, Portada = $17, FondoIndice = $18
    WHERE IdSectorPlanForcem = $1
$$;

-- A sector goes with its denominations per year.
CREATE FUNCTION up_fx_SectoresPlanesForcem_Delete(idsectorplanforcem integer)
RETURNS void LANGUAGE sql AS $$
    DELETE FROM SectoresPlanesForcem_Anos a WHERE a.IdSectorPlanForcem = up_fx_SectoresPlanesForcem_Delete.idsectorplanforcem;
    DELETE FROM SectoresPlanesForcem s WHERE s.IdSectorPlanForcem = up_fx_SectoresPlanesForcem_Delete.idsectorplanforcem
$$;

-- Denominations of a sector per year.
CREATE FUNCTION up_fx_SectoresPlanesForcem_Anos_Select(idsectorplanforcem integer)
RETURNS TABLE("IdSectorPlanForcemAno" integer, "IdSectorPlanForcem" integer, "IdAno" integer, "Ano" varchar,
              "Denominacion" varchar)
LANGUAGE sql AS $$
    SELECT d.IdSectorPlanForcemAno, d.IdSectorPlanForcem, d.IdAno, a."nombreaño"::varchar, d.Denominacion
    FROM SectoresPlanesForcem_Anos d
    JOIN Anos a ON a."idaño" = d.IdAno
    WHERE d.IdSectorPlanForcem = up_fx_SectoresPlanesForcem_Anos_Select.idsectorplanforcem
    ORDER BY a."nombreaño"
$$;

CREATE FUNCTION up_fx_SectoresPlanesForcem_Anos_Insert(
    INOUT idsectorplanforcemano integer, idano integer, denominacion varchar, idsectorplanforcem integer)
LANGUAGE sql AS $$
    INSERT INTO SectoresPlanesForcem_Anos (IdSectorPlanForcem, IdAno, Denominacion)
    VALUES (idsectorplanforcem, idano, denominacion)
    RETURNING IdSectorPlanForcemAno
$$;

CREATE FUNCTION up_fx_SectoresPlanesForcem_Anos_Update(
    idsectorplanforcemano integer, idano integer, denominacion varchar, idsectorplanforcem integer)
RETURNS void LANGUAGE sql AS $$
    UPDATE SectoresPlanesForcem_Anos SET IdAno = $2, Denominacion = $3, IdSectorPlanForcem = $4
    WHERE IdSectorPlanForcemAno = $1
$$;

-- The save sends the sector as an extra parameter with every row, the delete too.
CREATE FUNCTION up_fx_SectoresPlanesForcem_Anos_Delete(idsectorplanforcemano integer, idsectorplanforcem integer)
RETURNS void LANGUAGE sql AS $$
    DELETE FROM SectoresPlanesForcem_Anos d
    WHERE d.IdSectorPlanForcemAno = up_fx_SectoresPlanesForcem_Anos_Delete.idsectorplanforcemano
$$;
