-- 004 ImprimeMapaDeHorarioDelProfesor: a professor's weekly schedule (subjects and activities) for the
-- appointment proposal, staged in ImprimeMapasDeHorarios for the report. Shared tables (000_tablas.sql):
-- Profesores, Materias, Grupos, HorariosGrupos, CiclosEscolares, Actividades, ActividadesProfesores.

DELIMITER //
-- The faculty this database serves and today's date as dd/mm/yyyy text.
CREATE OR REPLACE PROCEDURE Facultad()
BEGIN
  SELECT f.id_dependencia, DATE_FORMAT(NOW(), '%d/%m/%Y') AS hoy FROM Facultad f ORDER BY f.id_dependencia LIMIT 1;
END //

CREATE OR REPLACE PROCEDURE BuscaPeriodos()
BEGIN
  SELECT c.clave_ciclo_escolar, c.periodo FROM CiclosEscolares c ORDER BY c.clave_ciclo_escolar DESC, c.periodo DESC;
END //

CREATE OR REPLACE PROCEDURE Profesores()
BEGIN
  SELECT p.rpe_profesor, p.nombre, p.apellido_paterno, p.apellido_materno FROM Profesores p
  ORDER BY p.apellido_paterno, p.apellido_materno, p.nombre;
END //

CREATE OR REPLACE PROCEDURE Profesores_Todos()
BEGIN
  SELECT p.rpe_profesor FROM Profesores p ORDER BY p.apellido_paterno, p.apellido_materno, p.nombre;
END //

CREATE OR REPLACE PROCEDURE Profesores_TiempoCompleto()
BEGIN
  SELECT p.rpe_profesor, p.clave_percepcion FROM Profesores p WHERE p.clave_percepcion = 1
  ORDER BY p.apellido_paterno, p.apellido_materno, p.nombre;
END //

CREATE OR REPLACE PROCEDURE Profesores_HoraClase()
BEGIN
  SELECT p.rpe_profesor, p.clave_percepcion FROM Profesores p WHERE p.clave_percepcion = 2
  ORDER BY p.apellido_paterno, p.apellido_materno, p.nombre;
END //

