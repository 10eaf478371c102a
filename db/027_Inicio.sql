-- 027 LoginForm: the grades-consultation password of a student (ConsultaC) and the student's carrera, plan
-- and generation (Consulta_Carrera_Plan_Generacion). Shared tables: Alumnos, Carreras (000_tablas.sql).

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
