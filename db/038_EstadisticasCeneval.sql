-- 038_EstadisticasCeneval: a student's plan and kardex (Regresa_DatosxClaveUnica6), the shift of the groups
-- taken in a period (SIAE_Calcula_TurnoAlumno2) and the statistics row of the first two levels
-- (InsertaEstadisticasCeneval). Shared tables: 000_tablas.sql.

-- One row per student, career and plan: average, failed subjects, extraordinary and title exams of the
-- first (1) and second (2) level, and the shift.
CREATE TABLE IF NOT EXISTS EstadisticasCeneval (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios DECIMAL(4,0) NOT NULL,
  generacion DECIMAL(4,0) NOT NULL,
  prom_general1 DECIMAL(5,2) NOT NULL,
  reprobadas1 SMALLINT NOT NULL,
  extraordinarias1 SMALLINT NOT NULL,
  titulo1 SMALLINT NOT NULL,
  prom_general2 DECIMAL(5,2) NOT NULL,
  reprobadas2 SMALLINT NOT NULL,
  extraordinarias2 SMALLINT NOT NULL,
  titulo2 SMALLINT NOT NULL,
  turno VARCHAR(20) NOT NULL,
  PRIMARY KEY (clave_unica, clave_carrera, clave_plan_estudios)
);

DELIMITER //
-- Result sets by position: 0 the student in the career, 1 the plan's subjects (area 0 and the student's
-- area) by ascending level, 2 the student's kardex in the career, oldest term first. The further sets the
-- caller's enum names (3 INSCRIPCIONES ... 10 PARA_NIVEL) are never read and not returned.
CREATE OR REPLACE PROCEDURE Regresa_DatosxClaveUnica6(IN clave_unica INT, IN carrera CHAR(3), IN plan INT,
  IN clave_area_especializacion INT, IN generacion INT)
BEGIN
  SELECT a.clave_unica, a.clave_carrera, a.activo
  FROM AlumnosCarreras a WHERE a.clave_unica = clave_unica AND a.clave_carrera = carrera;
  SELECT m.nivel, m.clave_materia, m.clave_tipo_materia
  FROM MateriasxPlan m
  WHERE m.clave_carrera = carrera AND m.clave_plan_estudios = plan
    AND m.area_especializacion IN (0, clave_area_especializacion)
  ORDER BY m.nivel, m.clave_materia;
  SELECT k.clave_materia, k.clave_ciclo_escolar, k.periodo, k.clave_tipo_examen, k.calificacion
  FROM Kardex k
  WHERE k.clave_unica = clave_unica AND k.clave_carrera = carrera
  ORDER BY k.clave_ciclo_escolar, k.periodo, k.clave_tipo_examen;
END //

-- The shifts of the groups the student was enrolled in that period, one row per shift: 'M' for groups that
-- start before 14:00, 'V' for the rest.
CREATE OR REPLACE PROCEDURE SIAE_Calcula_TurnoAlumno2(IN clave_unica INT, IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2),
  IN clave_plan_estudios INT, IN clave_carrera CHAR(3), IN generacion INT)
BEGIN
  SELECT DISTINCT IF(MIN(h.hora_inicio) < 14, 'M', 'V') AS turno
  FROM Inscripciones i
  JOIN HorariosGrupos h ON h.clave_ciclo_escolar = i.clave_ciclo_escolar AND h.periodo = i.periodo
                       AND h.clave_materia = i.clave_materia AND h.clave_grupo = i.clave_grupo
  WHERE i.clave_unica = clave_unica AND i.clave_ciclo_escolar = clave_ciclo_escolar AND i.periodo = periodo
    AND i.clave_plan_estudios = clave_plan_estudios AND i.clave_carrera = clave_carrera
  GROUP BY i.clave_materia, i.clave_grupo;
END //

-- Replaces the student's row.
CREATE OR REPLACE PROCEDURE InsertaEstadisticasCeneval(IN claveUnica INT, IN promGeneral1 DECIMAL(5,2), IN reprobadas1 INT,
  IN extraordinarias1 INT, IN titulo1 INT, IN promGeneral2 DECIMAL(5,2), IN reprobadas2 INT, IN extraordinarias2 INT,
  IN titulo2 INT, IN clavePlanEstudios INT, IN claveCarrera CHAR(3), IN generacion INT, IN turno VARCHAR(20))
BEGIN
  DELETE FROM EstadisticasCeneval
  WHERE clave_unica = claveUnica AND clave_carrera = claveCarrera AND clave_plan_estudios = clavePlanEstudios;
  INSERT INTO EstadisticasCeneval (clave_unica, clave_carrera, clave_plan_estudios, generacion, prom_general1, reprobadas1,
    extraordinarias1, titulo1, prom_general2, reprobadas2, extraordinarias2, titulo2, turno)
  VALUES (claveUnica, claveCarrera, clavePlanEstudios, generacion, promGeneral1, reprobadas1, extraordinarias1, titulo1,
    promGeneral2, reprobadas2, extraordinarias2, titulo2, turno);
END //
DELIMITER ;
