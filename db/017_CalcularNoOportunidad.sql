-- 017_CalcularNoOportunidad: a student's kardex rows for one subject, from which CCalcularNoOportunidad works
-- out the next attempt number. clave_tipo_examen: 1 ordinario, 2 extraordinario, 3 titulo, 4 regularizacion,
-- 5 pasantia; calificacion is a grade or NP/SD/NA/AC/NADA; estado_materia 'A' passed, 'R' failed.

-- The temporary kardex: grades captured but not yet published to Kardex.
CREATE TABLE IF NOT EXISTS Kardex_tmp (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  clave_carrera CHAR(3) NULL,
  clave_plan_estudios DECIMAL(4,0) NULL,
  clave_tipo_examen SMALLINT NOT NULL DEFAULT 1,
  numero_oportunidad SMALLINT NOT NULL DEFAULT 1,
  calificacion VARCHAR(5) NOT NULL DEFAULT 'NP',
  estado_materia CHAR(1) NOT NULL DEFAULT 'R',
  examen_acreditacion BIT NOT NULL DEFAULT 0
);

DELIMITER //
-- The rows of the subject in the student's career, oldest term first (the caller counts them in this
-- order); -1 alone on error. plan and generacion are sent by the caller but do not narrow the kardex.
CREATE OR REPLACE PROCEDURE RegresaMateriaKardex_x_ClaveUnica3(IN clave_unica INT, IN clave_materia INT, IN carrera CHAR(3),
  IN plan INT, IN generacion INT)
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT -1 AS resultado;
  SELECT k.clave_materia, k.clave_ciclo_escolar, k.periodo, k.clave_tipo_examen, k.numero_oportunidad, k.calificacion,
         k.estado_materia, k.examen_acreditacion
  FROM Kardex k
  WHERE k.clave_unica = clave_unica AND k.clave_materia = clave_materia AND k.clave_carrera = carrera
  ORDER BY k.clave_ciclo_escolar, k.periodo, k.clave_tipo_examen, k.numero_oportunidad;
END //

CREATE OR REPLACE PROCEDURE RegresaMateriaKardex_tmp_x_ClaveUnica3(IN clave_unica INT, IN clave_materia INT, IN carrera CHAR(3),
  IN plan INT, IN generacion INT)
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT -1 AS resultado;
  SELECT k.clave_materia, k.clave_ciclo_escolar, k.periodo, k.clave_tipo_examen, k.numero_oportunidad, k.calificacion,
         k.estado_materia, k.examen_acreditacion
  FROM Kardex_tmp k
  WHERE k.clave_unica = clave_unica AND k.clave_materia = clave_materia AND k.clave_carrera = carrera
  ORDER BY k.clave_ciclo_escolar, k.periodo, k.clave_tipo_examen, k.numero_oportunidad;
END //
DELIMITER ;
