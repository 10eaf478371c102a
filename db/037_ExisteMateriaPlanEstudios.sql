-- 037_ExisteMateriaPlanEstudios: the plans of a career, the level of a subject in the student's plan
-- (MateriasxPlan, as in db/034), and the revalidations that stand for a subject of an older plan.

-- A revalidation granted to one student for one cycle and period only.
CREATE TABLE IF NOT EXISTS RevalidacionesTemporales (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  clave_materia_inscribir DECIMAL(5,0) NOT NULL,
  clave_materia_revalidada DECIMAL(5,0) NOT NULL
);
