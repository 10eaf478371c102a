-- The tables that several parts share, each defined once with the columns all of them use (loaded after
-- 000_base.sql and before the parts' files, which create only the tables of their own).

-- Non-teaching activities a professor is given hours for (tutoring, research, ...), and their timetable.
CREATE TABLE IF NOT EXISTS Actividades (
  clave_actividad VARCHAR(5) NOT NULL PRIMARY KEY,
  nombre_actividad VARCHAR(140) NOT NULL,
  clave_habitat VARCHAR(5) NULL
);

CREATE TABLE IF NOT EXISTS ActividadesProfesores (
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  rpe_profesor DECIMAL(5,0) NOT NULL,
  clave_actividad VARCHAR(5) NOT NULL,
  dias VARCHAR(7) NOT NULL,
  hora_inicio DECIMAL(4,2) NOT NULL,
  hora_final DECIMAL(4,2) NOT NULL,
  clave_salon VARCHAR(5) NULL,
  tipo_nombramiento VARCHAR(80) NULL,
  rpe_profesor_sustituye DECIMAL(5,0) NULL,
  motivo VARCHAR(100) NULL
);

-- The students: status INSCRITO / NO INSCRITO (Actualiza_Inscritos keeps it) or EGRESADO (with fecha_egreso);
-- tipo_ingreso NORMAL, INTERCAMBIO, MOVILIDAD, ...
CREATE TABLE IF NOT EXISTS Alumnos (
  clave_unica DECIMAL(7,0) NOT NULL PRIMARY KEY,
  nombre VARCHAR(50) NOT NULL,
  apellido_paterno VARCHAR(40) NULL,
  apellido_materno VARCHAR(40) NULL,
  curp CHAR(18) NULL,
  clave_carrera CHAR(3) NULL,
  clave_plan_estudios DECIMAL(4,0) NULL,
  clave_area_especializacion DECIMAL(3,0) NOT NULL DEFAULT 0,
  generacion DECIMAL(4,0) NULL,
  status VARCHAR(50) NOT NULL DEFAULT 'INSCRITO',
  tipo_ingreso VARCHAR(20) NULL,
  fecha_egreso DATETIME NULL,
  -- The password the student uses to consult grades.
  contrasena_consulta VARCHAR(50) NULL,
  condicion CHAR(1) NOT NULL DEFAULT 'R',
  correo VARCHAR(80) NULL,
  fotografia LONGBLOB NULL
);

CREATE TABLE IF NOT EXISTS AlumnosCarreras (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_carrera CHAR(3) NOT NULL,
  activo CHAR(1) NOT NULL DEFAULT '1',
  no_paquete SMALLINT NULL,
  no_taller SMALLINT NULL
);

CREATE TABLE IF NOT EXISTS AutorizacionAlumnos (
  id_autorizacion BIGINT AUTO_INCREMENT PRIMARY KEY,
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_carrera CHAR(3) NOT NULL,
  generacion INT NOT NULL,
  clave_plan_estudios INT NOT NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  fecha_autorizacion DATETIME NULL,
  clave_materia_plan DECIMAL(5,0) NULL,
  clave_materia_solicitud DECIMAL(5,0) NULL,
  clave_grupo VARCHAR(3) NULL,
  observaciones VARCHAR(300) NULL,
  id_asunto INT NULL,
  id_motivo INT NULL,
  -- 0 none, 1 by revalidation, others a kind of elective (TiposElectiva).
  id_tipo_electiva INT NULL,
  autorizo VARCHAR(50) NULL,
  -- 1 when the request was for a full group (FSolicitudAutorizaciones), NULL otherwise.
  grupo_saturado BIT NULL,
  justificacion_rechazo VARCHAR(300) NULL,
  orden_sobrecupo INT NULL,
  solicito VARCHAR(50) NULL,
  id_tipo_modalidad INT NULL,
  clave_materia_antes DECIMAL(5,0) NULL,
  solicitud_fuera_fechas BIT NOT NULL DEFAULT 0,
  aplico VARCHAR(50) NULL,
  cancelo VARCHAR(50) NULL,
  justificacion_cancelacion VARCHAR(300) NULL
);

-- id_proceso = ForAll.PROCESO_CALENDARIO; a date outside every row is PROCESO_CALENDARIO.NULO. The login opens
-- 027's map in the process of today's row (the latest started): 1 pre-enrolment, 2 pre-enrolment of new
-- students, 3 pre-enrolment with revalidations (the map offers to authorize pre-enrolments), 4 enrolment,
-- 5 re-enrolment (a click on a subject shows its grades; staff may delete them), 6 enrolment of subjects
-- without attempts (faculty 015's students answer a survey on leaving), 18 requests (no process: the
-- subject's menu opens the request dialog; requests made outside an 18 row are out of dates).
CREATE TABLE IF NOT EXISTS CalendarioProcesos (
  id_proceso INT NOT NULL,
  fecha_inicio DATETIME NOT NULL,
  fecha_fin DATETIME NOT NULL,
  descripcion VARCHAR(100) NULL
);

CREATE TABLE IF NOT EXISTS Carreras (
  clave_carrera CHAR(3) NOT NULL PRIMARY KEY,
  nombrecorto VARCHAR(30) NOT NULL,
  nombre VARCHAR(150) NOT NULL,
  clave_grado CHAR(1) NULL,
  -- The career's key in PRONABE's catalogue (sent as "clave de la carrera").
  clave_pronabe VARCHAR(20) NULL,
  id_dependencia CHAR(3) NULL
);

-- The school periods. One row per period of a cycle ("2023-2024", "S1"), with its dates, its length in
-- months (6 for S1/S2) and the months it covers, as shown to the user.
CREATE TABLE IF NOT EXISTS CiclosEscolares (
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  PRIMARY KEY (clave_ciclo_escolar, periodo),
  fecha_inicio DATETIME,
  fecha_fin DATETIME,
  meses_periodo SMALLINT,
  ciclo_meses VARCHAR(40)
);

CREATE TABLE IF NOT EXISTS Facultad (
  id_dependencia CHAR(3) NOT NULL PRIMARY KEY,
  facultad VARCHAR(50) NOT NULL,
  dir_pagina_alumnos VARCHAR(200) NULL,
  correo_soporte VARCHAR(80) NULL
);

-- A group of a subject in a cycle and period, with its professor and capacity.
CREATE TABLE IF NOT EXISTS Grupos (
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_grupo VARCHAR(3) NOT NULL,
  rpe_profesor DECIMAL(5,0) NOT NULL,
  PRIMARY KEY (clave_ciclo_escolar, periodo, clave_materia, clave_grupo),
  cupo INT NOT NULL DEFAULT 0,
  inscritos INT NOT NULL DEFAULT 0,
  -- 1 or 2 = ACTIVO, 8 = DESCARGA.
  clave_materia_estatus DECIMAL(2,0) NOT NULL DEFAULT 1,
  -- How the professor holds the group or activity (DEFINITIVO, INTERINO, ...) and, for a substitution,
  -- whom the professor substitutes and why.
  tipo_nombramiento VARCHAR(80) NULL,
  rpe_profesor_sustituye DECIMAL(5,0) NULL,
  motivo VARCHAR(100) NULL
);

CREATE TABLE IF NOT EXISTS HorariosGrupos (
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_grupo VARCHAR(3) NOT NULL,
  dias VARCHAR(7) NOT NULL,
  hora_inicio DECIMAL(4,2) NOT NULL,
  hora_final DECIMAL(4,2) NOT NULL,
  clave_salon VARCHAR(5) NULL,
  vigencia_inicial DATETIME NULL,
  vigencia_final DATETIME NULL,
  modular BIT NOT NULL DEFAULT 0
);

-- Staging rows of 004's report: one per professor, horario07..horario21 hold the six day cells of each hour;
-- the columns of a detail line (006 and 032) from clave_habitat on.
CREATE TABLE IF NOT EXISTS ImprimeMapasDeHorarios (
  id BIGINT NOT NULL,
  clave_ciclo_escolar VARCHAR(9) NULL,
  periodo VARCHAR(2) NULL,
  rpe_profesor DECIMAL(5,0) NULL,
  horas_esta_propuesta VARCHAR(3) NULL,
  desc_periodo TEXT NULL,
  nombre_profesor TEXT NULL,
  horas_definitivas VARCHAR(3) NULL,
  diferencia_horas VARCHAR(3) NULL,
  horario07 TEXT NULL,
  horario08 TEXT NULL,
  horario09 TEXT NULL,
  horario10 TEXT NULL,
  horario11 TEXT NULL,
  horario12 TEXT NULL,
  horario13 TEXT NULL,
  horario14 TEXT NULL,
  horario15 TEXT NULL,
  horario16 TEXT NULL,
  horario17 TEXT NULL,
  horario18 TEXT NULL,
  horario19 TEXT NULL,
  horario20 TEXT NULL,
  horario21 TEXT NULL,
  clave_habitat VARCHAR(5) NULL,
  clave_grupo VARCHAR(3) NULL,
  nombre_materia_actividad TEXT NULL,
  dias VARCHAR(7) NULL,
  hora_inicio DECIMAL(4,2) NULL,
  hora_final DECIMAL(4,2) NULL,
  clave_salon VARCHAR(5) NULL,
  tipo_nombramiento TEXT NULL,
  nombre_sustituye TEXT NULL,
  motivo TEXT NULL
);

-- A student's enrolled subjects (002 and the map write them).
CREATE TABLE IF NOT EXISTS Inscripciones (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_grupo VARCHAR(3) NOT NULL,
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios INT NOT NULL,
  generacion INT NULL,
  num_oportunidad INT NULL,
  rpe_profesor DECIMAL(5,0) NULL,
  nivel_materia SMALLINT NULL,
  tipo_modalidad INT NULL,
  clave_paquete VARCHAR(2) NULL,
  usuario VARCHAR(50) NULL,
  fecha DATETIME NULL,
  edo_inscripcion INT NULL,
  clave_materia_plan DECIMAL(5,0) NULL
);

-- Subjects a student has taken, whatever the grade. clave_tipo_examen: 1 ordinario, 2 extraordinario, 3 titulo,
-- 4 regularizacion, 5 pasantia; calificacion is a grade or NP/SD/NA/AC/NADA; estado_materia 'A' passed, 'R' failed.
CREATE TABLE IF NOT EXISTS Kardex (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  calificacion VARCHAR(5) NOT NULL DEFAULT 'NP',
  clave_carrera CHAR(3) NULL,
  clave_plan_estudios DECIMAL(4,0) NULL,
  clave_tipo_examen SMALLINT NOT NULL DEFAULT 1,
  numero_oportunidad SMALLINT NOT NULL DEFAULT 1,
  estado_materia CHAR(1) NOT NULL DEFAULT 'R',
  examen_acreditacion BIT NOT NULL DEFAULT 0,
  fecha_acta DATETIME NULL,
  id_tipo_modalidad INT NOT NULL DEFAULT 1,
  generacion INT NULL
);

CREATE TABLE IF NOT EXISTS Materias (
  clave_materia DECIMAL(5,0) NOT NULL PRIMARY KEY,
  nombre VARCHAR(100) NOT NULL,
  clave_habitat VARCHAR(5) NULL,
  horas SMALLINT NOT NULL DEFAULT 0,
  creditos SMALLINT NOT NULL DEFAULT 0,
  acepta_literales BIT NOT NULL DEFAULT 0
);

-- clave_materia of the career's plan clave_plan_estudios is revalidated by clave_materia_revalidada.
CREATE TABLE IF NOT EXISTS MateriasRevalidaciones (
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios DECIMAL(4,0) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_materia_revalidada DECIMAL(5,0) NOT NULL
);

-- The subjects of a plan by level; area 0 is common to every area. clave_tipo_materia 4, 6 and 7 are
-- electives (FMaterias.TIPOSM: 4 complementaria, 5 opción de una complementaria, 6 libre, 7 profundización),
-- any other is required.
CREATE TABLE IF NOT EXISTS MateriasxPlan (
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios DECIMAL(4,0) NOT NULL,
  area_especializacion DECIMAL(3,0) NOT NULL DEFAULT 0,
  clave_materia DECIMAL(5,0) NOT NULL,
  nivel SMALLINT NOT NULL,
  clave_tipo_materia SMALLINT NOT NULL DEFAULT 1,
  PRIMARY KEY (clave_carrera, clave_plan_estudios, area_especializacion, clave_materia),
  clave_area DECIMAL(3,0) NOT NULL DEFAULT 0,
  clave_departamento DECIMAL(3,0) NOT NULL DEFAULT 0,
  linea_conocimiento SMALLINT NOT NULL DEFAULT 1
);

-- One row per edition (the year it starts) of a career's plan and area of specialisation; periodo_lectivo
-- S semesters, A years, C four-month terms.
CREATE TABLE IF NOT EXISTS PlanesEstudios (
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios DECIMAL(4,0) NOT NULL,
  area_especializacion DECIMAL(3,0) NOT NULL DEFAULT 0,
  PRIMARY KEY (clave_carrera, clave_plan_estudios, area_especializacion),
  total_periodos DECIMAL(2,0),
  periodo_lectivo CHAR(1),
  orden_niveles VARCHAR(10),
  pos_dibuja_materia_x SMALLINT NOT NULL DEFAULT 15,
  niveles_largos VARCHAR(20) NULL,
  orden_areas VARCHAR(60) NULL,
  orden_departamentos VARCHAR(60) NULL,
  creditos_obligatorios DECIMAL(4,0) NULL,
  creditos_optativos_cursar DECIMAL(4,0) NULL
);

CREATE TABLE IF NOT EXISTS Profesores (
  rpe_profesor DECIMAL(5,0) NOT NULL PRIMARY KEY,
  abreviatura VARCHAR(10) NULL,
  nombre VARCHAR(50) NOT NULL,
  apellido_paterno VARCHAR(50) NULL,
  apellido_materno VARCHAR(50) NULL,
  horas_periodo1 DECIMAL(3,0) NOT NULL DEFAULT 0,
  horas_periodo2 DECIMAL(3,0) NOT NULL DEFAULT 0,
  -- 1 = tiempo completo, 2 = hora clase.
  clave_percepcion DECIMAL(3,0) NULL,
  id_dependencia CHAR(3) NULL,
  fotografia LONGBLOB NULL,
  -- The entity (career area) and sub-entity the professor belongs to; the form filters with LIKE.
  clave_entidad VARCHAR(10) NOT NULL DEFAULT '',
  clave_subentidad VARCHAR(10) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS Salones (
  clave_salon VARCHAR(5) NOT NULL PRIMARY KEY,
  nombre_salon VARCHAR(50) NOT NULL,
  -- The building and floor of a room, by which the lists are ordered when signatures go by building.
  edificio VARCHAR(20) NULL,
  piso VARCHAR(10) NULL
);

CREATE TABLE IF NOT EXISTS TiposElectiva (
  id_tipo_electiva INT NOT NULL PRIMARY KEY,
  nombre VARCHAR(100) NOT NULL
);