-- For the next semester: the faculty's professors who have subjects or activities in the current period
-- (clave_ciclo_escolar, periodo); _TC_SS and _HC_SS keep the full-time or the hourly ones.
CREATE OR REPLACE PROCEDURE Profesores_SIG_SEM(IN id_dependencia CHAR(3), IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT p.apellido_paterno, p.apellido_materno, p.nombre, p.rpe_profesor FROM Profesores p
  WHERE p.id_dependencia = id_dependencia
    AND (EXISTS (SELECT 1 FROM Grupos g WHERE g.rpe_profesor = p.rpe_profesor AND g.clave_ciclo_escolar = clave_ciclo_escolar AND g.periodo = periodo)
      OR EXISTS (SELECT 1 FROM ActividadesProfesores a WHERE a.rpe_profesor = p.rpe_profesor AND a.clave_ciclo_escolar = clave_ciclo_escolar AND a.periodo = periodo))
  ORDER BY p.apellido_paterno, p.apellido_materno, p.nombre;
END //

CREATE OR REPLACE PROCEDURE Profesores_TC_SS(IN id_dependencia CHAR(3), IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT p.rpe_profesor FROM Profesores p
  WHERE p.id_dependencia = id_dependencia AND p.clave_percepcion = 1
    AND (EXISTS (SELECT 1 FROM Grupos g WHERE g.rpe_profesor = p.rpe_profesor AND g.clave_ciclo_escolar = clave_ciclo_escolar AND g.periodo = periodo)
      OR EXISTS (SELECT 1 FROM ActividadesProfesores a WHERE a.rpe_profesor = p.rpe_profesor AND a.clave_ciclo_escolar = clave_ciclo_escolar AND a.periodo = periodo))
  ORDER BY p.apellido_paterno, p.apellido_materno, p.nombre;
END //

CREATE OR REPLACE PROCEDURE Profesores_HC_SS(IN id_dependencia CHAR(3), IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT p.rpe_profesor FROM Profesores p
  WHERE p.id_dependencia = id_dependencia AND p.clave_percepcion = 2
    AND (EXISTS (SELECT 1 FROM Grupos g WHERE g.rpe_profesor = p.rpe_profesor AND g.clave_ciclo_escolar = clave_ciclo_escolar AND g.periodo = periodo)
      OR EXISTS (SELECT 1 FROM ActividadesProfesores a WHERE a.rpe_profesor = p.rpe_profesor AND a.clave_ciclo_escolar = clave_ciclo_escolar AND a.periodo = periodo))
  ORDER BY p.apellido_paterno, p.apellido_materno, p.nombre;
END //

-- A professor's subject groups in a period, one row per timetable line.
CREATE OR REPLACE PROCEDURE HorarioDeMaterias(IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2), IN rpe_profesor DECIMAL(5,0))
BEGIN
  SELECT h.hora_inicio, h.hora_final, h.dias, IFNULL(m.clave_habitat, '') AS clave_habitat, g.clave_materia,
         m.nombre AS nombre_materia, p.rpe_profesor AS clave_profesor, p.apellido_paterno AS apellido_paterno_profesor,
         p.apellido_materno AS apellido_materno_profesor, p.nombre AS nombre_profesor, IFNULL(h.clave_salon, '') AS clave_salon,
         IFNULL(s.nombre_salon, '') AS nombre_salon, g.clave_grupo, 'MATERIA' AS materia_actividad,
         p.horas_periodo1, p.horas_periodo2, g.clave_materia_estatus
  FROM Grupos g
  JOIN HorariosGrupos h ON h.clave_ciclo_escolar = g.clave_ciclo_escolar AND h.periodo = g.periodo
                       AND h.clave_materia = g.clave_materia AND h.clave_grupo = g.clave_grupo
  JOIN Materias m ON m.clave_materia = g.clave_materia
  JOIN Profesores p ON p.rpe_profesor = g.rpe_profesor
  LEFT JOIN Salones s ON s.clave_salon = h.clave_salon
  WHERE g.clave_ciclo_escolar = clave_ciclo_escolar AND g.periodo = periodo AND g.rpe_profesor = rpe_profesor
  ORDER BY h.hora_inicio, g.clave_materia;
END //

-- A professor's activities in a period; they have no group ('--').
CREATE OR REPLACE PROCEDURE HorarioDeActividades(IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2), IN rpe_profesor DECIMAL(5,0))
BEGIN
  SELECT p.rpe_profesor AS clave_profesor, a.clave_salon, a.dias, a.hora_inicio, a.hora_final, p.nombre AS nombre_profesor,
         p.apellido_paterno AS apellido_paterno_profesor, p.apellido_materno AS apellido_materno_profesor,
         IFNULL(s.nombre_salon, '') AS nombre_salon, IFNULL(c.clave_habitat, '') AS clave_habitat, a.clave_actividad AS clave_materia,
         c.nombre_actividad AS nombre_materia, '--' AS clave_grupo, 'ACTIVIDAD' AS materia_actividad,
         p.horas_periodo1, p.horas_periodo2
  FROM ActividadesProfesores a
  JOIN Actividades c ON c.clave_actividad = a.clave_actividad
  JOIN Profesores p ON p.rpe_profesor = a.rpe_profesor
  LEFT JOIN Salones s ON s.clave_salon = a.clave_salon
  WHERE a.clave_ciclo_escolar = clave_ciclo_escolar AND a.periodo = periodo AND a.rpe_profesor = rpe_profesor
  ORDER BY a.hora_inicio, a.clave_actividad;
END //

-- The heading of a professor with nothing scheduled yet.
CREATE OR REPLACE PROCEDURE Datos_NombramientoVacio(IN rpe_profesor DECIMAL(5,0))
BEGIN
  SELECT p.apellido_paterno AS apellido_paterno_profesor, p.apellido_materno AS apellido_materno_profesor,
         p.nombre AS nombre_profesor, p.horas_periodo1, p.horas_periodo2
  FROM Profesores p WHERE p.rpe_profesor = rpe_profesor;
END //

CREATE OR REPLACE PROCEDURE ImprimeMapasDeHorarios_Borra()
BEGIN
  DELETE FROM ImprimeMapasDeHorarios;
END //

CREATE OR REPLACE PROCEDURE ImprimeMapasDeHorarios_Inserta(IN id BIGINT, IN clave_ciclo_escolar VARCHAR(9), IN periodo VARCHAR(2),
  IN rpe_profesor DECIMAL(5,0), IN horas_esta_propuesta VARCHAR(3), IN desc_periodo VARCHAR(1024), IN nombre_profesor VARCHAR(1024),
  IN horas_definitivas VARCHAR(3), IN diferencia_horas VARCHAR(3),
  IN horario07 VARCHAR(1024), IN horario08 VARCHAR(1024), IN horario09 VARCHAR(1024), IN horario10 VARCHAR(1024), IN horario11 VARCHAR(1024),
  IN horario12 VARCHAR(1024), IN horario13 VARCHAR(1024), IN horario14 VARCHAR(1024), IN horario15 VARCHAR(1024), IN horario16 VARCHAR(1024),
  IN horario17 VARCHAR(1024), IN horario18 VARCHAR(1024), IN horario19 VARCHAR(1024), IN horario20 VARCHAR(1024), IN horario21 VARCHAR(1024))
BEGIN
  INSERT INTO ImprimeMapasDeHorarios (id, clave_ciclo_escolar, periodo, rpe_profesor, horas_esta_propuesta, desc_periodo, nombre_profesor,
    horas_definitivas, diferencia_horas, horario07, horario08, horario09, horario10, horario11, horario12, horario13, horario14,
    horario15, horario16, horario17, horario18, horario19, horario20, horario21)
  VALUES (id, clave_ciclo_escolar, periodo, rpe_profesor, horas_esta_propuesta, desc_periodo, nombre_profesor,
    horas_definitivas, diferencia_horas, horario07, horario08, horario09, horario10, horario11, horario12, horario13, horario14,
    horario15, horario16, horario17, horario18, horario19, horario20, horario21);
END //

-- The report's rows: the staged schedules with each professor's photograph.
CREATE OR REPLACE PROCEDURE HorarioDelProfesor()
BEGIN
  SELECT i.id, i.clave_ciclo_escolar, i.periodo, i.rpe_profesor, i.horas_esta_propuesta, i.desc_periodo, i.nombre_profesor,
         i.horas_definitivas, i.diferencia_horas, i.horario07, i.horario08, i.horario09, i.horario10, i.horario11, i.horario12,
         i.horario13, i.horario14, i.horario15, i.horario16, i.horario17, i.horario18, i.horario19, i.horario20, i.horario21,
         p.fotografia
  FROM ImprimeMapasDeHorarios i LEFT JOIN Profesores p ON p.rpe_profesor = i.rpe_profesor
  ORDER BY i.id;
END //
DELIMITER ;
