-- 001 DatosPRONABE: the scholarship (PRONABE) data of the students enrolled in a cycle and period.

-- The faculty data of a student at the end of a period (CalcularAlumnosDatosFacultad writes it):
-- the period's average, the general average up to it and whether the student is regular.
CREATE TABLE IF NOT EXISTS DatosFacultadAlumnos (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  clave_carrera CHAR(3) NOT NULL,
  promedio_periodo DECIMAL(4,2) NULL,
  promedio_general DECIMAL(4,2) NULL,
  regular TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (clave_unica, clave_ciclo_escolar, periodo)
);

-- Stands for the table type of Consulta_AlumnosExtrasxCiclo_PRONABE's @param.
CREATE TABLE IF NOT EXISTS Consulta_AlumnosExtrasxCiclo_PRONABE_param (
  valor1 VARCHAR(20)
);

DELIMITER //
-- The PRONABE columns of the students in temporary table pronabe_sel (clave_unica) at the cycle and period:
-- the averages come from their faculty data of the period before it (promedioAnual: the mean of the
-- periods of the school year before); the period they are in counts two semesters a year from their
-- generation (graduates: the plan's last). grado academico 1 técnico, 2 licenciatura, 3 posgrado;
-- tipo de periodo 1 semestral, 2 anual, 3 cuatrimestral; estatus 1 inscrito, 2 egresado.
CREATE OR REPLACE PROCEDURE Datos_PRONABE_Seleccion(IN ciclo CHAR(9), IN periodo CHAR(2), IN promedioAnual TINYINT)
BEGIN
  DECLARE anterior_ciclo CHAR(9);
  DECLARE anterior_periodo CHAR(2);
  DECLARE anio INT DEFAULT CAST(LEFT(ciclo, 4) AS UNSIGNED);
  SELECT c.clave_ciclo_escolar, c.periodo INTO anterior_ciclo, anterior_periodo
    FROM CiclosEscolares c
   WHERE c.meses_periodo = 6
     AND c.fecha_inicio < (SELECT x.fecha_inicio FROM CiclosEscolares x WHERE x.clave_ciclo_escolar = ciclo AND x.periodo = periodo)
   ORDER BY c.fecha_inicio DESC LIMIT 1;

  SELECT a.curp,
         CONCAT_WS(' ', a.apellido_paterno, a.apellido_materno, a.nombre) AS `nombre del alumno`,
         '' AS `clave del plantel`,
         IFNULL((SELECT f.facultad FROM Facultad f WHERE f.id_dependencia = c.id_dependencia), '') AS `nombre del plantel`,
         IFNULL(c.clave_pronabe, c.clave_carrera) AS `clave de la carrera`,
         c.nombre AS `nombre de la carrera`,
         p.total_periodos AS `total de periodos`,
         CASE p.periodo_lectivo WHEN 'A' THEN 2 WHEN 'C' THEN 3 ELSE 1 END AS `tipo de periodo`,
         CASE WHEN a.status = 'EGRESADO' THEN p.total_periodos
              ELSE (anio - a.generacion) * 2 + IF(periodo IN ('S2', 'VE'), 2, 1) END AS `periodo actual`,
         CAST(IF(promedioAnual = 1,
                 (SELECT AVG(d.promedio_periodo) FROM DatosFacultadAlumnos d
                   WHERE d.clave_unica = a.clave_unica AND d.clave_ciclo_escolar = CONCAT(anio - 1, '-', anio)),
                 da.promedio_periodo) AS DECIMAL(4,2)) AS `promedio del ciclo anterior`,
         da.promedio_general AS `promedio general`,
         a.generacion,
         a.clave_unica AS matricula,
         IFNULL(da.regular, 1) AS regular,
         IF(a.status = 'EGRESADO', 2, 1) AS estatus,
         CASE c.clave_grado WHEN 'T' THEN 1 WHEN 'L' THEN 2 ELSE 3 END AS `grado academico`
    FROM pronabe_sel s
    JOIN Alumnos a ON a.clave_unica = s.clave_unica
    JOIN Carreras c ON c.clave_carrera = a.clave_carrera
    LEFT JOIN PlanesEstudios p ON p.clave_carrera = a.clave_carrera AND p.clave_plan_estudios = a.clave_plan_estudios
                              AND p.area_especializacion = a.clave_area_especializacion
    LEFT JOIN DatosFacultadAlumnos da ON da.clave_unica = a.clave_unica AND da.clave_ciclo_escolar = anterior_ciclo
                                     AND da.periodo = anterior_periodo
   ORDER BY `nombre del alumno`;
END //

-- Table 0: the students enrolled in the period (status INSCRITO, not come by exchange or mobility);
-- tables 1-6: the period's teachers, their subjects, degrees, hours, the careers and their areas;
-- table 7 (incluyeEgresados = 1): the graduates since fechaEgresoI (incluyeFechaEgresados = 1) or
-- since the start of the period before.
CREATE OR REPLACE PROCEDURE Consulta_Datos_PRONABE4(IN ciclo CHAR(9), IN periodo CHAR(2), IN incluyeEgresados SMALLINT,
                                                    IN incluyeFechaEgresados SMALLINT, IN fechaEgresoI DATETIME,
                                                    IN promedioAnual TINYINT)
BEGIN
  DECLARE desde DATETIME;
  DROP TEMPORARY TABLE IF EXISTS pronabe_sel;
  CREATE TEMPORARY TABLE pronabe_sel (clave_unica DECIMAL(7,0) PRIMARY KEY);
  INSERT INTO pronabe_sel
  SELECT DISTINCT a.clave_unica FROM Alumnos a
    JOIN Inscripciones i ON i.clave_unica = a.clave_unica AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo
   WHERE a.status = 'INSCRITO' AND IFNULL(a.tipo_ingreso, '') NOT IN ('INTERCAMBIO', 'MOVILIDAD');
  CALL Datos_PRONABE_Seleccion(ciclo, periodo, promedioAnual);

  SELECT NULL AS curp, CONCAT_WS(' ', p.nombre, p.apellido_paterno, p.apellido_materno) AS `nombre del docente`,
         '' AS `clave del plantel`, '' AS `nombre del plantel`, NULL AS `nivel estudios que imparte`,
         NULL AS `funciones directivas`, NULL AS `tipo docente`, NULL AS `tipo de plaza`, NULL AS `antiguedad IPES`,
         NULL AS `tiempo dedicado`, NULL AS `estatus docente`, NULL AS `area docente`,
         COUNT(DISTINCT g.clave_materia) AS `materias impartidas`, NULL AS `materia principal`,
         NULL AS `ultimo grado academico`, p.rpe_profesor
    FROM Profesores p JOIN Grupos g ON g.rpe_profesor = p.rpe_profesor
   WHERE g.clave_ciclo_escolar = ciclo AND g.periodo = periodo
   GROUP BY p.rpe_profesor, p.nombre, p.apellido_paterno, p.apellido_materno;
  SELECT g.rpe_profesor, COUNT(DISTINCT g.clave_materia) AS `materias impartidas`
    FROM Grupos g WHERE g.clave_ciclo_escolar = ciclo AND g.periodo = periodo GROUP BY g.rpe_profesor;
  SELECT DISTINCT g.rpe_profesor, NULL AS clave_grado
    FROM Grupos g WHERE g.clave_ciclo_escolar = ciclo AND g.periodo = periodo;
  SELECT g.rpe_profesor, SUM(h.hora_final - h.hora_inicio) AS no_horas, i.clave_carrera AS clave_carrera_materia, c.clave_grado
    FROM Grupos g
    JOIN HorariosGrupos h ON h.clave_ciclo_escolar = g.clave_ciclo_escolar AND h.periodo = g.periodo
                         AND h.clave_materia = g.clave_materia AND h.clave_grupo = g.clave_grupo
    JOIN (SELECT DISTINCT x.clave_materia, x.clave_grupo, x.clave_carrera FROM Inscripciones x
           WHERE x.clave_ciclo_escolar = ciclo AND x.periodo = periodo) i
      ON i.clave_materia = g.clave_materia AND i.clave_grupo = g.clave_grupo
    JOIN Carreras c ON c.clave_carrera = i.clave_carrera
   WHERE g.clave_ciclo_escolar = ciclo AND g.periodo = periodo
   GROUP BY g.rpe_profesor, i.clave_carrera, c.clave_grado;
  SELECT c.clave_carrera AS clave_carrera_asignada FROM Carreras c;
  SELECT c.clave_carrera, c.clave_grado, NULL AS area_conocimiento FROM Carreras c;

  IF incluyeEgresados = 1 THEN
    IF incluyeFechaEgresados = 1 THEN
      SET desde = fechaEgresoI;
    ELSE
      SELECT MAX(c.fecha_inicio) INTO desde FROM CiclosEscolares c
       WHERE c.meses_periodo = 6
         AND c.fecha_inicio < (SELECT x.fecha_inicio FROM CiclosEscolares x WHERE x.clave_ciclo_escolar = ciclo AND x.periodo = periodo);
    END IF;
    DELETE FROM pronabe_sel;
    INSERT INTO pronabe_sel
    SELECT a.clave_unica FROM Alumnos a WHERE a.status = 'EGRESADO' AND a.fecha_egreso >= desde;
    CALL Datos_PRONABE_Seleccion(ciclo, periodo, promedioAnual);
  END IF;
  DROP TEMPORARY TABLE IF EXISTS pronabe_sel;
END //

-- The students picked by hand (matrículas in param.valor1), in the columns of Consulta_Datos_PRONABE4's table 0.
CREATE OR REPLACE PROCEDURE Consulta_AlumnosExtrasxCiclo_PRONABE(IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  DROP TEMPORARY TABLE IF EXISTS pronabe_sel;
  CREATE TEMPORARY TABLE pronabe_sel (clave_unica DECIMAL(7,0) PRIMARY KEY);
  INSERT IGNORE INTO pronabe_sel SELECT CAST(p.valor1 AS DECIMAL(7,0)) FROM param p;
  CALL Datos_PRONABE_Seleccion(ciclo, periodo, 0);
  DROP TEMPORARY TABLE IF EXISTS pronabe_sel;
END //

-- Table 0: each teacher's subjects in the period; table 1: the weekly hours of each teacher and subject.
CREATE OR REPLACE PROCEDURE Regresa_Datos_Materia_Principal(IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT DISTINCT g.rpe_profesor, g.clave_materia, m.nombre
    FROM Grupos g JOIN Materias m ON m.clave_materia = g.clave_materia
   WHERE g.clave_ciclo_escolar = ciclo AND g.periodo = periodo
   ORDER BY g.rpe_profesor, g.clave_materia;
  SELECT g.rpe_profesor, g.clave_materia,
         CAST(SUM((h.hora_final - h.hora_inicio) * CHAR_LENGTH(h.dias)) AS SIGNED) AS horas
    FROM Grupos g
    JOIN HorariosGrupos h ON h.clave_ciclo_escolar = g.clave_ciclo_escolar AND h.periodo = g.periodo
                         AND h.clave_materia = g.clave_materia AND h.clave_grupo = g.clave_grupo
   WHERE g.clave_ciclo_escolar = ciclo AND g.periodo = periodo
   GROUP BY g.rpe_profesor, g.clave_materia;
END //

-- FAlumnos' list: the students enrolled in the period (AlumnosTableAdapter.Fill).
CREATE OR REPLACE PROCEDURE Consulta_Alumnos_PRONABE(IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT a.clave_unica, CONCAT_WS(' ', a.apellido_paterno, a.apellido_materno, a.nombre) AS alumno,
         c.nombre AS carrera, a.generacion, a.clave_plan_estudios, a.status
    FROM Alumnos a JOIN Carreras c ON c.clave_carrera = a.clave_carrera
   WHERE EXISTS (SELECT 1 FROM Inscripciones i WHERE i.clave_unica = a.clave_unica
                    AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo)
   ORDER BY alumno;
END //

-- The students' generations (AlumnosCarrerasTableAdapter.Fill).
CREATE OR REPLACE PROCEDURE Consulta_AlumnosCarreras()
BEGIN
  SELECT DISTINCT CAST(a.generacion AS CHAR(4)) AS generacion FROM Alumnos a
   WHERE a.generacion IS NOT NULL ORDER BY generacion;
END //

-- The period's graduates (Consulta_EgresadosxCiclo_PRONABETableAdapter.Fill): since the start of the period before.
CREATE OR REPLACE PROCEDURE Consulta_EgresadosxCiclo_PRONABE(IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  DECLARE desde DATETIME;
  SELECT MAX(c.fecha_inicio) INTO desde FROM CiclosEscolares c
   WHERE c.meses_periodo = 6
     AND c.fecha_inicio < (SELECT x.fecha_inicio FROM CiclosEscolares x WHERE x.clave_ciclo_escolar = ciclo AND x.periodo = periodo);
  DROP TEMPORARY TABLE IF EXISTS pronabe_sel;
  CREATE TEMPORARY TABLE pronabe_sel (clave_unica DECIMAL(7,0) PRIMARY KEY);
  INSERT INTO pronabe_sel SELECT a.clave_unica FROM Alumnos a WHERE a.status = 'EGRESADO' AND a.fecha_egreso >= desde;
  CALL Datos_PRONABE_Seleccion(ciclo, periodo, 0);
  DROP TEMPORARY TABLE IF EXISTS pronabe_sel;
END //
DELIMITER ;
