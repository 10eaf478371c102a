-- 026 ListasAsistenciaProfesores: professors' absences recorded over the week grid, the fortnight report of
-- absences and the attendance lists. The week's schedule comes from 004's HorarioDeMaterias and
-- HorarioDeActividades (CalculaNombramientoProfesor). Shared tables (000_tablas.sql): Profesores, Facultad, Materias,
-- Grupos, HorariosGrupos, Actividades, ActividadesProfesores, Salones, CiclosEscolares.

-- Reasons an absence may be justified; 0 = not justified.
CREATE TABLE IF NOT EXISTS JustificacionesInasistenciasProfesores (
  id_motivo INT NOT NULL PRIMARY KEY,
  descripcion_motivo VARCHAR(100) NOT NULL
);
INSERT IGNORE INTO JustificacionesInasistenciasProfesores (id_motivo, descripcion_motivo) VALUES (0, 'FALTA NO JUSTIFICADA');

-- One block of contiguous absent hours of a subject group (clave_grupo '00' = an activity) on a date.
-- dia: 1 = Monday ... 6 = Saturday; tipo_falta: E (entrada), S (salida), A (both).
CREATE TABLE IF NOT EXISTS Profesores_Inasistencias (
  rpe_profesor DECIMAL(5,0) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_grupo VARCHAR(3) NOT NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  Fecha_Inasistencia DATETIME NOT NULL,
  Horas_Inasistencia INT NOT NULL,
  motivo INT NOT NULL DEFAULT 0,
  hora_inicio DECIMAL(4,2) NOT NULL,
  hora_final DECIMAL(4,2) NOT NULL,
  dia CHAR(1) NOT NULL,
  tipo_falta CHAR(1) NOT NULL,
  PRIMARY KEY (rpe_profesor, clave_materia, clave_grupo, Fecha_Inasistencia, hora_inicio)
);

DELIMITER //
CREATE OR REPLACE PROCEDURE ListasAsistencia_Facultad()
BEGIN
  SELECT f.id_dependencia, f.facultad AS nombre FROM Facultad f ORDER BY f.id_dependencia LIMIT 1;
END //

-- The server's date as dd/mm/yyyy text.
CREATE OR REPLACE PROCEDURE FechaActual()
BEGIN
  SELECT DATE_FORMAT(NOW(), '%d/%m/%Y') AS fecha_actual;
END //

CREATE OR REPLACE PROCEDURE ListasAsistencia_CiclosEscolares()
BEGIN
  SELECT c.clave_ciclo_escolar, c.periodo, c.fecha_inicio, c.fecha_fin FROM CiclosEscolares c
  ORDER BY c.fecha_inicio DESC, c.clave_ciclo_escolar DESC, c.periodo DESC;
END //

CREATE OR REPLACE PROCEDURE Fotografia(IN rpe_profesor DECIMAL(5,0))
BEGIN
  SELECT p.fotografia FROM Profesores p WHERE p.rpe_profesor = rpe_profesor;
END //

CREATE OR REPLACE PROCEDURE JustificacionesInasistenciasProfesores()
BEGIN
  SELECT j.id_motivo, j.descripcion_motivo FROM JustificacionesInasistenciasProfesores j WHERE j.id_motivo <> 0 ORDER BY j.id_motivo;
END //

-- A professor's absences from Monday to Saturday of a week.
CREATE OR REPLACE PROCEDURE Inasistencias(IN lunes DATETIME, IN sabado DATETIME, IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2),
  IN rpe_profesor DECIMAL(5,0))
BEGIN
  SELECT i.clave_materia, i.clave_grupo, i.dia, i.hora_inicio, i.Horas_Inasistencia, i.motivo,
         IFNULL(j.descripcion_motivo, '') AS descripcion_motivo, i.tipo_falta
  FROM Profesores_Inasistencias i LEFT JOIN JustificacionesInasistenciasProfesores j ON j.id_motivo = i.motivo
  WHERE i.rpe_profesor = rpe_profesor AND i.clave_ciclo_escolar = clave_ciclo_escolar AND i.periodo = periodo
    AND i.Fecha_Inasistencia >= DATE(lunes) AND i.Fecha_Inasistencia < DATE(sabado) + INTERVAL 1 DAY
  ORDER BY i.Fecha_Inasistencia, i.hora_inicio;
END //

CREATE OR REPLACE PROCEDURE Profesores_Inasistencias_BorraDia(IN rpe_profesor DECIMAL(5,0), IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2),
  IN fecha DATETIME)
