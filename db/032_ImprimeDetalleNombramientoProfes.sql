-- 032 ImprimeDetalleNombramientoProfes: the detail of a professor's appointment proposal, one staged line per
-- subject group or activity. The lines come from DetalleNombramientoProfesor (db/006), staged in
-- ImprimeMapasDeHorarios (000_tablas.sql); the professor list, periods and ImprimeMapasDeHorarios_Borra from db/004.

DELIMITER //
-- A professor's name and definitive weekly hours for S1 (horas_periodo1) and S2 (horas_periodo2).
CREATE OR REPLACE PROCEDURE Profesores_Horas(IN rpe_profesor DECIMAL(5,0))
BEGIN
  SELECT p.rpe_profesor, p.horas_periodo1, p.horas_periodo2, p.nombre, p.apellido_paterno, p.apellido_materno
  FROM Profesores p WHERE p.rpe_profesor = rpe_profesor;
END //

-- Weekly hours of a professor's subject groups (hours of each timetable line times its days); no row when
-- the professor has none.
CREATE OR REPLACE PROCEDURE HorasSemana_Materias(IN rpe_profesor DECIMAL(5,0), IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT SUM((h.hora_final - h.hora_inicio) * LENGTH(h.dias)) AS total_horas
  FROM Grupos g
  JOIN HorariosGrupos h ON h.clave_ciclo_escolar = g.clave_ciclo_escolar AND h.periodo = g.periodo
                       AND h.clave_materia = g.clave_materia AND h.clave_grupo = g.clave_grupo
  WHERE g.rpe_profesor = rpe_profesor AND g.clave_ciclo_escolar = clave_ciclo_escolar AND g.periodo = periodo
  GROUP BY g.rpe_profesor;
END //

CREATE OR REPLACE PROCEDURE HorasSemana_Actividades(IN rpe_profesor DECIMAL(5,0), IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT SUM((a.hora_final - a.hora_inicio) * LENGTH(a.dias)) AS total_horas
  FROM ActividadesProfesores a
  WHERE a.rpe_profesor = rpe_profesor AND a.clave_ciclo_escolar = clave_ciclo_escolar AND a.periodo = periodo
  GROUP BY a.rpe_profesor;
END //

CREATE OR REPLACE PROCEDURE ImprimeMapasDeHorarios_Nuevo(IN id BIGINT, IN clave_ciclo_escolar VARCHAR(9), IN periodo VARCHAR(2), IN clave_habitat VARCHAR(5), IN clave_grupo VARCHAR(3),
  IN nombre_materia_actividad VARCHAR(1024), IN dias VARCHAR(7), IN hora_inicio DECIMAL(4,2), IN hora_final DECIMAL(4,2), IN clave_salon VARCHAR(5),
  IN tipo_nombramiento VARCHAR(1024), IN nombre_sustituye VARCHAR(1024), IN motivo VARCHAR(1024), IN rpe_profesor DECIMAL(5,0), IN nombre_profesor VARCHAR(1024),
  IN horas_definitivas VARCHAR(3), IN horas_esta_propuesta VARCHAR(3), IN diferencia_horas VARCHAR(3), IN desc_periodo VARCHAR(1024))
BEGIN
  INSERT INTO ImprimeMapasDeHorarios (id, clave_ciclo_escolar, periodo, clave_habitat, clave_grupo, nombre_materia_actividad, dias, hora_inicio, hora_final, clave_salon,
    tipo_nombramiento, nombre_sustituye, motivo, rpe_profesor, nombre_profesor, horas_definitivas, horas_esta_propuesta, diferencia_horas, desc_periodo)
  VALUES (id, clave_ciclo_escolar, periodo, clave_habitat, clave_grupo, nombre_materia_actividad, dias, hora_inicio, hora_final, clave_salon,
    tipo_nombramiento, nombre_sustituye, motivo, rpe_profesor, nombre_profesor, horas_definitivas, horas_esta_propuesta, diferencia_horas, desc_periodo);
END //

-- The report's rows: the staged lines with the professor's photograph and faculty.
CREATE OR REPLACE PROCEDURE ImprimeDetalleNombramiento()
BEGIN
  SELECT i.id, i.clave_ciclo_escolar, i.periodo, i.clave_habitat, i.clave_grupo, i.nombre_materia_actividad, i.dias, i.hora_inicio,
         i.hora_final, i.clave_salon, i.tipo_nombramiento, i.nombre_sustituye, i.motivo, i.rpe_profesor, i.nombre_profesor, i.horas_definitivas,
         i.horas_esta_propuesta, i.diferencia_horas, i.desc_periodo,
         p.fotografia, IFNULL(f.facultad, '') AS facultad, IFNULL(p.id_dependencia, '') AS id_dependencia
  FROM ImprimeMapasDeHorarios i
  LEFT JOIN Profesores p ON p.rpe_profesor = i.rpe_profesor
  LEFT JOIN Facultad f ON f.id_dependencia = p.id_dependencia
  ORDER BY i.id;
END //
DELIMITER ;
