-- Esquema de la base de datos del Calendario de Procesos para PostgreSQL.
-- Se aplica después de stubs/operador_texto.sql (el + de texto que usan las consultas).

-- ============================================================ CATÁLOGOS

CREATE TABLE DescripcionProcesos (
    id_proceso varchar(2) PRIMARY KEY,
    nombre     varchar(100) NOT NULL
);

-- procesos_aplica: lista separada por comas de los procesos (a dos dígitos) a los que aplica el tipo.
CREATE TABLE TiposProcesos (
    id_tipo_proceso integer PRIMARY KEY,
    nombre          varchar(100) NOT NULL,
    procesos_aplica varchar(200) NOT NULL,
    aplica          integer NOT NULL DEFAULT 1
);

-- clave_tipo_periodo es la MODALIDAD del periodo (1 anual, 3 cuatrimestral, 6 semestral).
CREATE TABLE DetallesPeriodos (
    periodo            varchar(2) PRIMARY KEY,
    clave_tipo_periodo integer NOT NULL,
    orden              integer NOT NULL,
    activo             integer NOT NULL DEFAULT 1
);

CREATE TABLE TipoModalidadInscripcion (
    id_tipo_modalidad integer PRIMARY KEY,
    descripcion       varchar(100) NOT NULL
);

CREATE TABLE Facultad (
    id_dependencia varchar(3) PRIMARY KEY
);

-- ============================================================ CICLOS ESCOLARES

CREATE TABLE CiclosEscolares (
    clave_ciclo_escolar                   varchar(9) NOT NULL,
    periodo                               varchar(2) NOT NULL REFERENCES DetallesPeriodos,
    inicio_semestre                       date NOT NULL,
    fin_semestre                          date NOT NULL,
    ciclo_meses                           varchar(60) NOT NULL,
    inicio_cursos                         date,
    fin_cursos                            date,
    inicio_periodo_vacacional             date,
    fin_periodo_vacacional                date,
    lema_semestre                         varchar(200) NOT NULL DEFAULT '',
    vigenciacorta_inicio_hoja_actividades date,
    vigenciacorta_fin_hoja_actividades    date,
    inicio_periodo_vacacional_fin_cursos  date,
    fin_periodo_vacacional_fin_cursos     date,
    PRIMARY KEY (clave_ciclo_escolar, periodo)
);

CREATE TABLE ModalidadInscripciones (
    clave_ciclo_escolar varchar(9) NOT NULL,
    periodo             varchar(2) NOT NULL,
    id_tipo_modalidad   integer NOT NULL REFERENCES TipoModalidadInscripcion,
    PRIMARY KEY (clave_ciclo_escolar, periodo),
    FOREIGN KEY (clave_ciclo_escolar, periodo) REFERENCES CiclosEscolares
);

-- ============================================================ CALENDARIO DE PROCESOS

-- Las horas se guardan como decimales HH.MM (14.30 son las 14:30).
CREATE TABLE CalendarioProcesos (
    id                          serial PRIMARY KEY,
    fecha_inicial               date NOT NULL,
    fecha_final                 date,
    clave_ciclo_escolar         varchar(9) NOT NULL,
    periodo                     varchar(2) NOT NULL,
    id_proceso                  varchar(2) NOT NULL REFERENCES DescripcionProcesos,
    id_tipo_proceso             integer NOT NULL REFERENCES TiposProcesos,
    instrucciones               text NOT NULL DEFAULT '',
    altas_o_bajas               smallint NOT NULL DEFAULT 0,
    hora_inicio                 numeric(4,2) NOT NULL DEFAULT 0,
    hora_final                  numeric(4,2) NOT NULL DEFAULT 0,
    evaluacion_docente          boolean NOT NULL DEFAULT false,
    encuesta_facultad           boolean NOT NULL DEFAULT false,
    seguro_facultativo          boolean NOT NULL DEFAULT false,
    pago_inscripcion            boolean NOT NULL DEFAULT false,
    acceso_correo_jalvivio      boolean NOT NULL DEFAULT false,
    adeudos_varios              boolean NOT NULL DEFAULT false,
    procesos_varios             boolean NOT NULL DEFAULT false,
    descripcion_procesos_varios text NOT NULL DEFAULT '',
    descripcion_adeudos_varios  text NOT NULL DEFAULT '',
    actualizar_fotografia       boolean NOT NULL DEFAULT false,
    verifica_tutoria            boolean NOT NULL DEFAULT false,
    generacion_inicio           smallint NOT NULL DEFAULT 0,
    generacion_fin              smallint NOT NULL DEFAULT 0,
    id_tipo_modalidad           smallint NOT NULL DEFAULT 0,
    FOREIGN KEY (clave_ciclo_escolar, periodo) REFERENCES CiclosEscolares
);

