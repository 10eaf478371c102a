-- 027 Inscripciones, the enrolment map (FMapaCurricular): the student's plan with its areas,
-- departments, colours and requisites, the kardex, pre-enrolments, groups, and the processes
-- the map runs (pre-enrol, enrol, change group, drop, alta request, kardex reviewed).

CREATE TABLE IF NOT EXISTS MateriasRequisito (
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios DECIMAL(4,0) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_materia_requisito DECIMAL(5,0) NOT NULL,
  PRIMARY KEY (clave_carrera, clave_plan_estudios, clave_materia, clave_materia_requisito)
);

CREATE TABLE IF NOT EXISTS AreasMapa (
  clave_area DECIMAL(3,0) NOT NULL PRIMARY KEY,
  nombre VARCHAR(60) NOT NULL
);

CREATE TABLE IF NOT EXISTS DepartamentosMapa (
  clave_departamento DECIMAL(3,0) NOT NULL PRIMARY KEY,
  nombre_mapa VARCHAR(60) NOT NULL,
  color_fondo_departamento VARCHAR(11) NULL,
  color_letra_departamento VARCHAR(11) NULL
);

CREATE TABLE IF NOT EXISTS AlumnosPre_Inscripciones (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios INT NOT NULL,
  generacion INT NOT NULL,
  tipo_modalidad INT NOT NULL DEFAULT 4,
  nivel SMALLINT NULL,
  tipo_materia SMALLINT NULL,
  edo_preinscripcion INT NULL,
  num_oportunidad SMALLINT NOT NULL DEFAULT 1,
  id_tipo_electiva INT NOT NULL DEFAULT 0,
  clave_materia_revalidacion_normal DECIMAL(5,0) NULL,
  id_InscripcionxConsejoTecnico BIGINT NULL,
  autorizada SMALLINT NOT NULL DEFAULT 0,
  autorizo VARCHAR(80) NULL,
  preinscribio VARCHAR(50) NULL,
  fecha DATETIME NULL,
  PRIMARY KEY (clave_unica, clave_materia, clave_ciclo_escolar, periodo)
);
-- Stands for the table type of @param of AlumnosPre_Inscripciones_Inserta11 (ForAll.RegresaTablaParam).
CREATE TABLE IF NOT EXISTS AlumnosPre_Inscripciones_Inserta11_param (valor VARCHAR(10));

CREATE TABLE IF NOT EXISTS AlumnosRevisoKardex (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  clave_carrera CHAR(3) NOT NULL,
  fecha DATETIME NULL,
  PRIMARY KEY (clave_unica, clave_ciclo_escolar, periodo, clave_carrera)
);

DELIMITER //

