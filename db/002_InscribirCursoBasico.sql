-- 002 InscribirCursoBasico: a student's basic-course package, enrolled subject by subject.

-- The groups that make up each package (TALLER rows belong to the workshop of that number).
CREATE TABLE IF NOT EXISTS PaquetesGrupos (
  clave_ciclo_escolar VARCHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios DECIMAL(4,0) NOT NULL,
  clave_paquete VARCHAR(2) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_grupo VARCHAR(3) NOT NULL,
  tipo VARCHAR(10) NOT NULL DEFAULT 'MATERIA',
  nivel SMALLINT NOT NULL
);

DELIMITER //
CREATE OR REPLACE PROCEDURE Regresa_Paquetes_Grupos(IN ciclo VARCHAR(9), IN periodo CHAR(2), IN carrera CHAR(3), IN plan DECIMAL(4,0), IN numPaquete DECIMAL(4,0))
BEGIN
  -- One row per group; workshops of every number come along, and for faculty 015 the caller keeps its own.
  SELECT p.clave_materia, m.nombre AS materia, p.tipo, p.clave_paquete, p.clave_grupo AS grupo, g.rpe_profesor, p.nivel
  FROM PaquetesGrupos p
  JOIN Materias m ON m.clave_materia = p.clave_materia
  JOIN Grupos g ON g.clave_ciclo_escolar = p.clave_ciclo_escolar AND g.periodo = p.periodo
               AND g.clave_materia = p.clave_materia AND g.clave_grupo = p.clave_grupo
  WHERE p.clave_ciclo_escolar = ciclo AND p.periodo = periodo AND p.clave_carrera = carrera
    AND p.clave_plan_estudios = plan AND (p.clave_paquete = numPaquete OR p.tipo = 'TALLER')
  ORDER BY p.clave_materia, p.clave_grupo;
END //

-- resultado: 1 enrolled, 50001 already enrolled in the subject, 0 not enrolled (Mensaje says why).
CREATE OR REPLACE PROCEDURE Inserta_Materia_InscritaxClaveUnica5(IN clave_unica DECIMAL(7,0), IN clave_grupo VARCHAR(3), IN clave_materia DECIMAL(5,0),
  IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2), IN num_oportunidad INT, IN clave_carrera_materia VARCHAR(3), IN rpe_profesor DECIMAL(5,0),
  IN nivel_materia SMALLINT, IN cadena_autoriza VARCHAR(230), IN tipo_modalidad INT, IN actualiza_inscrito INT, IN plan INT, IN carrera CHAR(3),
  IN generacion INT, IN usuario VARCHAR(50), IN numPaquete VARCHAR(2))
BEGIN
  DECLARE v_cupo INT DEFAULT NULL;
  DECLARE v_inscritos INT DEFAULT 0;
  IF EXISTS (SELECT 1 FROM Inscripciones i WHERE i.clave_unica = clave_unica AND i.clave_ciclo_escolar = clave_ciclo_escolar
             AND i.periodo = periodo AND i.clave_materia = clave_materia) THEN
    SELECT 50001 AS resultado, 'La materia ya está inscrita.' AS Mensaje;
  ELSE
    SELECT g.cupo, g.inscritos INTO v_cupo, v_inscritos FROM Grupos g
    WHERE g.clave_ciclo_escolar = clave_ciclo_escolar AND g.periodo = periodo AND g.clave_materia = clave_materia AND g.clave_grupo = clave_grupo;
    IF v_cupo IS NULL THEN
      SELECT 0 AS resultado, CONCAT('No existe el grupo ', clave_grupo, '.') AS Mensaje;
    ELSEIF v_inscritos >= v_cupo THEN
      SELECT 0 AS resultado, CONCAT('El grupo ', clave_grupo, ' no tiene cupo.') AS Mensaje;
    ELSE
      INSERT INTO Inscripciones (clave_unica, clave_ciclo_escolar, periodo, clave_materia, clave_grupo, clave_carrera, clave_plan_estudios,
        generacion, num_oportunidad, rpe_profesor, nivel_materia, tipo_modalidad, clave_paquete, usuario, fecha)
      VALUES (clave_unica, clave_ciclo_escolar, periodo, clave_materia, clave_grupo, carrera, plan,
        generacion, num_oportunidad, rpe_profesor, nivel_materia, tipo_modalidad, numPaquete, usuario, NOW());
      IF actualiza_inscrito = 1 THEN
        UPDATE Grupos g SET g.inscritos = g.inscritos + 1
        WHERE g.clave_ciclo_escolar = clave_ciclo_escolar AND g.periodo = periodo AND g.clave_materia = clave_materia AND g.clave_grupo = clave_grupo;
      END IF;
      SELECT 1 AS resultado, 'Materia inscrita.' AS Mensaje;
    END IF;
  END IF;
END //
DELIMITER ;