-- Requisitos pendientes de cada alumno para la preinscripción.
CREATE TABLE RequisitosAlumnos (
    clave_unica            varchar(20) PRIMARY KEY,
    evaluacion_docente     boolean NOT NULL DEFAULT false,
    pago_inscripcion       boolean NOT NULL DEFAULT false,
    acceso_correo_jalvivio boolean NOT NULL DEFAULT false,
    adeudos_varios         boolean NOT NULL DEFAULT false,
    procesos_varios        boolean NOT NULL DEFAULT false,
    actualiza_fotografia   boolean NOT NULL DEFAULT false,
    verificacion_tutoria   boolean NOT NULL DEFAULT false
);

-- ============================================================ PROCEDIMIENTOS

-- Registros del calendario con los nombres del proceso y del tipo.
CREATE VIEW VistaCalendarioProcesos AS
    SELECT cp.id, cp.fecha_inicial, cp.fecha_final, cp.clave_ciclo_escolar, cp.periodo, dp.nombre,
           tp.nombre AS tipo_proceso, cp.id_proceso, cp.id_tipo_proceso, cp.hora_inicio, cp.hora_final,
           cp.instrucciones, cp.evaluacion_docente, cp.seguro_facultativo, cp.pago_inscripcion,
           cp.acceso_correo_jalvivio, cp.adeudos_varios, cp.procesos_varios, cp.descripcion_adeudos_varios,
           cp.descripcion_procesos_varios, cp.actualizar_fotografia, cp.verifica_tutoria, cp.id_tipo_modalidad,
           cp.generacion_inicio, cp.generacion_fin
    FROM CalendarioProcesos cp
    JOIN DescripcionProcesos dp ON dp.id_proceso = cp.id_proceso
    JOIN TiposProcesos tp ON tp.id_tipo_proceso = cp.id_tipo_proceso;

CREATE FUNCTION Consulta_Calendario_ProcesosDts(ciclo varchar, periodo varchar)
RETURNS SETOF VistaCalendarioProcesos LANGUAGE sql AS $$
    SELECT * FROM VistaCalendarioProcesos v
    WHERE v.clave_ciclo_escolar = ciclo AND v.periodo = Consulta_Calendario_ProcesosDts.periodo
    ORDER BY v.fecha_inicial, v.id
$$;

-- Resultado de la inserción: 1 insertado, -1 error, o 0 con cada registro que la impide.
CREATE TYPE ResultadoInsercionProceso AS (
    resultado integer, fecha_inicial date, fecha_final date, clave_ciclo_escolar varchar, periodo varchar, proceso text
);

-- Impide la inserción otro registro del mismo proceso y tipo en el ciclo cuyas fechas se traslapan.
CREATE FUNCTION Inserta_CalendarioProcesos5(fechai date, fechaf date, ciclo varchar, periodo varchar, proceso varchar,
    tipo_proceso integer, instrucciones text, altas_o_bajas smallint, horai numeric, horaf numeric, modificar integer,
    evaluacion_docente boolean, encuesta_facultad boolean, seguro_facultativo boolean, pago_inscripcion boolean,
    acceso_correo_jalvivio boolean, adeudos_varios boolean, procesos_varios boolean, Descripcion_procesos_varios text,
    Descripcion_adeudos_varios text, actualizo_fotografia boolean, verifico_tutoria boolean, generacioni smallint,
    generacionf smallint)
