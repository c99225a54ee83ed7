-- Grids of action templates (Parrillas): a grid has a name and a tariff flag, and links to
-- sectors, plan types, clients and action templates (each template with its priority, competency,
-- hours and rates). Also the lists shared by the plan forms: sectors, plan types, clients,
-- competencies and years.

CREATE TABLE Anos (
    "idaño"     serial PRIMARY KEY,
    "nombreaño" varchar(10) NOT NULL UNIQUE
);

CREATE TABLE Sectores (
    IdSector serial PRIMARY KEY,
    Sector   varchar(200) NOT NULL
);

CREATE TABLE TiposPlanes (
    IdTipoPlan  serial PRIMARY KEY,
    Descripcion varchar(200) NOT NULL
);

-- Estado: 1 active (ComunSPPF.Datos.EstadoCliente.Activo), 0 inactive.
CREATE TABLE Clientes (
    IdCliente       serial PRIMARY KEY,
    NombreComercial varchar(200) NOT NULL,
    Estado          integer NOT NULL DEFAULT 1
);

CREATE TABLE Competencias (
    IdCompetencia serial PRIMARY KEY,
    Competencia   varchar(200) NOT NULL
);

-- Modalidad: 0 Presencial, 1 Distancia, 2 Mixta, 3 Teleformación (the order of the forms' combos).
-- Restricciones: 1 when the template has usage restrictions.
CREATE TABLE PlantillasAccion (
    IdPlantillaAccion serial PRIMARY KEY,
    "idaño"           integer NOT NULL REFERENCES Anos,
    CodAccion         varchar(20) NOT NULL,
    Denominacion      varchar(200) NOT NULL,
    Modalidad         integer NOT NULL DEFAULT 0,
    Restricciones     integer NOT NULL DEFAULT 0
);

CREATE TABLE Parrillas (
    IdParrilla     serial PRIMARY KEY,
    NombreParrilla varchar(200) NOT NULL,
    Tarifa         integer NOT NULL DEFAULT 0
);

CREATE TABLE ParrillasSectores (
    IdParrillaSector serial PRIMARY KEY,
    IdParrilla       integer NOT NULL REFERENCES Parrillas ON DELETE CASCADE,
    IdSector         integer NOT NULL REFERENCES Sectores
);

CREATE TABLE ParrillasTiposPlanes (
    IdParrillaTipoPlan serial PRIMARY KEY,
    IdParrilla         integer NOT NULL REFERENCES Parrillas ON DELETE CASCADE,
    IdTipoPlan         integer NOT NULL REFERENCES TiposPlanes
);

CREATE TABLE ParrillasClientes (
    IdParrillaCliente serial PRIMARY KEY,
    IdParrilla        integer NOT NULL REFERENCES Parrillas ON DELETE CASCADE,
    IdCliente         integer NOT NULL REFERENCES Clientes
);

-- TipoTarifaPC / TipoTarifaPCS: 1 €, 2 €/hora, 3 €/alumno, 4 €/hora/alumno.
CREATE TABLE PlantillasAccionParrillas (
    IdPlantillaAccionParrilla serial PRIMARY KEY,
    IdParrilla                integer NOT NULL REFERENCES Parrillas ON DELETE CASCADE,
    IdPlantillaAccion         integer NOT NULL REFERENCES PlantillasAccion,
    Prioridad                 integer NOT NULL DEFAULT 0,
    IdCompetencia             integer REFERENCES Competencias,
    Horas                     integer NOT NULL DEFAULT 0,
    TarifaPC                  numeric(19,4) NOT NULL DEFAULT 0,
    TipoTarifaPC              integer,
    TarifaPCS                 numeric(19,4) NOT NULL DEFAULT 0,
    TipoTarifaPCS             integer
);

-- A list of integer ids sent as one text value, separated by spaces ("3 7 12").
CREATE FUNCTION fx_ListaEnteros(lista varchar) RETURNS integer[]
LANGUAGE sql IMMUTABLE AS $$
    SELECT coalesce(string_to_array(nullif(trim(lista), ''), ' ')::integer[], '{}')
$$;

CREATE FUNCTION fx_Modalidad(modalidad integer) RETURNS varchar
LANGUAGE sql IMMUTABLE AS $$
    SELECT (ARRAY['Presencial', 'Distancia', 'Mixta', 'Teleformación'])[modalidad + 1]::varchar
$$;

-- Lists ----------------------------------------------------------------------------------------

CREATE FUNCTION up_fx_Anos_Select()
RETURNS TABLE ("idaño" integer, "nombreaño" varchar)
LANGUAGE sql AS $$
    SELECT a."idaño", a."nombreaño" FROM Anos a ORDER BY a."nombreaño" DESC
$$;

CREATE FUNCTION up_fx_Sectores_Select()
RETURNS TABLE ("IdSector" integer, "Sector" varchar)
LANGUAGE sql AS $$
    SELECT s.IdSector, s.Sector FROM Sectores s ORDER BY s.Sector
$$;

CREATE FUNCTION up_fx_TiposPlanes_Select()
RETURNS TABLE ("IdTipoPlan" integer, "Descripcion" varchar)
LANGUAGE sql AS $$
    SELECT t.IdTipoPlan, t.Descripcion FROM TiposPlanes t ORDER BY t.Descripcion
$$;

CREATE FUNCTION up_fx_Competencias_Select()
RETURNS TABLE ("IdCompetencia" integer, "Competencia" varchar)
LANGUAGE sql AS $$
    SELECT c.IdCompetencia, c.Competencia FROM Competencias c ORDER BY c.Competencia
$$;

-- Clients whose trade name starts with the letter ("Otros": with anything but A-Z and Ñ);
-- optionally only those included in some grid, or only those in a state.
CREATE FUNCTION up_fx_Clientes_Select_PorLetra(letra varchar, incluidoenalgunaparrilla integer DEFAULT NULL,
                                               estado integer DEFAULT NULL)
RETURNS TABLE ("IdCliente" integer, "NombreComercial" varchar)
LANGUAGE sql AS $$
    SELECT c.IdCliente, c.NombreComercial FROM Clientes c
    WHERE CASE WHEN $1 = 'Otros' THEN upper(left(c.NombreComercial, 1)) NOT IN
                   ('A','B','C','D','E','F','G','H','I','J','K','L','M','N','Ñ','O','P','Q','R','S','T','U','V','W','X','Y','Z')
               ELSE upper(left(c.NombreComercial, 1)) = upper($1) END
      AND (coalesce($2, 0) = 0 OR EXISTS (SELECT 1 FROM ParrillasClientes pc WHERE pc.IdCliente = c.IdCliente))
      AND ($3 IS NULL OR c.Estado = $3)
    ORDER BY c.NombreComercial
$$;

-- Action templates that can be added to a grid.
CREATE FUNCTION up_fx_PlantillaAccion_Select("idaño" integer DEFAULT NULL, codigo varchar DEFAULT NULL,
                                             denominacion varchar DEFAULT NULL, modalidad integer DEFAULT NULL)
RETURNS TABLE ("IdPlantillaAccion" integer, "NombreAño" varchar, "CodAccion" varchar, "Denominacion" varchar,
               "Modalidad" varchar)
LANGUAGE sql AS $$
    SELECT p.IdPlantillaAccion, a."nombreaño", p.CodAccion, p.Denominacion, fx_Modalidad(p.Modalidad)
    FROM PlantillasAccion p JOIN Anos a ON a."idaño" = p."idaño"
    WHERE ($1 IS NULL OR p."idaño" = $1)
      AND ($2 IS NULL OR p.CodAccion ILIKE '%' || $2 || '%')
      AND ($3 IS NULL OR p.Denominacion ILIKE '%' || $3 || '%')
      AND ($4 IS NULL OR p.Modalidad = $4)
    ORDER BY a."nombreaño" DESC, p.CodAccion
$$;

-- Grids ----------------------------------------------------------------------------------------

-- One grid by id, or the grids that pass every filter given. The id lists are space-separated;
-- the template filters keep grids with at least one matching template.
CREATE FUNCTION up_fx_Parrillas_Select(idparrilla integer DEFAULT NULL, nombreparrilla varchar DEFAULT NULL,
                                       tarifa integer DEFAULT NULL, idscliente varchar DEFAULT NULL,
                                       idssector varchar DEFAULT NULL, idstipoplan varchar DEFAULT NULL,
                                       "idañoplantilla" integer DEFAULT NULL, codigoplantilla varchar DEFAULT NULL,
                                       denominacionplantilla varchar DEFAULT NULL, modalidadplantilla integer DEFAULT NULL)
RETURNS TABLE ("IdParrilla" integer, "NombreParrilla" varchar, "Tarifa" integer, "TarifaSiNo" varchar,
               "Restricciones" integer, "Plantillas" integer, "Sectores" varchar, "Clientes" varchar,
               "TiposPlan" varchar)
LANGUAGE sql AS $$
    SELECT g.IdParrilla, g.NombreParrilla, g.Tarifa, CASE WHEN g.Tarifa = 1 THEN 'Sí' ELSE 'Non' END::varchar,
        (SELECT count(*) FROM PlantillasAccionParrillas pp JOIN PlantillasAccion p ON p.IdPlantillaAccion = pp.IdPlantillaAccion
         WHERE pp.IdParrilla = g.IdParrilla AND p.Restricciones = 1)::integer,
        (SELECT count(*) FROM PlantillasAccionParrillas pp WHERE pp.IdParrilla = g.IdParrilla)::integer,
        (SELECT string_agg(s.Sector, ', ' ORDER BY s.Sector) FROM ParrillasSectores ps
         JOIN Sectores s ON s.IdSector = ps.IdSector WHERE ps.IdParrilla = g.IdParrilla)::varchar,
        (SELECT string_agg(c.NombreComercial, ', ' ORDER BY c.NombreComercial) FROM ParrillasClientes pc
         JOIN Clientes c ON c.IdCliente = pc.IdCliente WHERE pc.IdParrilla = g.IdParrilla)::varchar,
        (SELECT string_agg(t.Descripcion, ', ' ORDER BY t.Descripcion) FROM ParrillasTiposPlanes pt
         JOIN TiposPlanes t ON t.IdTipoPlan = pt.IdTipoPlan WHERE pt.IdParrilla = g.IdParrilla)::varchar
    FROM Parrillas g
    WHERE ($1 IS NULL OR g.IdParrilla = $1)
      AND ($2 IS NULL OR g.NombreParrilla ILIKE '%' || $2 || '%')
      AND ($3 IS NULL OR g.Tarifa = $3)
      AND ($4 IS NULL OR EXISTS (SELECT 1 FROM ParrillasClientes pc
                                 WHERE pc.IdParrilla = g.IdParrilla AND pc.IdCliente = ANY (fx_ListaEnteros($4))))
      AND ($5 IS NULL OR EXISTS (SELECT 1 FROM ParrillasSectores ps
                                 WHERE ps.IdParrilla = g.IdParrilla AND ps.IdSector = ANY (fx_ListaEnteros($5))))
      AND ($6 IS NULL OR EXISTS (SELECT 1 FROM ParrillasTiposPlanes pt
                                 WHERE pt.IdParrilla = g.IdParrilla AND pt.IdTipoPlan = ANY (fx_ListaEnteros($6))))
      AND (($7 IS NULL AND $8 IS NULL AND $9 IS NULL AND $10 IS NULL) OR EXISTS (
            SELECT 1 FROM PlantillasAccionParrillas pp JOIN PlantillasAccion p ON p.IdPlantillaAccion = pp.IdPlantillaAccion
            WHERE pp.IdParrilla = g.IdParrilla
              AND ($7 IS NULL OR p."idaño" = $7)
              AND ($8 IS NULL OR p.CodAccion ILIKE '%' || $8 || '%')
              AND ($9 IS NULL OR p.Denominacion ILIKE '%' || $9 || '%')
              AND ($10 IS NULL OR p.Modalidad = $10)))
    ORDER BY g.NombreParrilla
$$;

CREATE FUNCTION up_fx_Parrillas_Insert(INOUT idparrilla integer, nombreparrilla varchar, tarifa integer)
LANGUAGE sql AS $$
    INSERT INTO Parrillas (NombreParrilla, Tarifa) VALUES ($2, $3) RETURNING IdParrilla
$$;

CREATE FUNCTION up_fx_Parrillas_Update(idparrilla integer, nombreparrilla varchar, tarifa integer)
RETURNS void LANGUAGE sql AS $$
    UPDATE Parrillas SET NombreParrilla = $2, Tarifa = $3 WHERE IdParrilla = $1
$$;

-- Deleting a grid deletes its links too.
CREATE FUNCTION up_fx_Parrillas_Delete(idparrilla integer)
RETURNS void LANGUAGE sql AS $$
    DELETE FROM Parrillas WHERE IdParrilla = $1
$$;

CREATE FUNCTION up_fx_Parrillas_CompruebaSiRegistrosRelacionados(idparrilla integer)
RETURNS TABLE ("RegistrosRelacionados" integer)
LANGUAGE sql AS $$
    SELECT ((SELECT count(*) FROM ParrillasSectores WHERE IdParrilla = $1)
          + (SELECT count(*) FROM ParrillasTiposPlanes WHERE IdParrilla = $1)
          + (SELECT count(*) FROM ParrillasClientes WHERE IdParrilla = $1)
          + (SELECT count(*) FROM PlantillasAccionParrillas WHERE IdParrilla = $1))::integer
$$;

-- Links of a grid ------------------------------------------------------------------------------

CREATE FUNCTION up_fx_ParrillasSectores_Select(idparrilla integer)
RETURNS TABLE ("IdParrillaSector" integer, "IdParrilla" integer, "IdSector" integer, "Sector" varchar)
LANGUAGE sql AS $$
    SELECT ps.IdParrillaSector, ps.IdParrilla, ps.IdSector, s.Sector
    FROM ParrillasSectores ps JOIN Sectores s ON s.IdSector = ps.IdSector
    WHERE ps.IdParrilla = $1 ORDER BY s.Sector
$$;

CREATE FUNCTION up_fx_ParrillasSectores_Insert(INOUT idparrillasector integer, idsector integer, idparrilla integer)
LANGUAGE sql AS $$
    INSERT INTO ParrillasSectores (IdSector, IdParrilla) VALUES ($2, $3) RETURNING IdParrillaSector
$$;

CREATE FUNCTION up_fx_ParrillasSectores_Delete(idparrillasector integer)
RETURNS void LANGUAGE sql AS $$
    DELETE FROM ParrillasSectores WHERE IdParrillaSector = $1
$$;

CREATE FUNCTION up_fx_ParrillasTiposPlanes_Select(idparrilla integer)
RETURNS TABLE ("IdParrillaTipoPlan" integer, "IdParrilla" integer, "IdTipoPlan" integer, "Descripcion" varchar)
LANGUAGE sql AS $$
    SELECT pt.IdParrillaTipoPlan, pt.IdParrilla, pt.IdTipoPlan, t.Descripcion
    FROM ParrillasTiposPlanes pt JOIN TiposPlanes t ON t.IdTipoPlan = pt.IdTipoPlan
    WHERE pt.IdParrilla = $1 ORDER BY t.Descripcion
$$;

CREATE FUNCTION up_fx_ParrillasTiposPlanes_Insert(INOUT idparrillatipoplan integer, idtipoplan integer, idparrilla integer)
LANGUAGE sql AS $$
    INSERT INTO ParrillasTiposPlanes (IdTipoPlan, IdParrilla) VALUES ($2, $3) RETURNING IdParrillaTipoPlan
$$;

CREATE FUNCTION up_fx_ParrillasTiposPlanes_Delete(idparrillatipoplan integer)
RETURNS void LANGUAGE sql AS $$
    DELETE FROM ParrillasTiposPlanes WHERE IdParrillaTipoPlan = $1
$$;

CREATE FUNCTION up_fx_ParrillasClientes_Select(idparrilla integer)
RETURNS TABLE ("IdParrillaCliente" integer, "IdParrilla" integer, "IdCliente" integer, "NombreComercial" varchar)
LANGUAGE sql AS $$
    SELECT pc.IdParrillaCliente, pc.IdParrilla, pc.IdCliente, c.NombreComercial
    FROM ParrillasClientes pc JOIN Clientes c ON c.IdCliente = pc.IdCliente
    WHERE pc.IdParrilla = $1 ORDER BY c.NombreComercial
$$;

CREATE FUNCTION up_fx_ParrillasClientes_Insert(INOUT idparrillacliente integer, idcliente integer, idparrilla integer)
LANGUAGE sql AS $$
    INSERT INTO ParrillasClientes (IdCliente, IdParrilla) VALUES ($2, $3) RETURNING IdParrillaCliente
$$;

CREATE FUNCTION up_fx_ParrillasClientes_Delete(idparrillacliente integer)
RETURNS void LANGUAGE sql AS $$
    DELETE FROM ParrillasClientes WHERE IdParrillaCliente = $1
$$;

CREATE FUNCTION up_fx_PlantillasAccionParrillas_Select(idparrilla integer)
RETURNS TABLE ("IdPlantillaAccionParrilla" integer, "IdPlantillaAccion" integer, "IdParrilla" integer,
               "Prioridad" integer, "IdCompetencia" integer, "Competencia" varchar, "NombreAño" varchar,
               "CodAccion" varchar, "Denominacion" varchar, "Modalidad" varchar, "Horas" integer,
               "TarifaPC" numeric, "TipoTarifaPC" integer, "TarifaPCS" numeric, "TipoTarifaPCS" integer)
LANGUAGE sql AS $$
    SELECT pp.IdPlantillaAccionParrilla, pp.IdPlantillaAccion, pp.IdParrilla, pp.Prioridad, pp.IdCompetencia,
           c.Competencia, a."nombreaño", p.CodAccion, p.Denominacion, fx_Modalidad(p.Modalidad), pp.Horas,
           pp.TarifaPC, pp.TipoTarifaPC, pp.TarifaPCS, pp.TipoTarifaPCS
    FROM PlantillasAccionParrillas pp
    JOIN PlantillasAccion p ON p.IdPlantillaAccion = pp.IdPlantillaAccion
    JOIN Anos a ON a."idaño" = p."idaño"
    LEFT JOIN Competencias c ON c.IdCompetencia = pp.IdCompetencia
    WHERE pp.IdParrilla = $1 ORDER BY pp.Prioridad
$$;

CREATE FUNCTION up_fx_PlantillasAccionParrillas_Insert(INOUT idplantillaaccionparrilla integer,
    idplantillaaccion integer, idparrilla integer, prioridad integer, idcompetencia integer, horas integer,
    tarifapc numeric, tipotarifapc integer, tarifapcs numeric, tipotarifapcs integer)
LANGUAGE sql AS $$
    INSERT INTO PlantillasAccionParrillas (IdPlantillaAccion, IdParrilla, Prioridad, IdCompetencia, Horas,
                                           TarifaPC, TipoTarifaPC, TarifaPCS, TipoTarifaPCS)
    VALUES ($2, $3, $4, $5, $6, $7, $8, $9, $10) RETURNING IdPlantillaAccionParrilla
$$;

CREATE FUNCTION up_fx_PlantillasAccionParrillas_Update(idplantillaaccionparrilla integer,
    idplantillaaccion integer, idparrilla integer, prioridad integer, idcompetencia integer, horas integer,
    tarifapc numeric, tipotarifapc integer, tarifapcs numeric, tipotarifapcs integer)
RETURNS void LANGUAGE sql AS $$
    UPDATE PlantillasAccionParrillas SET IdPlantillaAccion = $2, IdParrilla = $3, Prioridad = $4, IdCompetencia = $5,
           Horas = $6, TarifaPC = $7, TipoTarifaPC = $8, TarifaPCS = $9, TipoTarifaPCS = $10
    WHERE IdPlantillaAccionParrilla = $1
$$;

CREATE FUNCTION up_fx_PlantillasAccionParrillas_Delete(idplantillaaccionparrilla integer)
RETURNS void LANGUAGE sql AS $$
    DELETE FROM PlantillasAccionParrillas WHERE IdPlantillaAccionParrilla = $1
$$;

-- Seed -----------------------------------------------------------------------------------------

INSERT INTO Anos ("nombreaño") VALUES ('2022'), ('2023'), ('2024'), ('2025'), ('2026');

INSERT INTO Sectores (Sector) VALUES
    ('Agrario'), ('Comercio'), ('Construción'), ('Hostalería'), ('Metal'), ('Transporte');

INSERT INTO TiposPlanes (Descripcion) VALUES
    ('Plan de empresa'), ('Plan agrupado'), ('Plan sectorial'), ('Plan intersectorial');

INSERT INTO Clientes (NombreComercial, Estado) VALUES
    ('Aceites do Miño', 1), ('Almacéns Arousa', 1), ('Bodegas Ribeiro', 1), ('Construcións Lugo', 1),
    ('Conservas Rías Baixas', 0), ('Hotel Compostela', 1), ('Metalúrxica Vigo', 1), ('Transportes Ourense', 1),
    ('3 Puntos Informática', 1);

INSERT INTO Competencias (Competencia) VALUES
    ('Competencia técnica'), ('Competencia transversal'), ('Idiomas'), ('Prevención de riscos');

INSERT INTO PlantillasAccion ("idaño", CodAccion, Denominacion, Modalidad, Restricciones)
    SELECT a."idaño", v.cod, v.den, v.modalidad, v.restr
    FROM (VALUES ('2025', 'A001', 'Atención ao cliente', 0, 0),
                 ('2025', 'A002', 'Prevención de riscos laborais', 1, 1),
                 ('2025', 'A003', 'Soldadura TIG', 0, 0),
                 ('2025', 'A004', 'Inglés comercial', 3, 0),
                 ('2024', 'B001', 'Manipulación de alimentos', 2, 0),
                 ('2024', 'B002', 'Carretilla elevadora', 0, 1),
                 ('2026', 'C001', 'Ofimática básica', 3, 0)) AS v(ano, cod, den, modalidad, restr)
    JOIN Anos a ON a."nombreaño" = v.ano ORDER BY v.cod;

INSERT INTO Parrillas (NombreParrilla, Tarifa) VALUES ('Hostalería básica', 0), ('Metal avanzado', 1);

INSERT INTO ParrillasSectores (IdParrilla, IdSector) VALUES (1, 4), (2, 5);
INSERT INTO ParrillasTiposPlanes (IdParrilla, IdTipoPlan) VALUES (1, 1), (2, 3);
INSERT INTO ParrillasClientes (IdParrilla, IdCliente) VALUES (1, 6), (2, 7);
INSERT INTO PlantillasAccionParrillas (IdParrilla, IdPlantillaAccion, Prioridad, IdCompetencia, Horas,
                                       TarifaPC, TipoTarifaPC, TarifaPCS, TipoTarifaPCS) VALUES
    (1, 1, 1, 2, 20, 0, NULL, 0, NULL),
    (1, 5, 2, 1, 10, 0, NULL, 0, NULL),
    (2, 3, 1, 1, 60, 12.5, 2, 15, 2),
    (2, 2, 2, 4, 30, 300, 1, 8, 4);
