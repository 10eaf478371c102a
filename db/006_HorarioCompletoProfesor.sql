-- 006 HorarioCompletoProfesor: the appointment proposal "both sides": each line of a professor's appointment
-- detail (subjects and activities, with appointment type and the professor substituted) staged in
-- ImprimeMapasDeHorarios together with the weekly grid of 004. Professors, periods and the schedules come from
-- db/004 (Profesores, BuscaPeriodos, HorarioDeMaterias, HorarioDeActividades, ImprimeMapasDeHorarios_Borra).

DELIMITER //
-- The lines of a professor's appointment in a period: subject groups, then activities (group '~~~').
-- The substitute's columns are never NULL: 0 and '' when the professor substitutes nobody.
CREATE OR REPLACE PROCEDURE DetalleNombramientoProfesor(IN rpe_profesor DECIMAL(5,0), IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT h.dias, h.hora_inicio, h.hora_final, CAST(g.clave_materia AS CHAR) AS clave_materia, g.clave_grupo,
         IFNULL(m.clave_habitat, '') AS clave_habitat, m.nombre AS nombre_materia_actividad, IFNULL(h.clave_salon, '') AS clave_salon,
         IFNULL(s.nombre_salon, '') AS nombre_salon, 'MATERIA' AS materia_actividad, g.rpe_profesor, g.clave_ciclo_escolar, g.periodo,
         CAST(CAST((h.hora_final - h.hora_inicio) * LENGTH(h.dias) AS SIGNED) AS CHAR) AS horas_por_semana,
         IFNULL(g.tipo_nombramiento, '') AS tipo_nombramiento, IFNULL(g.rpe_profesor_sustituye, 0) AS rpe_profesor_sustituye,
         IFNULL(ps.nombre, '') AS nombre_sustituye, IFNULL(ps.apellido_paterno, '') AS apellido_paterno_sustituye,
         IFNULL(ps.apellido_materno, '') AS apellido_materno_sustituye, IFNULL(g.motivo, '') AS motivo,
         CAST(g.clave_materia_estatus AS CHAR) AS clave_materia_estatus
  FROM Grupos g
  JOIN HorariosGrupos h ON h.clave_ciclo_escolar = g.clave_ciclo_escolar AND h.periodo = g.periodo
                       AND h.clave_materia = g.clave_materia AND h.clave_grupo = g.clave_grupo
  JOIN Materias m ON m.clave_materia = g.clave_materia
  LEFT JOIN Salones s ON s.clave_salon = h.clave_salon
  LEFT JOIN Profesores ps ON ps.rpe_profesor = g.rpe_profesor_sustituye
  WHERE g.rpe_profesor = rpe_profesor AND g.clave_ciclo_escolar = clave_ciclo_escolar AND g.periodo = periodo
  UNION ALL
  SELECT a.dias, a.hora_inicio, a.hora_final, a.clave_actividad, '~~~',
         IFNULL(c.clave_habitat, ''), c.nombre_actividad, IFNULL(a.clave_salon, ''),
         IFNULL(s.nombre_salon, ''), 'ACTIVIDAD', a.rpe_profesor, a.clave_ciclo_escolar, a.periodo,
         CAST(CAST((a.hora_final - a.hora_inicio) * LENGTH(a.dias) AS SIGNED) AS CHAR),
         IFNULL(a.tipo_nombramiento, ''), IFNULL(a.rpe_profesor_sustituye, 0),
         IFNULL(ps.nombre, ''), IFNULL(ps.apellido_paterno, ''), IFNULL(ps.apellido_materno, ''), IFNULL(a.motivo, ''),
         NULL
  FROM ActividadesProfesores a
  JOIN Actividades c ON c.clave_actividad = a.clave_actividad
  LEFT JOIN Salones s ON s.clave_salon = a.clave_salon
  LEFT JOIN Profesores ps ON ps.rpe_profesor = a.rpe_profesor_sustituye
  WHERE a.rpe_profesor = rpe_profesor AND a.clave_ciclo_escolar = clave_ciclo_escolar AND a.periodo = periodo
  ORDER BY materia_actividad DESC, hora_inicio, clave_materia;
END //

CREATE OR REPLACE PROCEDURE ImprimeMapasDeHorarios_InsertaDetalle(IN id BIGINT, IN clave_ciclo_escolar VARCHAR(9), IN periodo VARCHAR(2), IN rpe_profesor DECIMAL(5,0), IN desc_periodo VARCHAR(1024),
  IN nombre_profesor VARCHAR(1024), IN horas_esta_propuesta VARCHAR(3), IN horas_definitivas VARCHAR(3), IN diferencia_horas VARCHAR(3), IN horario07 VARCHAR(1024),
  IN horario08 VARCHAR(1024), IN horario09 VARCHAR(1024), IN horario10 VARCHAR(1024), IN horario11 VARCHAR(1024), IN horario12 VARCHAR(1024),
  IN horario13 VARCHAR(1024), IN horario14 VARCHAR(1024), IN horario15 VARCHAR(1024), IN horario16 VARCHAR(1024), IN horario17 VARCHAR(1024),
  IN horario18 VARCHAR(1024), IN horario19 VARCHAR(1024), IN horario20 VARCHAR(1024), IN horario21 VARCHAR(1024), IN clave_habitat VARCHAR(5),
  IN clave_grupo VARCHAR(3), IN nombre_materia_actividad VARCHAR(1024), IN dias VARCHAR(7), IN hora_inicio DECIMAL(4,2), IN hora_final DECIMAL(4,2),
  IN clave_salon VARCHAR(5), IN tipo_nombramiento VARCHAR(1024), IN nombre_sustituye VARCHAR(1024), IN motivo VARCHAR(1024))
BEGIN
  INSERT INTO ImprimeMapasDeHorarios (id, clave_ciclo_escolar, periodo, rpe_profesor, desc_periodo, nombre_profesor, horas_esta_propuesta, horas_definitivas, diferencia_horas,
    horario07, horario08, horario09, horario10, horario11, horario12, horario13, horario14, horario15,
    horario16, horario17, horario18, horario19, horario20, horario21, clave_habitat, clave_grupo, nombre_materia_actividad,
    dias, hora_inicio, hora_final, clave_salon, tipo_nombramiento, nombre_sustituye, motivo)
  VALUES (id, clave_ciclo_escolar, periodo, rpe_profesor, desc_periodo, nombre_profesor, horas_esta_propuesta, horas_definitivas, diferencia_horas,
    horario07, horario08, horario09, horario10, horario11, horario12, horario13, horario14, horario15,
    horario16, horario17, horario18, horario19, horario20, horario21, clave_habitat, clave_grupo, nombre_materia_actividad,
    dias, hora_inicio, hora_final, clave_salon, tipo_nombramiento, nombre_sustituye, motivo);
END //

-- The report's rows: the staged lines with the professor's photograph and faculty.
CREATE OR REPLACE PROCEDURE ImprimeHorarioCompleto()
BEGIN
  SELECT i.id, i.clave_ciclo_escolar, i.periodo, i.rpe_profesor, i.desc_periodo, i.nombre_profesor, i.horas_esta_propuesta, i.horas_definitivas,
         i.diferencia_horas, i.horario07, i.horario08, i.horario09, i.horario10, i.horario11, i.horario12, i.horario13,
         i.horario14, i.horario15, i.horario16, i.horario17, i.horario18, i.horario19, i.horario20, i.horario21,
         i.clave_habitat, i.clave_grupo, i.nombre_materia_actividad, i.dias, i.hora_inicio, i.hora_final, i.clave_salon, i.tipo_nombramiento,
         i.nombre_sustituye, i.motivo,
         p.fotografia, IFNULL(f.facultad, '') AS facultad, IFNULL(p.id_dependencia, '') AS id_dependencia
  FROM ImprimeMapasDeHorarios i
  LEFT JOIN Profesores p ON p.rpe_profesor = i.rpe_profesor
  LEFT JOIN Facultad f ON f.id_dependencia = p.id_dependencia
  ORDER BY i.id;
END //
DELIMITER ;