RETURNS SETOF ResultadoInsercionProceso LANGUAGE plpgsql AS $$
#variable_conflict use_column
BEGIN
    RETURN QUERY
        SELECT 0, v.fecha_inicial, v.fecha_final, v.clave_ciclo_escolar, v.periodo, (v.nombre || ' - ' || v.tipo_proceso)::text
        FROM VistaCalendarioProcesos v
        WHERE v.clave_ciclo_escolar = ciclo AND v.periodo = Inserta_CalendarioProcesos5.periodo
          AND v.id_proceso = proceso AND v.id_tipo_proceso = Inserta_CalendarioProcesos5.tipo_proceso
          AND v.fecha_inicial <= COALESCE(fechaf, fechai) AND fechai <= COALESCE(v.fecha_final, v.fecha_inicial);
    IF FOUND THEN
        RETURN;
    END IF;
    INSERT INTO CalendarioProcesos (fecha_inicial, fecha_final, clave_ciclo_escolar, periodo, id_proceso, id_tipo_proceso,
        instrucciones, altas_o_bajas, hora_inicio, hora_final, evaluacion_docente, encuesta_facultad, seguro_facultativo,
        pago_inscripcion, acceso_correo_jalvivio, adeudos_varios, procesos_varios, descripcion_procesos_varios,
        descripcion_adeudos_varios, actualizar_fotografia, verifica_tutoria, generacion_inicio, generacion_fin)
    VALUES (fechai, fechaf, ciclo, Inserta_CalendarioProcesos5.periodo, proceso, Inserta_CalendarioProcesos5.tipo_proceso,
        COALESCE(Inserta_CalendarioProcesos5.instrucciones, ''), Inserta_CalendarioProcesos5.altas_o_bajas, horai, horaf,
        Inserta_CalendarioProcesos5.evaluacion_docente, Inserta_CalendarioProcesos5.encuesta_facultad,
        Inserta_CalendarioProcesos5.seguro_facultativo, Inserta_CalendarioProcesos5.pago_inscripcion,
        Inserta_CalendarioProcesos5.acceso_correo_jalvivio, Inserta_CalendarioProcesos5.adeudos_varios,
        Inserta_CalendarioProcesos5.procesos_varios, COALESCE(Inserta_CalendarioProcesos5.Descripcion_procesos_varios, ''),
        COALESCE(Inserta_CalendarioProcesos5.Descripcion_adeudos_varios, ''), actualizo_fotografia, verifico_tutoria,
        generacioni, generacionf);
    RETURN QUERY SELECT 1, NULL::date, NULL::date, NULL::varchar, NULL::varchar, NULL::text;
EXCEPTION WHEN OTHERS THEN
    RETURN QUERY SELECT -1, NULL::date, NULL::date, NULL::varchar, NULL::varchar, NULL::text;
END
$$;

-- 1 cuando se modificó, 0 cuando el registro no existe. La fecha inicial no cambia.
CREATE FUNCTION Modifica_CalendarioProcesos3(fecha_final_nueva date, id integer, instrucciones text, proceso varchar,
    ciclo varchar, periodo varchar, evaluacion_docente boolean, encuesta_facultad boolean, seguro_facultativo boolean,
    pago_inscripcion boolean, acceso_correo_jalvivio boolean, adeudos_varios boolean, procesos_varios boolean,
    Descripcion_procesos_varios text, Descripcion_adeudos_varios text, actualizo_fotografia boolean,
    verifico_tutoria boolean, id_tipo_modalidad smallint, hora_inicio numeric, hora_fin numeric)
