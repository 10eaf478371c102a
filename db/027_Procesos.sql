-- 027 Inscripciones: the procedures the map's dialogs and helpers call besides those of 027_Mapa.sql:
-- authorization requests (FSolicitudAutorizaciones, CSQL, the map's delete/authorize), conditional mail
-- (FCorreos), deleting grades with their backup (FElimina_Calificaciones, CSQL), grade fields (FMatxCalif),
-- the exit survey (FEncuesta), and the map's group/plan/grade queries.

CREATE TABLE IF NOT EXISTS MotivoAsuntoAutorizacionAlumnos (
  idAsuntoXautorizacion BIGINT AUTO_INCREMENT PRIMARY KEY,
  id_autorizacion BIGINT NOT NULL,
  id_motivo INT NOT NULL,
  id_asunto INT NOT NULL,
  clave_grupo VARCHAR(3) NULL,
  grupo_saturado BIT NULL
);

-- Partial grades of a subject in a period (numero_parcial 1..6).
CREATE TABLE IF NOT EXISTS Parciales (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  numero_parcial SMALLINT NOT NULL,
  calificacion VARCHAR(5) NOT NULL
);

-- Backup of deleted grades: a header per deletion and its grades.
CREATE TABLE IF NOT EXISTS DatosCalificacionesEliminadas (
  id BIGINT AUTO_INCREMENT PRIMARY KEY,
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_grupo VARCHAR(3) NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  rpe DECIMAL(5,0) NULL,
  clave_plan_estudios INT NOT NULL,
  clave_carrera CHAR(3) NOT NULL,
  rpe_autorizo DECIMAL(5,0) NULL,
  modifico VARCHAR(50) NULL,
  generacion INT NOT NULL,
  fecha DATETIME NULL
);

CREATE TABLE IF NOT EXISTS CalificacionesEliminadas (
  id_calificacion BIGINT AUTO_INCREMENT PRIMARY KEY,
  id BIGINT NOT NULL,
  calificacion VARCHAR(4) NOT NULL,
  tipo_examen INT NOT NULL,
  parcial INT NOT NULL,
  fecha_acta DATETIME NULL,
  tipo_modalidad INT NULL,
  mes INT NULL
);

-- Valid grade fields of a subject (FMatxCalif); clave_materia NULL = every subject of the plan.
CREATE TABLE IF NOT EXISTS CamposCalificacion (
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios INT NOT NULL,
  clave_materia DECIMAL(5,0) NULL,
  variable VARCHAR(30) NOT NULL,
  nombre VARCHAR(60) NOT NULL,
  tipoExamen DECIMAL(2,0) NOT NULL
);

-- Conditional-subject mails: a sending and the council authorizations it covers.
CREATE TABLE IF NOT EXISTS EnvioCorreoCondicional (
  id_envioCorreoCondicional BIGINT AUTO_INCREMENT PRIMARY KEY,
  correo VARCHAR(80) NULL,
  correoHtml LONGTEXT NULL,
  fecha_registro DATETIME NULL,
  fechaHoraEnviado DATETIME NULL,
  fechaHoraRespondido DATETIME NULL
);
CREATE TABLE IF NOT EXISTS EnvioCorreoCondicionalDetalle (
  id_envioCorreoCondicional BIGINT NOT NULL,
  id_inscripcionxConsejoTecnico BIGINT NOT NULL,
  PRIMARY KEY (id_envioCorreoCondicional, id_inscripcionxConsejoTecnico)
);
-- Stand for the table types of the mail procedures' table-valued parameters (ForAll.RegresaTablaParam:
-- one column; the rows of Existe_EnvioCorreoCondicional's second table have the id first).
CREATE TABLE IF NOT EXISTS Existe_EnvioCorreoCondicional_id_inscripcionxConsejoTecnico (valor BIGINT);
CREATE TABLE IF NOT EXISTS Inserta_EnvioCorreoCondicional_id_inscripcionxConsejoTecnico (valor BIGINT);
CREATE TABLE IF NOT EXISTS Elimina_Envio_Correos_Condicionales_id_correo_envio (valor BIGINT);

CREATE TABLE IF NOT EXISTS ComentariosAlumnos (
  id BIGINT AUTO_INCREMENT PRIMARY KEY,
  clave_unica DECIMAL(7,0) NOT NULL,
  comentario LONGTEXT NULL,
  fecha DATETIME NULL
);

DELIMITER //

-- ---------------------------------------------------------------------------------------------
-- Authorization requests
-- ---------------------------------------------------------------------------------------------

-- (0,0) 'N' new / 'E' the subject already has this request / 'X' error; (0,1) id_autorizacion; (0,2) idAsuntoXautorizacion.
CREATE OR REPLACE PROCEDURE Inserta_AutorizacionAlumnos2(IN clave_unica INT, IN clave_carrera CHAR(3), IN generacion INT, IN clave_plan_estudios INT,
    IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2), IN fecha_autorizacion DATETIME, IN solicito VARCHAR(50), IN autorizo VARCHAR(50),
    IN clave_materia_plan INT, IN clave_materia_solicitud INT, IN clave_grupo CHAR(3), IN observaciones VARCHAR(300), IN id_asunto INT,
    IN id_motivo INT, IN id_tipo_electiva INT, IN id_tipo_modalidad INT, IN clave_materia_antes INT, IN grupo_saturado BIT, IN SolicitudFueraFechas BIT)
