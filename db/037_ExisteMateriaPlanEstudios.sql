-- 037_ExisteMateriaPlanEstudios: the plans of a career, the level of a subject in the student's plan
-- (MateriasxPlan, as in db/034), and the revalidations that stand for a subject of an older plan.
CREATE TABLE IF NOT EXISTS PlanesEstudios (
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios DECIMAL(4,0) NOT NULL,
  area_especializacion DECIMAL(3,0) NOT NULL DEFAULT 0,
  PRIMARY KEY (clave_carrera, clave_plan_estudios, area_especializacion)
);

CREATE TABLE IF NOT EXISTS MateriasxPlan (
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios DECIMAL(4,0) NOT NULL,
  area_especializacion DECIMAL(3,0) NOT NULL DEFAULT 0,
  clave_materia DECIMAL(5,0) NOT NULL,
  nivel SMALLINT NOT NULL,
  clave_tipo_materia SMALLINT NOT NULL DEFAULT 1,
  PRIMARY KEY (clave_carrera, clave_plan_estudios, area_especializacion, clave_materia)
);

-- clave_materia of the career's plan clave_plan_estudios is revalidated by clave_materia_revalidada.
CREATE TABLE IF NOT EXISTS materiasrevalidaciones (
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios DECIMAL(4,0) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_materia_revalidada DECIMAL(5,0) NOT NULL
);

-- A revalidation granted to one student for one cycle and period only.
CREATE TABLE IF NOT EXISTS RevalidacionesTemporales (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  clave_materia_inscribir DECIMAL(5,0) NOT NULL,
  clave_materia_revalidada DECIMAL(5,0) NOT NULL
);