-- The 16 tables of DS_datosAlumno (FMapaCurricular.Carga_Datos_Alumno).
CREATE OR REPLACE PROCEDURE Consulta_Datos_Mapa_Alumno(IN clave_unica INT, IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  DECLARE v_carrera CHAR(3);
  DECLARE v_plan INT;
  DECLARE v_area INT;
  SELECT a.clave_carrera, a.clave_plan_estudios, a.clave_area_especializacion INTO v_carrera, v_plan, v_area
    FROM Alumnos a WHERE a.clave_unica = clave_unica;
  -- 0 student
  SELECT a.clave_unica, CONCAT_WS(' ', a.nombre, a.apellido_paterno, a.apellido_materno) AS nombre, a.nombre AS nombres,
         a.clave_carrera, a.clave_plan_estudios, a.generacion, COALESCE(a.tipo_ingreso, 0) AS tipo_ingreso, a.condicion, a.fotografia, a.correo,
         a.clave_area_especializacion, c.clave_grado
    FROM Alumnos a JOIN Carreras c ON c.clave_carrera = a.clave_carrera
   WHERE a.clave_unica = clave_unica;
  -- 1 subjects of the plan
  SELECT mp.clave_materia, m.nombre, mp.nivel, mp.clave_area, mp.clave_departamento, mp.linea_conocimiento,
         mp.clave_tipo_materia AS clave_tipo, m.horas, m.creditos, m.acepta_literales
    FROM MateriasxPlan mp JOIN Materias m ON m.clave_materia = mp.clave_materia
   WHERE mp.clave_carrera = v_carrera AND mp.clave_plan_estudios = v_plan AND mp.area_especializacion IN (0, v_area)
   ORDER BY mp.nivel, mp.clave_area, mp.linea_conocimiento;
  -- 2 requisites
  SELECT r.clave_materia, r.clave_materia_requisito FROM MateriasRequisito r
   WHERE r.clave_carrera = v_carrera AND r.clave_plan_estudios = v_plan;
  -- 3 the plan and its last plan
  SELECT p.clave_plan_estudios, p.pos_dibuja_materia_x, p.niveles_largos, p.orden_areas, p.orden_departamentos, p.periodo_lectivo,
         (SELECT MAX(u.clave_plan_estudios) FROM PlanesEstudios u WHERE u.clave_carrera = v_carrera) AS ultimo_plan
    FROM PlanesEstudios p WHERE p.clave_carrera = v_carrera AND p.clave_plan_estudios = v_plan AND p.area_especializacion = 0;
  -- 4 plans of the career
  SELECT DISTINCT p.clave_plan_estudios FROM PlanesEstudios p WHERE p.clave_carrera = v_carrera;
  -- 5 English subjects (none in this data)
  SELECT mp.clave_materia FROM MateriasxPlan mp WHERE 1 = 0;
  -- 6 subjects and levels
  SELECT mp.clave_materia, mp.nivel FROM MateriasxPlan mp WHERE mp.clave_carrera = v_carrera AND mp.clave_plan_estudios = v_plan;
  -- 7 faculty
  SELECT f.id_dependencia, f.facultad AS nombre, COALESCE(f.dir_pagina_alumnos, '') AS dir_pagina_alumnos, COALESCE(f.correo_soporte, '') AS correo_soporte
    FROM Facultad f JOIN Carreras c ON c.id_dependencia = f.id_dependencia WHERE c.clave_carrera = v_carrera;
  -- 8 areas
  SELECT ar.clave_area, ar.nombre FROM AreasMapa ar;
  -- 9 subjects counted for SD twice
  SELECT mp.clave_materia FROM MateriasxPlan mp WHERE mp.clave_carrera = v_carrera AND mp.clave_plan_estudios = v_plan;
  -- 10 revalidations of the career
  SELECT r.clave_materia AS materia_llevada, r.clave_materia_revalidada AS materia_revalidada, r.clave_plan_estudios AS plan,
         0 AS tipo_materia, 0 AS incluyente
    FROM materiasrevalidaciones r WHERE r.clave_carrera = v_carrera;
  -- 11 colours
  SELECT 1 AS buscar_dpto, 0 AS clave_area, d.clave_departamento, '' AS color_fondo_area, '' AS color_letra_area,
         d.color_fondo_departamento AS color_fondo_dep, d.color_letra_departamento AS color_letra_dep,
         d.color_fondo_departamento, d.color_letra_departamento
    FROM DepartamentosMapa d;
  -- 12 levels
  SELECT DISTINCT v_plan AS clave_plan_estudios, mp.nivel FROM MateriasxPlan mp
   WHERE mp.clave_carrera = v_carrera AND mp.clave_plan_estudios = v_plan ORDER BY mp.nivel;
  -- 13 electives by department (none in this data)
  SELECT v_carrera AS clave_carrera, mp.clave_materia, mp.clave_departamento FROM MateriasxPlan mp WHERE 1 = 0;
  -- 14 kinds of elective
  SELECT * FROM TiposElectiva;
  -- 15 departments
  SELECT d.clave_departamento, d.nombre_mapa FROM DepartamentosMapa d;
END //

CREATE OR REPLACE PROCEDURE Consulta_Kardex_Alumno(IN clave_unica INT, IN carrera CHAR(3), IN plan INT)
BEGIN
  SELECT k.clave_materia, k.calificacion, k.numero_oportunidad, k.estado_materia, k.clave_ciclo_escolar, k.periodo
    FROM Kardex k WHERE k.clave_unica = clave_unica AND (k.clave_carrera IS NULL OR k.clave_carrera = carrera)
   ORDER BY k.clave_materia, k.numero_oportunidad;
END //

CREATE OR REPLACE PROCEDURE Consulta_PreInscritas_Alumno(IN clave_unica INT, IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT p.clave_materia, COALESCE(p.clave_materia_revalidacion_normal, p.clave_materia) AS clave_materia_plan, p.tipo_modalidad,
         p.autorizada, p.num_oportunidad, p.id_tipo_electiva, COALESCE(mp.clave_area, 0) AS clave_area
    FROM AlumnosPre_Inscripciones p
    LEFT JOIN MateriasxPlan mp ON mp.clave_carrera = p.clave_carrera AND mp.clave_plan_estudios = p.clave_plan_estudios
                              AND mp.area_especializacion = 0 AND mp.clave_materia = p.clave_materia
   WHERE p.clave_unica = clave_unica AND p.clave_ciclo_escolar = ciclo AND p.periodo = periodo;
END //

CREATE OR REPLACE PROCEDURE Consulta_Solicitudes_Autorizacion(IN clave_unica INT, IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT a.clave_materia_plan, a.clave_materia_solicitud, a.clave_grupo AS clave_Grupo, a.id_autorizacion, a.id_asunto,
         a.fecha_autorizacion, a.grupo_saturado
    FROM AutorizacionAlumnos a
   WHERE a.clave_unica = clave_unica AND a.clave_ciclo_escolar = ciclo AND a.periodo = periodo;
END //

-- The calendar processes covering the date; -1 when none does.
CREATE OR REPLACE PROCEDURE Consulta_Calendario_Procesos(IN fecha DATETIME)
BEGIN
  IF EXISTS (SELECT 1 FROM CalendarioProcesos c WHERE fecha BETWEEN c.fecha_inicio AND c.fecha_fin) THEN
    SELECT c.id_proceso, c.descripcion FROM CalendarioProcesos c WHERE fecha BETWEEN c.fecha_inicio AND c.fecha_fin;
  ELSE
    SELECT -1 AS id_proceso;
  END IF;
END //

CREATE OR REPLACE PROCEDURE Consulta_Grupos_Materia(IN clave_materia INT, IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT g.clave_grupo, g.cupo, g.inscritos FROM Grupos g
   WHERE g.clave_materia = clave_materia AND g.clave_ciclo_escolar = ciclo AND g.periodo = periodo ORDER BY g.clave_grupo;
END //

-- Pre-enrolment: T0 0 and T1 1 when recorded; T0 1 / T1 0 when it already was.
CREATE OR REPLACE PROCEDURE AlumnosPre_Inscripciones_Inserta11(IN clave INT, IN materia INT, IN ciclo VARCHAR(9), IN periodo CHAR(2), IN autorizo VARCHAR(70),
    IN fecha DATETIME, IN tipo_modalidad INT, IN nivel INT, IN tipo_materia INT, IN edo_preinscripcion INT, IN num_oportunidad INT,
    IN id_opcion_servicio CHAR(1), IN generacion INT, IN plan INT, IN carrera CHAR(3), IN preinscribio VARCHAR(50), IN errror VARCHAR(200),
    IN id_logaplicacion INT, IN id_logtipoproceso INT, IN id_logtramite INT, IN id_logproceso INT, IN id_logcalendario INT,
    IN id_tipo_electiva INT, IN clave_materia_revalidacion_normal INT, IN id_InscripcionxConsejoTecnico BIGINT)
BEGIN
  IF EXISTS (SELECT 1 FROM AlumnosPre_Inscripciones p WHERE p.clave_unica = clave AND p.clave_materia = materia
                AND p.clave_ciclo_escolar = ciclo AND p.periodo = periodo) THEN
    SELECT 1 AS existe; SELECT 0 AS inserto;
  ELSE
    INSERT INTO AlumnosPre_Inscripciones (clave_unica, clave_materia, clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, generacion,
           tipo_modalidad, nivel, tipo_materia, edo_preinscripcion, num_oportunidad, id_tipo_electiva, clave_materia_revalidacion_normal,
           id_InscripcionxConsejoTecnico, autorizo, preinscribio, fecha)
    VALUES (clave, materia, ciclo, periodo, carrera, plan, generacion, tipo_modalidad, nivel, tipo_materia, edo_preinscripcion, num_oportunidad,
            id_tipo_electiva, NULLIF(clave_materia_revalidacion_normal, materia), NULLIF(id_InscripcionxConsejoTecnico, 0), autorizo, preinscribio, fecha);
    SELECT 0 AS existe; SELECT 1 AS inserto;
  END IF;
END //

CREATE OR REPLACE PROCEDURE Elimina_PreInscripcion_Alumno(IN clave_unica INT, IN clave_materia INT, IN ciclo CHAR(9), IN periodo CHAR(2),
    IN carrera CHAR(3), IN plan INT, IN generacion INT)
BEGIN
  DELETE FROM AlumnosPre_Inscripciones WHERE AlumnosPre_Inscripciones.clave_unica = clave_unica
     AND AlumnosPre_Inscripciones.clave_materia = clave_materia AND clave_ciclo_escolar = ciclo AND AlumnosPre_Inscripciones.periodo = periodo;
  SELECT IF(ROW_COUNT() > 0, 1, 0) AS resultado;
END //

-- Enrolment in a group: 1 enrolled, 2 the group is full, -1 no such group. clave_materia_plan: the plan
-- subject it stands for (the subject itself, or the one a revalidating subject revalidates).
CREATE OR REPLACE PROCEDURE Inscribe_Materia_Alumno(IN clave_unica INT, IN clave_materia INT, IN ciclo CHAR(9), IN periodo CHAR(2),
    IN carrera CHAR(3), IN plan INT, IN generacion INT, IN clave_grupo CHAR(3), IN tipo_modalidad INT, IN usuario VARCHAR(50), IN num_oportunidad INT,
    IN clave_materia_plan INT)
BEGIN
  DECLARE v_cupo INT DEFAULT NULL;
  DECLARE v_inscritos INT;
  SELECT g.cupo, g.inscritos INTO v_cupo, v_inscritos FROM Grupos g
   WHERE g.clave_materia = clave_materia AND g.clave_grupo = clave_grupo AND g.clave_ciclo_escolar = ciclo AND g.periodo = periodo;
  IF v_cupo IS NULL THEN
    SELECT -1 AS resultado;
  ELSEIF v_inscritos >= v_cupo THEN
    SELECT 2 AS resultado;
  ELSE
    INSERT INTO Inscripciones (clave_unica, clave_ciclo_escolar, periodo, clave_materia, clave_grupo, clave_carrera, clave_plan_estudios,
           generacion, num_oportunidad, tipo_modalidad, usuario, fecha, edo_inscripcion, clave_materia_plan)
    VALUES (clave_unica, ciclo, periodo, clave_materia, clave_grupo, carrera, plan, generacion, GREATEST(num_oportunidad, 1),
           tipo_modalidad, usuario, NOW(), 2, clave_materia_plan);
    UPDATE Grupos g SET g.inscritos = g.inscritos + 1
     WHERE g.clave_materia = clave_materia AND g.clave_grupo = clave_grupo AND g.clave_ciclo_escolar = ciclo AND g.periodo = periodo;
    SELECT 1 AS resultado;
  END IF;
END //

-- Drop: the enrolment goes, its group gets the place back. 1 done, 0 not enrolled.
CREATE OR REPLACE PROCEDURE Baja_Materia_Alumno(IN clave_unica INT, IN clave_materia INT, IN ciclo CHAR(9), IN periodo CHAR(2),
    IN carrera CHAR(3), IN plan INT, IN generacion INT)
BEGIN
  DECLARE v_grupo VARCHAR(3) DEFAULT NULL;
  SELECT i.clave_grupo INTO v_grupo FROM Inscripciones i WHERE i.clave_unica = clave_unica AND i.clave_materia = clave_materia
     AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo LIMIT 1;
  IF v_grupo IS NULL THEN
    SELECT 0 AS resultado;
  ELSE
    DELETE FROM Inscripciones WHERE Inscripciones.clave_unica = clave_unica AND Inscripciones.clave_materia = clave_materia
       AND clave_ciclo_escolar = ciclo AND Inscripciones.periodo = periodo;
    UPDATE Grupos g SET g.inscritos = GREATEST(g.inscritos - 1, 0)
     WHERE g.clave_materia = clave_materia AND g.clave_grupo = v_grupo AND g.clave_ciclo_escolar = ciclo AND g.periodo = periodo;
    SELECT 1 AS resultado;
  END IF;
END //

-- >0 when the student is already enrolled in the subject in that group.
CREATE OR REPLACE PROCEDURE Verifica_GrupoInscrito(IN cve_unica INT, IN carrera CHAR(3), IN plan INT, IN generacion INT, IN ciclo CHAR(9),
    IN periodo CHAR(2), IN clave_materia INT, IN clave_grupo CHAR(3))
BEGIN
  SELECT COUNT(*) FROM Inscripciones i WHERE i.clave_unica = cve_unica AND i.clave_materia = clave_materia
     AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo AND i.clave_grupo = clave_grupo;
END //

-- Change of group: 1 moved, 0 the new group is full or missing.
CREATE OR REPLACE PROCEDURE Actualiza_GrupoInscrito(IN cve_unica INT, IN carrera CHAR(3), IN plan INT, IN generacion INT, IN ciclo CHAR(9),
    IN periodo CHAR(2), IN clave_materia INT, IN clave_grupo CHAR(3))
BEGIN
  DECLARE v_anterior VARCHAR(3) DEFAULT NULL;
  SELECT i.clave_grupo INTO v_anterior FROM Inscripciones i WHERE i.clave_unica = cve_unica AND i.clave_materia = clave_materia
     AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo LIMIT 1;
  IF v_anterior IS NULL OR NOT EXISTS (SELECT 1 FROM Grupos g WHERE g.clave_materia = clave_materia AND g.clave_grupo = clave_grupo
        AND g.clave_ciclo_escolar = ciclo AND g.periodo = periodo AND g.inscritos < g.cupo) THEN
    SELECT 0 AS resultado;
  ELSE
    UPDATE Inscripciones i SET i.clave_grupo = clave_grupo WHERE i.clave_unica = cve_unica AND i.clave_materia = clave_materia
       AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo;
    UPDATE Grupos g SET g.inscritos = g.inscritos + IF(g.clave_grupo = clave_grupo, 1, -1)
     WHERE g.clave_materia = clave_materia AND g.clave_grupo IN (clave_grupo, v_anterior) AND g.clave_ciclo_escolar = ciclo AND g.periodo = periodo;
    SELECT 1 AS resultado;
  END IF;
END //

-- The state of an enrolment row (a request of process 6 dropped back to requested). 1 done, 0 no such row.
CREATE OR REPLACE PROCEDURE Actualiza_Edo_Inscripcion(IN clave_unica INT, IN clave_materia INT, IN ciclo CHAR(9), IN periodo CHAR(2),
    IN carrera CHAR(3), IN plan INT, IN generacion INT, IN edo_inscripcion INT)
BEGIN
  UPDATE Inscripciones i SET i.edo_inscripcion = edo_inscripcion WHERE i.clave_unica = clave_unica AND i.clave_materia = clave_materia
     AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo;
  SELECT IF(ROW_COUNT() > 0, 1, 0) AS resultado;
END //

-- Alta request: recorded as an enrolment in state 8 (SIN_INSCRIBIR) in group 000. 1 done, 11 already requested.
CREATE OR REPLACE PROCEDURE Inserta_inscripcion_Solicitada2(IN clave_unica INT, IN clave_materia INT, IN clave_grupo CHAR(3), IN ciclo CHAR(9),
    IN periodo CHAR(2), IN clave_carrera CHAR(3), IN oportunidad INT, IN tipo_modalidad INT, IN edo_inscripcion INT, IN plan INT, IN generacion INT)
BEGIN
  IF EXISTS (SELECT 1 FROM Inscripciones i WHERE i.clave_unica = clave_unica AND i.clave_materia = clave_materia
                AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo) THEN
    SELECT 11 AS resultado;
  ELSE
    INSERT INTO Inscripciones (clave_unica, clave_ciclo_escolar, periodo, clave_materia, clave_grupo, clave_carrera, clave_plan_estudios,
           generacion, num_oportunidad, tipo_modalidad, fecha, edo_inscripcion, clave_materia_plan)
    VALUES (clave_unica, ciclo, periodo, clave_materia, clave_grupo, clave_carrera, plan, generacion, NULLIF(oportunidad, 0), tipo_modalidad,
            NOW(), edo_inscripcion, clave_materia);
    -- The request staff authorize (asunto 1, alta de materia), pending until then.
    INSERT INTO AutorizacionAlumnos (clave_unica, clave_carrera, generacion, clave_plan_estudios, clave_ciclo_escolar, periodo, clave_materia_plan,
           clave_materia_solicitud, clave_grupo, observaciones, id_asunto, id_motivo, id_tipo_electiva, id_tipo_modalidad)
    VALUES (clave_unica, clave_carrera, generacion, plan, ciclo, periodo, clave_materia, clave_materia, clave_grupo, '', 1, 0, 0, tipo_modalidad);
    SELECT 1 AS resultado;
  END IF;
END //

CREATE OR REPLACE PROCEDURE Alumnos_Actualiza_reviso_kardex2(IN clave INT, IN ciclo VARCHAR(9), IN periodo CHAR(2), IN carrera CHAR(3),
    IN plan INT, IN generacion INT)
BEGIN
  REPLACE INTO AlumnosRevisoKardex (clave_unica, clave_ciclo_escolar, periodo, clave_carrera, fecha) VALUES (clave, ciclo, periodo, carrera, NOW());
  SELECT 1 AS resultado;
END //

DELIMITER ;