BEGIN
  DECLARE v_id BIGINT DEFAULT NULL;
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'X' AS estado, 0 AS id_autorizacion, 0 AS idAsuntoXautorizacion;
  SELECT a.id_autorizacion INTO v_id FROM AutorizacionAlumnos a
   WHERE a.clave_unica = clave_unica AND a.clave_ciclo_escolar = clave_ciclo_escolar AND a.periodo = periodo
     AND a.clave_materia_plan = clave_materia_plan AND a.id_asunto = id_asunto LIMIT 1;
  IF v_id IS NOT NULL THEN
    SELECT 'E' AS estado, v_id AS id_autorizacion,
           COALESCE((SELECT MAX(m.idAsuntoXautorizacion) FROM MotivoAsuntoAutorizacionAlumnos m WHERE m.id_autorizacion = v_id), 0) AS idAsuntoXautorizacion;
  ELSE
    INSERT INTO AutorizacionAlumnos (clave_unica, clave_carrera, generacion, clave_plan_estudios, clave_ciclo_escolar, periodo, fecha_autorizacion,
           solicito, autorizo, clave_materia_plan, clave_materia_solicitud, clave_grupo, observaciones, id_asunto, id_motivo, id_tipo_electiva,
           id_tipo_modalidad, clave_materia_antes, grupo_saturado, solicitud_fuera_fechas)
    VALUES (clave_unica, clave_carrera, generacion, clave_plan_estudios, clave_ciclo_escolar, periodo, fecha_autorizacion, solicito, NULLIF(autorizo, ''),
            clave_materia_plan, clave_materia_solicitud, clave_grupo, observaciones, id_asunto, id_motivo, id_tipo_electiva, id_tipo_modalidad,
            NULLIF(clave_materia_antes, -1), NULLIF(grupo_saturado, 0), COALESCE(SolicitudFueraFechas, 0));
    SET v_id = LAST_INSERT_ID();
    INSERT INTO MotivoAsuntoAutorizacionAlumnos (id_autorizacion, id_motivo, id_asunto, clave_grupo, grupo_saturado)
    VALUES (v_id, id_motivo, id_asunto, clave_grupo, NULLIF(grupo_saturado, 0));
    SELECT 'N' AS estado, v_id AS id_autorizacion, LAST_INSERT_ID() AS idAsuntoXautorizacion;
  END IF;
END //

-- Another reason/subject pair of a request. 1 recorded.
CREATE OR REPLACE PROCEDURE Inserta_Motivo_Asunto_AutorizacionesAlumnos(IN id_autorizacion BIGINT, IN id_motivo INT, IN id_asunto INT,
    IN clave_grupo CHAR(3), IN grupo_saturado BIT, OUT idAsuntoXautorizacionRet BIGINT)
BEGIN
  INSERT INTO MotivoAsuntoAutorizacionAlumnos (id_autorizacion, id_motivo, id_asunto, clave_grupo, grupo_saturado)
  VALUES (id_autorizacion, id_motivo, id_asunto, clave_grupo, NULLIF(grupo_saturado, 0));
  SET idAsuntoXautorizacionRet = LAST_INSERT_ID();
  SELECT 1 AS resultado;
END //

