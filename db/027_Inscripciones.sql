-- 027_Inscripciones: what its typed data set escolarDataSet reads (FElimina_Calificaciones: kinds of
-- authorization and the professors who may authorize deleting grades; FMaterias: the subjects of a plan and
-- the options of its electives). Shared tables: Profesores, Materias, MateriasxPlan (000_tablas.sql).

CREATE TABLE IF NOT EXISTS TiposAutorizacionMaterias (
  clave_tipo_autorizacion INT NOT NULL PRIMARY KEY,
  nombre VARCHAR(100) NOT NULL
);

-- Professors holding a headship; clave_carrera is set for a career's coordinator.
CREATE TABLE IF NOT EXISTS ProfesoresJefaturas (
  rpe_profesor DECIMAL(5,0) NOT NULL,
  jefatura VARCHAR(100) NOT NULL,
  clave_carrera CHAR(3) NULL,
  PRIMARY KEY (rpe_profesor, jefatura)
);

-- clave_materia_opcion may be taken in place of the elective clave_materia_electiva of the plan.
CREATE TABLE IF NOT EXISTS MateriasElectivasOpciones (
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios DECIMAL(4,0) NOT NULL,
  clave_materia_electiva DECIMAL(5,0) NOT NULL,
  clave_materia_opcion DECIMAL(5,0) NOT NULL,
  PRIMARY KEY (clave_carrera, clave_plan_estudios, clave_materia_electiva, clave_materia_opcion)
);

DELIMITER //
-- Who may authorize deleting a student's grades: for a coordinator's session (tipo_grupo 'C') the
-- coordinators of the student's career, otherwise every professor with a headship.
CREATE OR REPLACE PROCEDURE Regresa_Profesores_Autorizan2(IN tipo_grupo CHAR(1), IN clave_carrera CHAR(3))
BEGIN
  SELECT j.rpe_profesor AS rpe,
         CONCAT_WS(' ', p.nombre, p.apellido_paterno, p.apellido_materno) AS profesor,
         j.jefatura, j.clave_carrera
    FROM ProfesoresJefaturas j
    JOIN Profesores p ON p.rpe_profesor = j.rpe_profesor
   WHERE tipo_grupo <> 'C' OR j.clave_carrera = clave_carrera
   ORDER BY profesor, j.jefatura;
END //

-- The subjects of a plan for an area of specialisation (area 0 is common to all), by level and name.
CREATE OR REPLACE PROCEDURE MateriasxPlanEstudioss(IN clave_carrera CHAR(3), IN clave_plan_estudios INT, IN area_especializacion INT)
BEGIN
  SELECT mp.clave_materia, m.nombre, mp.nivel, mp.clave_tipo_materia IN (4, 6, 7) AS electiva, mp.clave_tipo_materia
    FROM MateriasxPlan mp
    JOIN Materias m ON m.clave_materia = mp.clave_materia
   WHERE mp.clave_carrera = clave_carrera AND mp.clave_plan_estudios = clave_plan_estudios
     AND mp.area_especializacion IN (0, area_especializacion)
   ORDER BY mp.nivel, m.nombre;
END //

-- The options of every elective of a plan, with both names.
CREATE OR REPLACE PROCEDURE MateriasOpciones(IN clave_carrera CHAR(3), IN clave_plan_estudios INT)
BEGIN
  SELECT o.clave_materia_electiva, me.nombre AS materiaElectiva, o.clave_materia_opcion, mo.nombre AS materiaOpcion
    FROM MateriasElectivasOpciones o
    JOIN Materias me ON me.clave_materia = o.clave_materia_electiva
    JOIN Materias mo ON mo.clave_materia = o.clave_materia_opcion
   WHERE o.clave_carrera = clave_carrera AND o.clave_plan_estudios = clave_plan_estudios
   ORDER BY me.nombre, mo.nombre;
END //
DELIMITER ;