RETURNS integer LANGUAGE sql AS $$
    WITH modificado AS (
        UPDATE CalendarioProcesos cp SET
            fecha_final = fecha_final_nueva,
            instrucciones = COALESCE(Modifica_CalendarioProcesos3.instrucciones, ''),
            evaluacion_docente = Modifica_CalendarioProcesos3.evaluacion_docente,
            encuesta_facultad = Modifica_CalendarioProcesos3.encuesta_facultad,
            seguro_facultativo = Modifica_CalendarioProcesos3.seguro_facultativo,
            pago_inscripcion = Modifica_CalendarioProcesos3.pago_inscripcion,
            acceso_correo_jalvivio = Modifica_CalendarioProcesos3.acceso_correo_jalvivio,
            adeudos_varios = Modifica_CalendarioProcesos3.adeudos_varios,
            procesos_varios = Modifica_CalendarioProcesos3.procesos_varios,
            descripcion_procesos_varios = COALESCE(Modifica_CalendarioProcesos3.Descripcion_procesos_varios, ''),
            descripcion_adeudos_varios = COALESCE(Modifica_CalendarioProcesos3.Descripcion_adeudos_varios, ''),
            actualizar_fotografia = actualizo_fotografia,
            verifica_tutoria = verifico_tutoria,
            id_tipo_modalidad = Modifica_CalendarioProcesos3.id_tipo_modalidad,
            hora_inicio = Modifica_CalendarioProcesos3.hora_inicio,
            hora_final = hora_fin
        WHERE cp.id = Modifica_CalendarioProcesos3.id AND cp.id_proceso = proceso
          AND cp.clave_ciclo_escolar = ciclo AND cp.periodo = Modifica_CalendarioProcesos3.periodo
        RETURNING 1)
    SELECT CASE WHEN EXISTS (SELECT 1 FROM modificado) THEN 1 ELSE 0 END
$$;

-- 1 cuando se eliminó, 0 cuando el registro no existe.
CREATE FUNCTION Elimina_Calendario_Proceso2(id integer, clave_ciclo_escolar varchar, periodo varchar, proceso varchar,
    id_tipo_proceso integer)
RETURNS integer LANGUAGE sql AS $$
    WITH eliminado AS (
        DELETE FROM CalendarioProcesos cp
        WHERE cp.id = Elimina_Calendario_Proceso2.id
          AND cp.clave_ciclo_escolar = Elimina_Calendario_Proceso2.clave_ciclo_escolar
          AND cp.periodo = Elimina_Calendario_Proceso2.periodo AND cp.id_proceso = proceso
          AND cp.id_tipo_proceso = Elimina_Calendario_Proceso2.id_tipo_proceso
        RETURNING 1)
    SELECT CASE WHEN EXISTS (SELECT 1 FROM eliminado) THEN 1 ELSE 0 END
$$;

-- Mes y año en texto, para ciclo_meses: 2026-08-03 da 'AGOSTO 2026'.
CREATE FUNCTION MesAnio(fecha date) RETURNS text LANGUAGE sql IMMUTABLE AS $$
    SELECT (ARRAY['ENERO','FEBRERO','MARZO','ABRIL','MAYO','JUNIO','JULIO','AGOSTO','SEPTIEMBRE','OCTUBRE',
                  'NOVIEMBRE','DICIEMBRE'])[EXTRACT(MONTH FROM fecha)::int] || ' ' || EXTRACT(YEAR FROM fecha)
$$;

-- 2 cuando se registró, 0 cuando el ciclo ya existe. Una modalidad que no está en el catálogo
-- (la facultad no la elige) toma la primera, para que el ciclo aparezca en CargarCiclosRegistrados.
CREATE FUNCTION Inserta_CicloEscolar(anioInicio integer, anioFin integer, periodo varchar, inicioSemestre date,
    finSemestre date, inicioPeriodoVacacional date, finPeriodoVacacional date, lemaSemestre varchar, inicioCursos date,
    finCursos date, inicioPeriodoVacacionalFinCursos date, finPeriodoVacacionalfinCursos date, modificar integer,
    vigenciacorta_inicio_hoja_actividades date, vigenciacorta_fin_hoja_actividades date, modalidad integer)
RETURNS integer LANGUAGE plpgsql AS $$
#variable_conflict use_column
DECLARE
    clave varchar := anioInicio || '-' || anioFin;