-- The number of subjects the student has pre-enrolled in the period (the request dialog allows fewer than 9).
CREATE OR REPLACE PROCEDURE Consulta_No_PreInscritas(IN clave_unica INT, IN plan INT, IN generacion INT, IN carrera CHAR(3), IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT COUNT(*) AS preinscritas FROM AlumnosPre_Inscripciones p
   WHERE p.clave_unica = clave_unica AND p.clave_ciclo_escolar = ciclo AND p.periodo = periodo;
END //

-- Deletes the student's request of a subject in the period: 1 deleted, 2 none found.
CREATE OR REPLACE PROCEDURE Eliminar_AutorizacionAlumnos(IN clave_unica INT, IN clave_materia INT, IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2),
    IN clave_plan_estudios INT, IN clave_carrera CHAR(3), IN generacion INT, IN elimino VARCHAR(50), IN errror VARCHAR(200),
    IN id_logaplicacion INT, IN id_logtramite INT, IN id_logproceso INT, IN id_logtipo_proceso INT)
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 0 AS resultado;
  DELETE m FROM MotivoAsuntoAutorizacionAlumnos m JOIN AutorizacionAlumnos a ON a.id_autorizacion = m.id_autorizacion
   WHERE a.clave_unica = clave_unica AND a.clave_materia_plan = clave_materia AND a.clave_ciclo_escolar = clave_ciclo_escolar AND a.periodo = periodo;
  DELETE FROM AutorizacionAlumnos WHERE AutorizacionAlumnos.clave_unica = clave_unica AND AutorizacionAlumnos.clave_materia_plan = clave_materia
     AND AutorizacionAlumnos.clave_ciclo_escolar = clave_ciclo_escolar AND AutorizacionAlumnos.periodo = periodo;
  SELECT IF(ROW_COUNT() > 0, 1, 2) AS resultado;
END //

-- Authorizes (and with autorizar_aplicar applies) a request, or rejects it with a justification. 1 done, 0 not found.
CREATE OR REPLACE PROCEDURE Actualiza_Autorizo_Aplico_AutorizacionAlumnos(IN clave_unica INT, IN clave_carrera CHAR(3), IN generacion INT,
    IN clave_plan_estudios INT, IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2), IN id BIGINT, IN autorizo VARCHAR(50),
    IN justificacion_rechazo VARCHAR(300), IN aplico VARCHAR(50), IN autorizar_aplicar BIT)
BEGIN
  DECLARE hecho INT;
  UPDATE AutorizacionAlumnos a SET a.autorizo = autorizo, a.justificacion_rechazo = NULLIF(justificacion_rechazo, ''),
         a.aplico = IF(autorizar_aplicar = 1, aplico, a.aplico), a.fecha_autorizacion = NOW()
   WHERE a.id_autorizacion = id AND a.clave_unica = clave_unica AND a.clave_ciclo_escolar = clave_ciclo_escolar AND a.periodo = periodo;
  SET hecho = ROW_COUNT();
  -- An alta requested on the map (its enrolment row waits as requested, 3, or not enrolled, 8): rejected, the
  -- row goes; authorized, it is approved (4); authorized and applied, enrolled (2).
  DELETE i FROM Inscripciones i JOIN AutorizacionAlumnos a ON a.id_autorizacion = id AND a.id_asunto = 1 AND i.clave_unica = a.clave_unica
     AND i.clave_materia = a.clave_materia_solicitud AND i.clave_ciclo_escolar = a.clave_ciclo_escolar AND i.periodo = a.periodo
   WHERE i.edo_inscripcion IN (3, 8) AND COALESCE(justificacion_rechazo, '') <> '';
  UPDATE Inscripciones i JOIN AutorizacionAlumnos a ON a.id_autorizacion = id AND a.id_asunto = 1 AND i.clave_unica = a.clave_unica
     AND i.clave_materia = a.clave_materia_solicitud AND i.clave_ciclo_escolar = a.clave_ciclo_escolar AND i.periodo = a.periodo
     SET i.edo_inscripcion = IF(autorizar_aplicar = 1, 2, 4)
   WHERE i.edo_inscripcion IN (3, 8);
  SELECT IF(hecho > 0, 1, 0) AS resultado;
END //

-- Cancels a request. 1 done, 0 not found.
CREATE OR REPLACE PROCEDURE Cancela_AutorizacionAlumnos(IN clave_unica INT, IN clave_carrera CHAR(3), IN generacion INT, IN clave_plan_estudios INT,
    IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2), IN id BIGINT, IN cancelo VARCHAR(50), IN justificacion_cancelacion VARCHAR(300))
