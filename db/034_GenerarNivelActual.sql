-- 034_GenerarNivelActual: the level order of a plan ("start-end"), the level a generation is in at a
-- period (RetornaNivelGeneracion), and a student's subjects per level of the plan (Consulta_Datos_Nivel).

DELIMITER //
-- The level a generation (the year it entered, in August, at nivel_inicial) is in at the period: one
-- level per year of the cycle's first year after it for A, two for S (the second in S2/VE), three for C.
-- No row when the plan is not there.
CREATE OR REPLACE PROCEDURE RetornaNivelGeneracion(IN carrera CHAR(3), IN plan INT, IN area_especializacion INT, IN generacion INT,
  IN ciclo VARCHAR(9), IN periodo VARCHAR(2), IN nivel_inicial INT)
BEGIN
  SELECT nivel_inicial + (CAST(LEFT(ciclo, 4) AS SIGNED) - generacion) * n.por_anio
         + IF(n.por_anio > 1 AND periodo IN ('S2', 'VE'), 1, 0) AS nivel_generacion
  FROM (SELECT CASE p.periodo_lectivo WHEN 'A' THEN 1 WHEN 'C' THEN 3 ELSE 2 END AS por_anio
        FROM PlanesEstudios p
        WHERE p.clave_carrera = carrera AND p.clave_plan_estudios = plan
        ORDER BY p.area_especializacion = area_especializacion DESC
        LIMIT 1) n;
END //

-- One row per level of the plan (common subjects and those of the student's area): how many of its
-- subjects the student is enrolled in at the period, has taken, either, and how many are electives and
-- required.
CREATE OR REPLACE PROCEDURE Consulta_Datos_Nivel(IN clave_unica VARCHAR(10), IN carrera CHAR(3), IN plan INT, IN generacion INT,
  IN area_especializacion INT, IN ciclo VARCHAR(9), IN periodo VARCHAR(2))
BEGIN
  SELECT m.nivel,
         IFNULL(SUM(i.inscrita), 0) AS inscritas,
         IFNULL(SUM(k.cursada), 0) AS cursadas,
         SUM(IFNULL(i.inscrita, 0) + IFNULL(k.cursada, 0) > 0) AS inscritasOCursadas,
         SUM(m.clave_tipo_materia IN (4, 6, 7)) AS optativas,
         SUM(m.clave_tipo_materia NOT IN (4, 6, 7)) AS Obligatorias
  FROM MateriasxPlan m
  LEFT JOIN (SELECT DISTINCT x.clave_materia, 1 AS inscrita FROM Inscripciones x
             WHERE x.clave_unica = clave_unica AND x.clave_ciclo_escolar = ciclo AND x.periodo = periodo) i
         ON i.clave_materia = m.clave_materia
  LEFT JOIN (SELECT DISTINCT x.clave_materia, 1 AS cursada FROM Kardex x WHERE x.clave_unica = clave_unica) k
         ON k.clave_materia = m.clave_materia
  WHERE m.clave_carrera = carrera AND m.clave_plan_estudios = plan AND m.area_especializacion IN (0, area_especializacion)
  GROUP BY m.nivel
  ORDER BY m.nivel;
END //
DELIMITER ;