BEGIN
  DELETE FROM Profesores_Inasistencias
  WHERE Profesores_Inasistencias.rpe_profesor = rpe_profesor AND Profesores_Inasistencias.clave_ciclo_escolar = clave_ciclo_escolar
    AND Profesores_Inasistencias.periodo = periodo AND Profesores_Inasistencias.Fecha_Inasistencia = DATE(fecha);
END //

CREATE OR REPLACE PROCEDURE Profesores_Inasistencias_AgregaRegistro(IN rpe_profesor DECIMAL(5,0), IN clave_materia INT, IN clave_grupo VARCHAR(3),
  IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2), IN fecha DATETIME, IN horas INT, IN motivo INT, IN hora_inicio INT, IN hora_final INT,
  IN dia CHAR(1), IN tipo_falta CHAR(1))
BEGIN
  INSERT INTO Profesores_Inasistencias (rpe_profesor, clave_materia, clave_grupo, clave_ciclo_escolar, periodo, Fecha_Inasistencia,
    Horas_Inasistencia, motivo, hora_inicio, hora_final, dia, tipo_falta)
  VALUES (rpe_profesor, clave_materia, clave_grupo, clave_ciclo_escolar, periodo, DATE(fecha), horas, motivo, hora_inicio, hora_final, dia, tipo_falta);
END //

-- Trims an absence to the hours of its schedule (the report's adjustment).
CREATE OR REPLACE PROCEDURE Profesores_Inasistencias_Actualiza(IN hora_inicio INT, IN hora_final INT, IN rpe_profesor INT, IN clave_materia INT,
  IN clave_grupo VARCHAR(3), IN fecha DATETIME, IN inicio DECIMAL(4,2))
BEGIN
  UPDATE Profesores_Inasistencias i
  SET i.hora_inicio = hora_inicio, i.hora_final = hora_final, i.Horas_Inasistencia = hora_final - hora_inicio
  WHERE i.rpe_profesor = rpe_profesor AND i.clave_materia = clave_materia AND i.clave_grupo = clave_grupo
    AND i.Fecha_Inasistencia = DATE(fecha) AND i.hora_inicio = inicio;
END //

-- The fortnight's unjustified absences of the entity's professors, for the report sent on (fecha as dd/mm/yyyy).
CREATE OR REPLACE PROCEDURE DatosBase_EnvioInasistencias(IN inicio DATETIME, IN fin DATETIME, IN clave_entidad VARCHAR(10),
  IN clave_subentidad VARCHAR(10))
BEGIN
  SELECT p.clave_entidad AS departamento, i.rpe_profesor AS rpe,
         CONCAT_WS(' ', p.apellido_paterno, p.apellido_materno, p.nombre) AS nombre_profesor,
         IF(i.clave_grupo = '00', IFNULL(a.nombre_actividad, ''), IFNULL(m.nombre, '')) AS nombre_materia,
         i.hora_inicio AS inicio, i.hora_final AS fin,
         CASE p.clave_percepcion WHEN 1 THEN 'TIEMPO COMPLETO' WHEN 2 THEN 'HORA CLASE' ELSE '' END AS nombramiento,
         IFNULL(CAST(p.clave_percepcion AS CHAR), '') AS percepcion, i.tipo_falta AS tipo,
         DATE_FORMAT(i.Fecha_Inasistencia, '%d/%m/%Y') AS fecha, i.clave_materia AS clave, i.clave_grupo AS grupo
  FROM Profesores_Inasistencias i
  JOIN Profesores p ON p.rpe_profesor = i.rpe_profesor
  LEFT JOIN Materias m ON m.clave_materia = i.clave_materia
  LEFT JOIN Actividades a ON a.clave_actividad = LPAD(i.clave_materia, 5, '0')
  WHERE i.Fecha_Inasistencia >= DATE(inicio) AND i.Fecha_Inasistencia < DATE(fin) + INTERVAL 1 DAY AND i.motivo = 0
    AND p.clave_entidad LIKE clave_entidad AND p.clave_subentidad LIKE clave_subentidad
  ORDER BY p.clave_entidad, nombre_profesor, i.Fecha_Inasistencia, i.hora_inicio;
END //

-- The timetable lines of an activity (or a subject group) on a week day: the days it meets.
CREATE OR REPLACE PROCEDURE DiasReferenciaDelHorarioDondeOcurrioLaFalta_Act(IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2),
  IN rpe_profesor INT, IN dia CHAR(1), IN clave_actividad VARCHAR(5))
BEGIN
  SELECT a.hora_inicio, a.hora_final, a.dias FROM ActividadesProfesores a
  WHERE a.clave_ciclo_escolar = clave_ciclo_escolar AND a.periodo = periodo AND a.rpe_profesor = rpe_profesor
    AND a.clave_actividad = clave_actividad AND INSTR(a.dias, dia) > 0
  ORDER BY a.hora_inicio;