BEGIN
  UPDATE AutorizacionAlumnos a SET a.cancelo = cancelo, a.justificacion_cancelacion = justificacion_cancelacion
   WHERE a.id_autorizacion = id AND a.clave_unica = clave_unica AND a.clave_ciclo_escolar = clave_ciclo_escolar AND a.periodo = periodo;
  SELECT IF(ROW_COUNT() > 0, 1, 0) AS resultado;
END //

-- The staff authorizes the student's pending pre-enrolment of a subject. 1 done, 0 none pending.
CREATE OR REPLACE PROCEDURE Actualiza_AutorizadoAlumnosPre_Inscripciones(IN cve_unica INT, IN carrera CHAR(3), IN plan INT, IN generacion INT,
    IN ciclo CHAR(9), IN periodo CHAR(2), IN autorizo VARCHAR(80), IN clave_materia INT)
BEGIN
  UPDATE AlumnosPre_Inscripciones p SET p.autorizada = 1, p.autorizo = autorizo
   WHERE p.clave_unica = cve_unica AND p.clave_materia = clave_materia AND p.clave_ciclo_escolar = ciclo AND p.periodo = periodo;
  SELECT IF(ROW_COUNT() > 0, 1, 0) AS resultado;
END //

-- ---------------------------------------------------------------------------------------------
-- Groups, plans, grades of the map
-- ---------------------------------------------------------------------------------------------

-- A place in the group: 1 it has room, 2 it was full and its capacity grew by one, -1 no such group.
CREATE OR REPLACE PROCEDURE ValidaIncrementaCapacidadesGrupo(IN clave_materia INT, IN ciclo VARCHAR(9), IN periodo CHAR(2), IN clave_grupo CHAR(3),
    IN carrera CHAR(3), IN es_comun INT)
BEGIN
  DECLARE v_cupo INT DEFAULT NULL;
  DECLARE v_inscritos INT;
  SELECT g.cupo, g.inscritos INTO v_cupo, v_inscritos FROM Grupos g
   WHERE g.clave_materia = clave_materia AND g.clave_grupo = clave_grupo AND g.clave_ciclo_escolar = ciclo AND g.periodo = periodo;
  IF v_cupo IS NULL THEN
    SELECT -1 AS resultado;
  ELSEIF v_inscritos < v_cupo THEN
    SELECT 1 AS resultado;
  ELSE
    UPDATE Grupos g SET g.cupo = g.cupo + 1
     WHERE g.clave_materia = clave_materia AND g.clave_grupo = clave_grupo AND g.clave_ciclo_escolar = ciclo AND g.periodo = periodo;
    SELECT 2 AS resultado;
  END IF;
END //

