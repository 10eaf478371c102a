-- 027 LoginForm: the grades-consultation password of a student (ConsultaC) and the student's carrera, plan
-- and generation (Consulta_Carrera_Plan_Generacion). Shared tables: Alumnos (001), Carreras (000).
CREATE TABLE IF NOT EXISTS Alumnos (
  clave_unica DECIMAL(7,0) NOT NULL PRIMARY KEY,
  nombre VARCHAR(50) NOT NULL
);
ALTER TABLE Alumnos ADD COLUMN IF NOT EXISTS clave_carrera CHAR(3) NULL;
ALTER TABLE Alumnos ADD COLUMN IF NOT EXISTS clave_plan_estudios DECIMAL(4,0) NULL;
ALTER TABLE Alumnos ADD COLUMN IF NOT EXISTS generacion DECIMAL(4,0) NULL;
-- The password the student uses to consult grades.
ALTER TABLE Alumnos ADD COLUMN IF NOT EXISTS contrasena_consulta VARCHAR(50) NULL;

CREATE TABLE IF NOT EXISTS Carreras (
  clave_carrera CHAR(3) NOT NULL PRIMARY KEY,
  nombrecorto VARCHAR(30) NOT NULL,
  nombre VARCHAR(150) NOT NULL
);
ALTER TABLE Carreras ADD COLUMN IF NOT EXISTS clave_grado CHAR(1) NULL;

DELIMITER //
-- One row when the student's grades password is that one; none otherwise.
CREATE OR REPLACE PROCEDURE ConsultaC(IN clave INT, IN `contraseña` VARCHAR(50))
BEGIN
  SELECT a.clave_unica FROM Alumnos a
   WHERE a.clave_unica = clave AND a.contrasena_consulta IS NOT NULL AND a.contrasena_consulta = `contraseña`;
END //

-- The student's carrera, plan, generation and the carrera's grade; no row for an unknown student.
CREATE OR REPLACE PROCEDURE Consulta_Carrera_Plan_Generacion(IN clave_unica INT)
BEGIN
  SELECT a.clave_carrera, a.clave_plan_estudios, a.generacion, c.clave_grado
    FROM Alumnos a LEFT JOIN Carreras c ON c.clave_carrera = a.clave_carrera
   WHERE a.clave_unica = clave_unica AND a.clave_carrera IS NOT NULL;
END //
DELIMITER ;