END //

CREATE OR REPLACE PROCEDURE DiasReferenciaDelHorarioDondeOcurrioLaFalta_Mat(IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2),
  IN rpe_profesor INT, IN clave_materia INT, IN clave_grupo VARCHAR(3), IN dia CHAR(1))
BEGIN
  SELECT h.hora_inicio, h.hora_final, h.dias FROM HorariosGrupos h
  JOIN Grupos g ON g.clave_ciclo_escolar = h.clave_ciclo_escolar AND g.periodo = h.periodo AND g.clave_materia = h.clave_materia
               AND g.clave_grupo = h.clave_grupo
  WHERE h.clave_ciclo_escolar = clave_ciclo_escolar AND h.periodo = periodo AND g.rpe_profesor = rpe_profesor
    AND h.clave_materia = clave_materia AND LPAD(h.clave_grupo, 3, '0') = LPAD(clave_grupo, 3, '0') AND INSTR(h.dias, dia) > 0
  ORDER BY h.hora_inicio;
END //

-- The attendance list of a day: each class (subject group or activity) that begins (tipo_lista 'E', entrada) or ends
-- ('S', salida) between hora_inicio and hora_final, of one professor (rpe_profesor) or all (-1), in the
-- entity/sub-entity; by building and floor (por_edificio) or by hour.
CREATE OR REPLACE PROCEDURE Impresion_ListasAsistenciaProfesores(IN tipo_lista CHAR(1), IN descripcion_fecha VARCHAR(100), IN dia CHAR(1),
  IN hora_inicio DECIMAL(4,2), IN hora_final DECIMAL(4,2), IN clave_ciclo_escolar CHAR(9), IN periodo CHAR(2), IN rpe_profesor DECIMAL(5,0),
  IN clave_entidad VARCHAR(10), IN clave_subentidad VARCHAR(10), IN por_edificio TINYINT)
BEGIN
  SELECT IF(tipo_lista = 'E', 'ENTRADA', 'SALIDA') AS tipo_lista, descripcion_fecha, IFNULL(s.edificio, '') AS edificio,
         IFNULL(s.piso, '') AS piso, IF(tipo_lista = 'E', c.hora_inicio, c.hora_final) AS hora, c.rpe_profesor,
         CONCAT_WS(' ', p.apellido_paterno, p.apellido_materno, p.nombre) AS nombre_profesor, c.clave_materia, c.nombre_materia,
         c.clave_grupo, IFNULL(c.clave_salon, '') AS clave_salon, c.hora_inicio, c.hora_final
  FROM (SELECT g.rpe_profesor, CAST(g.clave_materia AS CHAR) AS clave_materia, m.nombre AS nombre_materia, g.clave_grupo,
               h.clave_salon, h.hora_inicio, h.hora_final, h.dias
        FROM Grupos g
        JOIN HorariosGrupos h ON h.clave_ciclo_escolar = g.clave_ciclo_escolar AND h.periodo = g.periodo
                             AND h.clave_materia = g.clave_materia AND h.clave_grupo = g.clave_grupo
        JOIN Materias m ON m.clave_materia = g.clave_materia
        WHERE g.clave_ciclo_escolar = clave_ciclo_escolar AND g.periodo = periodo
        UNION ALL
        SELECT a.rpe_profesor, a.clave_actividad, t.nombre_actividad, '', a.clave_salon, a.hora_inicio, a.hora_final, a.dias
        FROM ActividadesProfesores a JOIN Actividades t ON t.clave_actividad = a.clave_actividad
        WHERE a.clave_ciclo_escolar = clave_ciclo_escolar AND a.periodo = periodo) c
  JOIN Profesores p ON p.rpe_profesor = c.rpe_profesor
  LEFT JOIN Salones s ON s.clave_salon = c.clave_salon
  WHERE INSTR(c.dias, dia) > 0 AND (rpe_profesor = -1 OR c.rpe_profesor = rpe_profesor)
    AND p.clave_entidad LIKE clave_entidad AND p.clave_subentidad LIKE clave_subentidad
    AND IF(tipo_lista = 'E', c.hora_inicio, c.hora_final) >= hora_inicio
    AND IF(tipo_lista = 'E', c.hora_inicio, c.hora_final) <= hora_final
  ORDER BY IF(por_edificio = 1, IFNULL(s.edificio, ''), ''), IF(por_edificio = 1, IFNULL(s.piso, ''), ''), hora, nombre_profesor;
END //
DELIMITER ;