-- The career and plan a group's subject belongs to.
CREATE OR REPLACE PROCEDURE Buscar_Carrera_Plan(IN clave_grupo CHAR(3), IN clave_materia INT, IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT mp.clave_carrera AS clave_carrera_materia, mp.clave_plan_estudios
    FROM Grupos g JOIN MateriasxPlan mp ON mp.clave_materia = g.clave_materia
   WHERE g.clave_grupo = clave_grupo AND g.clave_materia = clave_materia AND g.clave_ciclo_escolar = ciclo AND g.periodo = periodo
   ORDER BY mp.clave_plan_estudios DESC LIMIT 1;
END //

-- The grades of a subject (or the subject it was revalidated by) up to the period, one row a grade as the
-- grades window (FMatxCalif) groups them by group, cycle and period: es_parcial 0 the kardex's finals,
-- 1 the partials (exam type 6), each with the group the student was enrolled in and its professor.
CREATE OR REPLACE PROCEDURE Consulta_Datos_Calificaciones(IN clave_unica INT, IN clave_materia INT, IN clave_materia_revalidacion INT,
    IN ciclo CHAR(9), IN periodo CHAR(2), IN generacion INT, IN plan INT, IN carrera CHAR(3))
BEGIN
  SELECT c.es_parcial, COALESCE(i.clave_grupo, '') AS claveGrupo, c.clave_ciclo_escolar AS cicloEscolar, c.periodo,
         COALESCE(CONCAT_WS(' ', p.nombre, p.apellido_paterno, p.apellido_materno), '') AS profesor,
         CAST(COALESCE(g.rpe_profesor, 0) AS CHAR) AS rpeProfesor, CAST(c.tipo_examen AS DECIMAL(2,0)) AS tipoExamen,
         c.numero_parcial AS numeroParcial, c.calificacion, CAST(c.tipo_modalidad AS CHAR) AS tipoModalidad, '0' AS mesRegularizacion
    FROM (SELECT 0 AS es_parcial, k.clave_materia, k.clave_ciclo_escolar, k.periodo, k.clave_tipo_examen AS tipo_examen, 0 AS numero_parcial,
                 k.calificacion, k.id_tipo_modalidad AS tipo_modalidad
            FROM Kardex k
           WHERE k.clave_unica = clave_unica AND k.clave_materia IN (clave_materia, COALESCE(clave_materia_revalidacion, clave_materia))
          UNION ALL
          SELECT 1, x.clave_materia, x.clave_ciclo_escolar, x.periodo, 6, x.numero_parcial, x.calificacion, 1
            FROM Parciales x
           WHERE x.clave_unica = clave_unica AND x.clave_materia IN (clave_materia, COALESCE(clave_materia_revalidacion, clave_materia))) c
    LEFT JOIN Inscripciones i ON i.clave_unica = clave_unica AND i.clave_materia = c.clave_materia
                             AND i.clave_ciclo_escolar = c.clave_ciclo_escolar AND i.periodo = c.periodo
    LEFT JOIN Grupos g ON g.clave_ciclo_escolar = i.clave_ciclo_escolar AND g.periodo = i.periodo
                      AND g.clave_materia = i.clave_materia AND g.clave_grupo = i.clave_grupo
    LEFT JOIN Profesores p ON p.rpe_profesor = g.rpe_profesor
   WHERE c.clave_ciclo_escolar < ciclo OR (c.clave_ciclo_escolar = ciclo AND c.periodo <= periodo)
   ORDER BY c.clave_ciclo_escolar, c.periodo, c.es_parcial, c.tipo_examen, c.numero_parcial;
END //

CREATE OR REPLACE PROCEDURE Regresa_CiclosEscolares()
BEGIN
  SELECT * FROM CiclosEscolares ORDER BY clave_ciclo_escolar DESC, periodo DESC;
END //

-- The grade fields valid for a subject.
CREATE OR REPLACE PROCEDURE RetornaCampoCalificacionValido(IN claveCarrera CHAR(3), IN clavePlanEstudios INT, IN claveMateria INT)
BEGIN
  SELECT c.variable, c.nombre, c.tipoExamen FROM CamposCalificacion c
   WHERE c.clave_carrera = claveCarrera AND c.clave_plan_estudios = clavePlanEstudios AND (c.clave_materia IS NULL OR c.clave_materia = claveMateria)
   ORDER BY c.tipoExamen;
END //

CREATE OR REPLACE PROCEDURE InsertaComentarios(IN clave INT, IN coment LONGTEXT)
BEGIN
  INSERT INTO ComentariosAlumnos (clave_unica, comentario, fecha) VALUES (clave, coment, NOW());
END //

-- ---------------------------------------------------------------------------------------------
-- Deleting grades (with their backup) and renumbering the attempts
-- ---------------------------------------------------------------------------------------------

-- The kardex rows of a subject, oldest term first.
CREATE OR REPLACE PROCEDURE Consulta_Datos_Materia_Kardex(IN clave INT, IN plan INT, IN generacion INT, IN carrera CHAR(3), IN clave_materia INT)
BEGIN
  SELECT k.clave_tipo_examen, k.clave_ciclo_escolar, k.periodo, k.numero_oportunidad, k.calificacion
    FROM Kardex k WHERE k.clave_unica = clave AND k.clave_materia = clave_materia AND (k.clave_carrera IS NULL OR k.clave_carrera = carrera)
   ORDER BY k.clave_ciclo_escolar, k.periodo, k.clave_tipo_examen;
END //

-- The attempt number of a subject's kardex rows of one term (rows affected > 0 = done).
CREATE OR REPLACE PROCEDURE Actualiza_Numero_Oportunidad_Materia_Kardex(IN clave INT, IN plan INT, IN generacion INT, IN carrera CHAR(3),
    IN oportunidad INT, IN clave_materia INT, IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  UPDATE Kardex k SET k.numero_oportunidad = oportunidad
   WHERE k.clave_unica = clave AND k.clave_materia = clave_materia AND k.clave_ciclo_escolar = ciclo AND k.periodo = periodo;
END //

-- T0 (0,0) -1 on error; T1 the act date ('' when none), modality and exam type of the subject's grades in the period.
CREATE OR REPLACE PROCEDURE Consulta_ModalidadActaxClaveUnica2(IN clave_unica INT, IN clave_materia INT, IN clave_materia_rev INT, IN ciclo CHAR(9),
    IN periodo CHAR(2), IN plan INT, IN carrera CHAR(3), IN generacion INT)
BEGIN
  SELECT COUNT(*) AS registros FROM Kardex k
   WHERE k.clave_unica = clave_unica AND k.clave_materia IN (clave_materia, clave_materia_rev) AND k.clave_ciclo_escolar = ciclo AND k.periodo = periodo;
  SELECT CAST(k.clave_tipo_examen AS DECIMAL(2,0)) AS clave_tipo_examen, COALESCE(DATE_FORMAT(k.fecha_acta, '%Y-%m-%d'), '') AS fecha_acta,
         k.id_tipo_modalidad FROM Kardex k
   WHERE k.clave_unica = clave_unica AND k.clave_materia IN (clave_materia, clave_materia_rev) AND k.clave_ciclo_escolar = ciclo AND k.periodo = periodo
   ORDER BY k.clave_tipo_examen;
END //

-- Backup header of a deletion: its id; -2 one exists already for the subject and period; -1 error.
CREATE OR REPLACE PROCEDURE Inserta_Datos_Calificaciones_Eliminadas2(IN cve_unica INT, IN cve_materia INT, IN cve_grupo CHAR(3), IN cve_ciclo CHAR(9),
    IN periodo CHAR(2), IN rpe INT, IN plan INT, IN carrera CHAR(3), IN rpe_autorizo INT, IN modifico VARCHAR(50), IN generacion INT)
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT -1 AS resultado;
  INSERT INTO DatosCalificacionesEliminadas (clave_unica, clave_materia, clave_grupo, clave_ciclo_escolar, periodo, rpe, clave_plan_estudios,
         clave_carrera, rpe_autorizo, modifico, generacion, fecha)
  VALUES (cve_unica, cve_materia, cve_grupo, cve_ciclo, periodo, rpe, plan, carrera, rpe_autorizo, modifico, generacion, NOW());
  SELECT LAST_INSERT_ID() AS resultado;
END //

-- A backed-up grade: its id; -1 error.
CREATE OR REPLACE PROCEDURE Inserta_CalificacionesEliminadas2(IN id BIGINT, IN calif VARCHAR(4), IN tipo_examen INT, IN parcial INT, IN fecha_acta DATETIME,
    IN tipo_modalidad INT, IN mes INT)
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT -1 AS resultado;
  INSERT INTO CalificacionesEliminadas (id, calificacion, tipo_examen, parcial, fecha_acta, tipo_modalidad, mes)
  VALUES (id, calif, tipo_examen, parcial, fecha_acta, tipo_modalidad, mes);
  SELECT LAST_INSERT_ID() AS resultado;
END //

-- Undo of a backed-up grade: 0 done, -1 error.
CREATE OR REPLACE PROCEDURE Elimina_CalificacionesEliminadas(IN id BIGINT, IN tipo_examen INT, IN parcial INT, IN tipo_modalidad INT)
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT -1 AS resultado;
  DELETE FROM CalificacionesEliminadas WHERE CalificacionesEliminadas.id = id AND CalificacionesEliminadas.tipo_examen = tipo_examen
     AND CalificacionesEliminadas.parcial = parcial;
  SELECT 0 AS resultado;
END //

-- Undo of a backup header (and its grades): 0 done, -1 error.
CREATE OR REPLACE PROCEDURE Elimina_Datos_Calificaciones_Eliminadas2(IN cve_unica INT, IN cve_materia INT, IN cve_ciclo CHAR(9), IN periodo CHAR(2),
    IN plan INT, IN carrera CHAR(3), IN generacion INT)
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT -1 AS resultado;
  DELETE c FROM CalificacionesEliminadas c JOIN DatosCalificacionesEliminadas d ON d.id = c.id
   WHERE d.clave_unica = cve_unica AND d.clave_materia = cve_materia AND d.clave_ciclo_escolar = cve_ciclo AND d.periodo = periodo;
  DELETE FROM DatosCalificacionesEliminadas WHERE clave_unica = cve_unica AND clave_materia = cve_materia AND clave_ciclo_escolar = cve_ciclo
     AND DatosCalificacionesEliminadas.periodo = periodo;
  SELECT 0 AS resultado;
END //

-- Deletes the chosen grades of a subject in a period: kardex rows by exam type (1 ordinario, 2 extraordinario,
-- 3 titulo, 4 regularizacion, 5 pasantia, 9 promedio parcial, 10 examen ordinario, 11 parcial extraordinario,
-- 12 acreditacion, 13 documento oficial) and the chosen partials. When no kardex grade of the period is left
-- the enrolment of the period goes too: 1; grades only: 2. -1 kardex failed, -2 partials failed.
CREATE OR REPLACE PROCEDURE Elimina_Kardex_Parciales6_BD(IN cve_materia INT, IN cve_materia_rev INT, IN cve_ciclo CHAR(9), IN periodo CHAR(2), IN cve_unica INT,
    IN borrar_kardex INT, IN borrar_parciales INT, IN borrar_p1 INT, IN borrar_p2 INT, IN borrar_p3 INT, IN borrar_p4 INT, IN borrar_p5 INT, IN borrar_p6 INT,
    IN borrar_ordinario INT, IN borrar_extraordinario INT, IN borrar_titulo INT, IN borrar_regu INT, IN carrera CHAR(3), IN plan INT, IN mes INT,
    IN borrar_pas INT, IN generacion INT, IN borrar_parc_ord INT, IN borrar_parc_ext INT, IN borrar_prom_ord INT, IN borrar_acreditacion INT,
    IN borrar_doc_oficial INT)
BEGIN
  DECLARE v_paso INT DEFAULT -1;
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT v_paso AS resultado;
  IF borrar_kardex = 1 THEN
    DELETE FROM Kardex WHERE clave_unica = cve_unica AND clave_materia IN (cve_materia, cve_materia_rev) AND clave_ciclo_escolar = cve_ciclo
       AND Kardex.periodo = periodo
       AND ((clave_tipo_examen = 1 AND borrar_ordinario = 1) OR (clave_tipo_examen = 2 AND borrar_extraordinario = 1)
         OR (clave_tipo_examen = 3 AND borrar_titulo = 1) OR (clave_tipo_examen = 4 AND borrar_regu = 1) OR (clave_tipo_examen = 5 AND borrar_pas = 1)
         OR (clave_tipo_examen = 9 AND borrar_prom_ord = 1) OR (clave_tipo_examen = 10 AND borrar_parc_ord = 1)
         OR (clave_tipo_examen = 11 AND borrar_parc_ext = 1) OR (clave_tipo_examen = 12 AND borrar_acreditacion = 1)
         OR (clave_tipo_examen = 13 AND borrar_doc_oficial = 1));
  END IF;
  SET v_paso = -2;
  IF borrar_parciales = 1 THEN
    DELETE FROM Parciales WHERE clave_unica = cve_unica AND clave_materia IN (cve_materia, cve_materia_rev) AND clave_ciclo_escolar = cve_ciclo
       AND Parciales.periodo = periodo
       AND ((numero_parcial = 1 AND borrar_p1 = 1) OR (numero_parcial = 2 AND borrar_p2 = 1) OR (numero_parcial = 3 AND borrar_p3 = 1)
         OR (numero_parcial = 4 AND borrar_p4 = 1) OR (numero_parcial = 5 AND borrar_p5 = 1) OR (numero_parcial = 6 AND borrar_p6 = 1));
  END IF;
  SET v_paso = -3;
  IF borrar_kardex = 1 AND NOT EXISTS (SELECT 1 FROM Kardex k WHERE k.clave_unica = cve_unica AND k.clave_materia IN (cve_materia, cve_materia_rev)
        AND k.clave_ciclo_escolar = cve_ciclo AND k.periodo = periodo) THEN
    DELETE FROM Inscripciones WHERE clave_unica = cve_unica AND clave_materia IN (cve_materia, cve_materia_rev) AND clave_ciclo_escolar = cve_ciclo
       AND Inscripciones.periodo = periodo;
    SELECT 1 AS resultado;
  ELSE
    SELECT 2 AS resultado;
  END IF;
END //

-- ---------------------------------------------------------------------------------------------
-- Conditional-subject mail (FCorreos)
-- ---------------------------------------------------------------------------------------------

-- T0 1: no sending recorded for the authorizations (T1 lists them); 2: recorded (T1 with the sending); -1 error.
-- T1: col 0 the authorization, materia, the sending's dates, col 18 the sending.
CREATE OR REPLACE PROCEDURE Existe_EnvioCorreoCondicional()
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT -1 AS resultado;
  SELECT IF(EXISTS (SELECT 1 FROM EnvioCorreoCondicionalDetalle d JOIN id_inscripcionxConsejoTecnico t ON t.valor = d.id_inscripcionxConsejoTecnico), 2, 1) AS resultado;
  SELECT ic.id_inscripcionxConsejoTecnico, ic.clave_unica, ic.clave_materia, ic.clave_ciclo_escolar, ic.periodo, ic.clave_carrera,
         ic.clave_plan_estudios, ic.generacion, ic.id_tipoCondicional, ic.id_tipo_modalidad, ic.rpe_autoriza, ic.clave_materia_recursar,
         m.nombre AS materia, e.correo, e.fechaHoraEnviado, e.fechaHoraRespondido, e.fecha_registro, e.correoHtml, e.id_envioCorreoCondicional
    FROM id_inscripcionxConsejoTecnico t
    JOIN InscripcionxConsejoTecnico ic ON ic.id_inscripcionxConsejoTecnico = t.valor
    LEFT JOIN Materias m ON m.clave_materia = ic.clave_materia
    LEFT JOIN EnvioCorreoCondicionalDetalle d ON d.id_inscripcionxConsejoTecnico = ic.id_inscripcionxConsejoTecnico
    LEFT JOIN EnvioCorreoCondicional e ON e.id_envioCorreoCondicional = d.id_envioCorreoCondicional
   ORDER BY ic.id_inscripcionxConsejoTecnico;
END //

-- Records a sending for the authorizations: T0 1 and T1 (col 1 = the sending); 2 already recorded; -1 error.
CREATE OR REPLACE PROCEDURE Inserta_EnvioCorreoCondicional(IN correo VARCHAR(80), IN correoHtml LONGTEXT)
BEGIN
  DECLARE v_id BIGINT;
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT -1 AS resultado;
  IF EXISTS (SELECT 1 FROM EnvioCorreoCondicionalDetalle d JOIN id_inscripcionxConsejoTecnico t ON t.valor = d.id_inscripcionxConsejoTecnico) THEN
    SELECT 2 AS resultado;
  ELSE
    INSERT INTO EnvioCorreoCondicional (correo, correoHtml, fecha_registro) VALUES (correo, correoHtml, NOW());
    SET v_id = LAST_INSERT_ID();
    INSERT IGNORE INTO EnvioCorreoCondicionalDetalle (id_envioCorreoCondicional, id_inscripcionxConsejoTecnico)
    SELECT v_id, t.valor FROM id_inscripcionxConsejoTecnico t;
    SELECT 1 AS resultado;
    SELECT d.id_inscripcionxConsejoTecnico, d.id_envioCorreoCondicional FROM EnvioCorreoCondicionalDetalle d WHERE d.id_envioCorreoCondicional = v_id;
  END IF;
END //

-- The date a sending went (actualiza 0) or was answered (1). 1 done, 0 not found, -1 error.
CREATE OR REPLACE PROCEDURE ActualizarFechaCorreoCondicional(IN id_envioCorreoCondicional BIGINT, IN claveUnica INT, IN cicloEscolar CHAR(9), IN periodo CHAR(2),
    IN claveCarrera CHAR(3), IN planEstudios INT, IN generacion INT, IN actualiza INT)
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT -1 AS resultado;
  UPDATE EnvioCorreoCondicional e
     SET e.fechaHoraEnviado = IF(actualiza = 0, NOW(), e.fechaHoraEnviado), e.fechaHoraRespondido = IF(actualiza = 1, NOW(), e.fechaHoraRespondido)
   WHERE e.id_envioCorreoCondicional = id_envioCorreoCondicional;
  SELECT IF(ROW_COUNT() > 0, 1, 0) AS resultado;
END //

-- Deletes the sendings listed: 1 done, 2 none found, -1 error.
CREATE OR REPLACE PROCEDURE Elimina_Envio_Correos_Condicionales()
BEGIN
  DECLARE v_n INT;
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT -1 AS resultado;
  DELETE d FROM EnvioCorreoCondicionalDetalle d JOIN id_correo_envio t ON t.valor = d.id_envioCorreoCondicional;
  DELETE e FROM EnvioCorreoCondicional e JOIN id_correo_envio t ON t.valor = e.id_envioCorreoCondicional;
  SET v_n = ROW_COUNT();
  SELECT IF(v_n > 0, 1, 2) AS resultado;
END //

DELIMITER ;
