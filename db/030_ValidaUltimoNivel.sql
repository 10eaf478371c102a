-- 030 Valida_Ultimo_Nivel: the last level of a plan and the credits a student needs to take it.
-- Shared tables: Materias, MateriasxPlan (clave_tipo_materia 1 = mandatory, any other = optional),
-- PlanesEstudios, Kardex (estado_materia 'A' = passed), Inscripciones (000_tablas.sql),
-- AlumnosPre_Inscripciones (027_Mapa: the pre-enrolled subjects).

DELIMITER //
-- The highest level of the plan (column nivel); no row when the plan has no subjects.
CREATE OR REPLACE PROCEDURE Regresa_Ultimo_Nivel(IN carrera CHAR(3), IN plan INT)
BEGIN
  SELECT MAX(m.nivel) AS nivel FROM MateriasxPlan m
   WHERE m.clave_carrera = carrera AND m.clave_plan_estudios = plan
  HAVING MAX(m.nivel) IS NOT NULL;
END //

-- Table 0: the subject's credits (no row when it is not in the plan); 1: the credits the plan asks
-- (CreditosObligatorios, CreditosOPtativosCursar); 2: passed credits, mandatory in row 0, optional in
-- row 1; 3: the mandatory credits of the last level; 4 and 5: the credits of the mandatory and optional
-- subjects being taken in the period (enrolled, or pre-enrolled when preinscritas = 1).
CREATE OR REPLACE PROCEDURE Regresa_Datos_Validar_Creditos3(IN carrera CHAR(3), IN plan INT, IN clave_unica INT,
  IN ciclo CHAR(9), IN periodo CHAR(2), IN preinscritas INT, IN clave_materia INT, IN generacion INT)
BEGIN
  SELECT DISTINCT ma.creditos FROM Materias ma
    JOIN MateriasxPlan m ON m.clave_materia = ma.clave_materia
   WHERE ma.clave_materia = clave_materia AND m.clave_carrera = carrera AND m.clave_plan_estudios = plan;

  SELECT MAX(p.creditos_obligatorios) AS CreditosObligatorios, MAX(p.creditos_optativos_cursar) AS CreditosOPtativosCursar
    FROM PlanesEstudios p WHERE p.clave_carrera = carrera AND p.clave_plan_estudios = plan;

  SELECT t.tipo, COALESCE(SUM(ma.creditos), 0) AS creditos
    FROM (SELECT 1 AS tipo UNION ALL SELECT 2) t
    LEFT JOIN (SELECT DISTINCT k.clave_materia, IF(m.clave_tipo_materia = 1, 1, 2) AS tipo
                 FROM Kardex k JOIN MateriasxPlan m ON m.clave_materia = k.clave_materia
                  AND m.clave_carrera = carrera AND m.clave_plan_estudios = plan
                WHERE k.clave_unica = clave_unica AND k.estado_materia = 'A') a ON a.tipo = t.tipo
    LEFT JOIN Materias ma ON ma.clave_materia = a.clave_materia
   GROUP BY t.tipo ORDER BY t.tipo;

  SELECT COALESCE(SUM(ma.creditos), 0) AS creditos FROM MateriasxPlan m JOIN Materias ma ON ma.clave_materia = m.clave_materia
   WHERE m.clave_carrera = carrera AND m.clave_plan_estudios = plan AND m.clave_tipo_materia = 1
     AND m.nivel = (SELECT MAX(u.nivel) FROM MateriasxPlan u WHERE u.clave_carrera = carrera AND u.clave_plan_estudios = plan);

  SELECT ma.creditos FROM (SELECT i.clave_materia FROM Inscripciones i WHERE preinscritas = 0 AND i.clave_unica = clave_unica
                              AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo
                           UNION SELECT p.clave_materia FROM AlumnosPre_Inscripciones p WHERE preinscritas = 1 AND p.clave_unica = clave_unica
                              AND p.clave_ciclo_escolar = ciclo AND p.periodo = periodo) c
    JOIN Materias ma ON ma.clave_materia = c.clave_materia
    JOIN (SELECT DISTINCT x.clave_materia, x.clave_tipo_materia FROM MateriasxPlan x
           WHERE x.clave_carrera = carrera AND x.clave_plan_estudios = plan) m ON m.clave_materia = c.clave_materia
   WHERE m.clave_tipo_materia = 1;

  SELECT ma.creditos FROM (SELECT i.clave_materia FROM Inscripciones i WHERE preinscritas = 0 AND i.clave_unica = clave_unica
                              AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo
                           UNION SELECT p.clave_materia FROM AlumnosPre_Inscripciones p WHERE preinscritas = 1 AND p.clave_unica = clave_unica
                              AND p.clave_ciclo_escolar = ciclo AND p.periodo = periodo) c
    JOIN Materias ma ON ma.clave_materia = c.clave_materia
    JOIN (SELECT DISTINCT x.clave_materia, x.clave_tipo_materia FROM MateriasxPlan x
           WHERE x.clave_carrera = carrera AND x.clave_plan_estudios = plan) m ON m.clave_materia = c.clave_materia
   WHERE m.clave_tipo_materia <> 1;
END //
DELIMITER ;