BEGIN
    IF EXISTS (SELECT 1 FROM CiclosEscolares ce WHERE ce.clave_ciclo_escolar = clave AND ce.periodo = Inserta_CicloEscolar.periodo) THEN
        RETURN 0;
    END IF;
    INSERT INTO CiclosEscolares (clave_ciclo_escolar, periodo, inicio_semestre, fin_semestre, ciclo_meses, inicio_cursos,
        fin_cursos, inicio_periodo_vacacional, fin_periodo_vacacional, lema_semestre, vigenciacorta_inicio_hoja_actividades,
        vigenciacorta_fin_hoja_actividades, inicio_periodo_vacacional_fin_cursos, fin_periodo_vacacional_fin_cursos)
    VALUES (clave, Inserta_CicloEscolar.periodo, inicioSemestre, finSemestre, MesAnio(inicioSemestre) || ' - ' || MesAnio(finSemestre),
        inicioCursos, finCursos, inicioPeriodoVacacional, finPeriodoVacacional, COALESCE(lemaSemestre, ''),
        Inserta_CicloEscolar.vigenciacorta_inicio_hoja_actividades, Inserta_CicloEscolar.vigenciacorta_fin_hoja_actividades,
        inicioPeriodoVacacionalFinCursos, finPeriodoVacacionalfinCursos);
    INSERT INTO ModalidadInscripciones (clave_ciclo_escolar, periodo, id_tipo_modalidad)
    VALUES (clave, Inserta_CicloEscolar.periodo,
        COALESCE((SELECT id_tipo_modalidad FROM TipoModalidadInscripcion WHERE id_tipo_modalidad = modalidad),
                 (SELECT min(id_tipo_modalidad) FROM TipoModalidadInscripcion)));
    RETURN 2;
END
$$;

-- 2 cuando se modificó, 0 cuando el ciclo no existe.
CREATE FUNCTION Modifica_CicloEscolar(anioInicio integer, anioFin integer, periodo varchar, inicioSemestre date,
    finSemestre date, inicioPeriodoVacacional date, finPeriodoVacacional date, lemaSemestre varchar, inicioCursos date,
    finCursos date, inicioPeriodoVacacionalFinCursos date, finPeriodoVacacionalfinCursos date,
    vigenciacorta_inicio_hoja_actividades date, vigenciacorta_fin_hoja_actividades date)
RETURNS integer LANGUAGE sql AS $$
    WITH modificado AS (
        UPDATE CiclosEscolares ce SET
            inicio_semestre = inicioSemestre,
            fin_semestre = finSemestre,
            ciclo_meses = MesAnio(inicioSemestre) || ' - ' || MesAnio(finSemestre),
            inicio_cursos = inicioCursos,
            fin_cursos = finCursos,
            inicio_periodo_vacacional = inicioPeriodoVacacional,
            fin_periodo_vacacional = finPeriodoVacacional,
            lema_semestre = COALESCE(lemaSemestre, ''),
            vigenciacorta_inicio_hoja_actividades = Modifica_CicloEscolar.vigenciacorta_inicio_hoja_actividades,
            vigenciacorta_fin_hoja_actividades = Modifica_CicloEscolar.vigenciacorta_fin_hoja_actividades,
            inicio_periodo_vacacional_fin_cursos = inicioPeriodoVacacionalFinCursos,
            fin_periodo_vacacional_fin_cursos = finPeriodoVacacionalfinCursos
        WHERE ce.clave_ciclo_escolar = anioInicio || '-' || anioFin AND ce.periodo = Modifica_CicloEscolar.periodo
        RETURNING 1)
    SELECT CASE WHEN EXISTS (SELECT 1 FROM modificado) THEN 2 ELSE 0 END
$$;

-- Deja pendientes, para cada alumno, los requisitos que pide la nueva preinscripción; adeudos y
-- procesos varios solo para las claves de las listas (separadas por comas).
CREATE FUNCTION RestaurarRequisitosAlumnos(evaluacionDocente boolean, pagoInscripcion boolean,
    accesoCorreoJALVIVIO boolean, adeudosVarios boolean, alumnosAdeudosVarios text, procesosVarios boolean,
    alumnosProcesosVarios text, actualizaFotografia boolean, verificacionTutoria boolean)
RETURNS boolean LANGUAGE plpgsql AS $$
DECLARE
    adeudos text[] := string_to_array(COALESCE(alumnosAdeudosVarios, ''), ',');
    procesos text[] := string_to_array(COALESCE(alumnosProcesosVarios, ''), ',');
