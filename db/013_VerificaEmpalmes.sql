-- 013 VerificaEmpalmes: the schedules of a student's enrolled subjects (tables Inscripciones, Grupos, Materias, HorariosGrupos: 000_tablas.sql).

DELIMITER //
-- Table 0: one row per schedule of each enrolled subject (-1 alone on error); table 1: their names.
CREATE OR REPLACE PROCEDURE Consulta_InscripcionesxClaveUnica4(IN clave_unica INT, IN ciclo CHAR(9), IN periodo CHAR(2), IN plan INT, IN carrera CHAR(3), IN generacion INT)
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT -1 AS resultado;
  SELECT i.clave_materia, h.dias, h.hora_inicio, h.hora_final, h.vigencia_inicial, h.vigencia_final, h.modular
  FROM Inscripciones i
  JOIN HorariosGrupos h ON h.clave_ciclo_escolar = i.clave_ciclo_escolar AND h.periodo = i.periodo
                       AND h.clave_materia = i.clave_materia AND h.clave_grupo = i.clave_grupo
  WHERE i.clave_unica = clave_unica AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo
    AND i.clave_plan_estudios = plan AND i.clave_carrera = carrera;
  SELECT DISTINCT i.clave_materia, m.nombre
  FROM Inscripciones i JOIN Materias m ON m.clave_materia = i.clave_materia
  WHERE i.clave_unica = clave_unica AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo
    AND i.clave_plan_estudios = plan AND i.clave_carrera = carrera;
END //
DELIMITER ;