BEGIN
    INSERT INTO RequisitosAlumnos (clave_unica)
    SELECT DISTINCT clave FROM unnest(adeudos || procesos) AS clave WHERE clave <> ''
    ON CONFLICT DO NOTHING;
    UPDATE RequisitosAlumnos SET
        evaluacion_docente = evaluacionDocente,
        pago_inscripcion = pagoInscripcion,
        acceso_correo_jalvivio = accesoCorreoJALVIVIO,
        adeudos_varios = adeudosVarios AND clave_unica = ANY (adeudos),
        procesos_varios = procesosVarios AND clave_unica = ANY (procesos),
        actualiza_fotografia = actualizaFotografia,
        verificacion_tutoria = verificacionTutoria;
    RETURN true;
END
$$;

-- ============================================================ DATOS DE LOS CATÁLOGOS

INSERT INTO DescripcionProcesos (id_proceso, nombre) VALUES
    ('00', 'Por asignar'), ('01', 'Inscripciones'), ('02', 'Pre inscripciones'), ('03', 'Regularizaciones'),
    ('04', 'Títulos'), ('06', 'Servicio social'), ('07', 'Listas de asistencia de profesores'),
    ('08', 'Captura de calificaciones parciales'), ('09', 'Captura de calificaciones finales'),
    ('10', 'Programación de calificaciones parciales'), ('11', 'Programación de calificaciones finales'),
    ('12', 'Insertar ciclos escolares'), ('13', 'Impresión de hoja de actividades'), ('15', 'Tutorías'),
    ('16', 'Preinscripciones de posgrado'), ('17', 'Inscripciones de posgrado'), ('18', 'Solicitud de autorizaciones'),
    ('19', 'Mensajes y avisos'), ('20', 'Definición de estatus del alumno');

INSERT INTO TiposProcesos (id_tipo_proceso, nombre, procesos_aplica) VALUES
    (1, 'Altas', '01, 17'), (2, 'Bajas', '01, 17'), (3, 'Pagos', '01, 02, 16, 17'),
    (4, 'Solicitudes y pagos', '03, 04'), (5, 'Normales', '01, 02, 16, 17'), (6, 'Aplicación', '03, 04'),
    (7, 'Autorización', '18'), (8, 'Visualización', '01, 17'), (9, 'Hoja de inscripción', '01, 17'),
    (10, 'Solicitudes extemporáneas', '01, 02, 16, 17'), (11, 'Solicitudes extraordinarias', '01, 02, 16, 17'),
    (12, 'Servicio social selección de plaza', '06'), (13, 'Impresión de listas de asistencia', '07'),
    (14, 'Parcial 1', '08, 10'), (15, 'Parcial 2', '08, 10'), (16, 'Parcial 3', '08, 10'), (17, 'Parcial 4', '08, 10'),
    (18, 'Parcial 5', '08, 10'), (19, 'Parcial 6', '08, 10'), (20, 'Parcial 7', '08, 10'), (21, 'Parcial 8', '08, 10'),
    (22, 'Parcial 9', '08, 10'), (23, 'Parcial 10', '08, 10'), (25, 'Parcial ordinario', '08, 10'),
    (26, 'Parcial extraordinario', '08, 10'), (27, 'Examen Ordinario', '09, 11'), (28, 'Exámen Extraordinario', '09, 11'),
    (29, 'Exámen a Título', '09, 11'), (30, 'Examen de Regularización', '09, 11'),
    (31, 'Servicio social solicitud de plaza', '06'), (32, 'Impresión de hojas de actividades', '13'),
    (34, 'Entrevista de tutoría', '15'), (37, 'Fechas de solicitudes de autorización', '18'), (38, 'Contáctanos', '19'),
    (39, 'Altas y bajas DUI', '01, 17'), (40, 'Definición de estatus del alumno', '20');

INSERT INTO DetallesPeriodos (periodo, clave_tipo_periodo, orden) VALUES
    ('S1', 6, 1), ('S2', 6, 2), ('VE', 6, 3), ('IV', 6, 4), ('C1', 3, 1), ('C2', 3, 2), ('C3', 3, 3), ('AN', 1, 1);

INSERT INTO TipoModalidadInscripcion (id_tipo_modalidad, descripcion) VALUES
    (1, 'Escolarizada'), (2, 'Semiescolarizada'), (4, 'Internado de pregrado'), (5, 'Por créditos');

INSERT INTO Facultad (id_dependencia) VALUES ('015');
