-- Compartida.ForAll: the enrolment rules 027/021/030 share (enrolled subjects, inscription payment,
-- calendar processes, council and revalidation authorizations, requests, kardex attempts).

CREATE TABLE IF NOT EXISTS PagosInscripcion (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  numero_pago VARCHAR(20) NOT NULL,
  fecha_pago DATETIME NULL,
  PRIMARY KEY (clave_unica, clave_ciclo_escolar, periodo)
);

-- id_tipoCondicional = ForAll.TIPOSCONDICION.
CREATE TABLE IF NOT EXISTS TiposCondicionales (
  id_tipoCondicional INT NOT NULL PRIMARY KEY,
  nombre VARCHAR(100) NOT NULL
);
INSERT IGNORE INTO TiposCondicionales (id_tipoCondicional, nombre) VALUES
  (3, 'Tercera oportunidad (reglamento de inscripción)'),
  (4, 'Último nivel'),
  (5, 'Créditos optativos');

CREATE TABLE IF NOT EXISTS InscripcionxConsejoTecnico (
  id_inscripcionxConsejoTecnico BIGINT AUTO_INCREMENT PRIMARY KEY,
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios INT NOT NULL,
  generacion INT NOT NULL,
  id_tipoCondicional INT NOT NULL,
  id_tipo_modalidad INT NOT NULL,
  rpe_autoriza DECIMAL(5,0) NULL,
  clave_materia_recursar DECIMAL(5,0) NULL
);

DELIMITER //

-- ForAll.Regresa_lMateriasINSCRITAS: the student's enrolled subjects of the period.
CREATE OR REPLACE PROCEDURE Regresa_Materias_Inscritas(IN clave_unica INT, IN ciclo CHAR(9), IN periodo CHAR(2),
                                                       IN carrera CHAR(3), IN plan INT, IN generacion INT)
BEGIN
  SELECT i.clave_materia, i.clave_materia_plan, i.num_oportunidad, i.tipo_modalidad, i.nivel_materia,
         i.clave_paquete, i.clave_grupo, i.edo_inscripcion, mp.clave_tipo_materia
    FROM Inscripciones i
    LEFT JOIN MateriasxPlan mp ON mp.clave_carrera = i.clave_carrera AND mp.clave_plan_estudios = i.clave_plan_estudios
                              AND mp.area_especializacion = 0 AND mp.clave_materia = COALESCE(i.clave_materia_plan, i.clave_materia)
   WHERE i.clave_unica = clave_unica AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo
     AND i.clave_carrera = carrera AND i.clave_plan_estudios = plan
   ORDER BY i.clave_materia;
END //

-- ForAll.Consulta_Pago_inscripcion_BD: a row when the inscription of the period is paid.
CREATE OR REPLACE PROCEDURE Consulta_Pago_inscripcion(IN clave_unica INT, IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT p.numero_pago, p.fecha_pago FROM PagosInscripcion p
   WHERE p.clave_unica = clave_unica AND p.clave_ciclo_escolar = ciclo AND p.periodo = periodo;
END //

-- ForAll.RetornaProcesoCalendarioActual: the process whose dates cover @fecha (the latest started).
CREATE OR REPLACE PROCEDURE Retorna_Proceso_Calendario(IN fecha DATETIME)
BEGIN
  SELECT c.id_proceso FROM CalendarioProcesos c
   WHERE fecha BETWEEN c.fecha_inicio AND c.fecha_fin
   ORDER BY c.fecha_inicio DESC LIMIT 1;
END //

-- ForAll.Existe_Autorizacion_Revalidacion: the council's authorization of a subject in the period.
CREATE OR REPLACE PROCEDURE Consulta_Autorizacion_Consejo(IN clave_unica INT, IN clave_materia INT, IN ciclo CHAR(9), IN periodo CHAR(2),
                                                          IN carrera CHAR(3), IN plan INT, IN generacion INT)
BEGIN
  SELECT a.id_inscripcionxConsejoTecnico, a.id_tipoCondicional, a.id_tipo_modalidad, a.rpe_autoriza, a.clave_materia_recursar
    FROM InscripcionxConsejoTecnico a
   WHERE a.clave_unica = clave_unica AND a.clave_materia = clave_materia AND a.clave_ciclo_escolar = ciclo
     AND a.periodo = periodo AND a.clave_carrera = carrera AND a.clave_plan_estudios = plan AND a.generacion = generacion
   ORDER BY a.id_inscripcionxConsejoTecnico DESC LIMIT 1;
END //

-- ForAll.Busca_Materia_Autorizada: subjects authorized to be taken instead of a plan subject in the period.
CREATE OR REPLACE PROCEDURE Consulta_Revalidaciones_Autorizadas(IN clave_unica INT, IN clave_materia INT, IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  SELECT DISTINCT r.clave_materia_revalidada, COALESCE(m.nombre, '') AS nombre FROM RevalidacionesTemporales r
    LEFT JOIN Materias m ON m.clave_materia = r.clave_materia_revalidada
   WHERE r.clave_unica = clave_unica AND r.clave_materia_inscribir = clave_materia
     AND r.clave_ciclo_escolar = ciclo AND r.periodo = periodo
   ORDER BY r.clave_materia_revalidada;
END //

-- ForAll.Inicia_Calculo_Numero_Oportunidad: failed kardex records of a subject.
CREATE OR REPLACE PROCEDURE Cuenta_Reprobadas_Kardex(IN clave_unica INT, IN clave_materia INT, IN carrera CHAR(3), IN plan INT, IN generacion INT)
BEGIN
  SELECT COUNT(*) AS reprobadas FROM Kardex k
   WHERE k.clave_unica = clave_unica AND k.clave_materia = clave_materia AND k.clave_carrera = carrera
     AND k.clave_plan_estudios = plan AND k.estado_materia = 'R';
END //

-- ForAll.Ordena_Sobrecupo_AutorizacionAlumnos_DB: renumbers 1..n, by request date, the requests that
-- wait for a place in a full group. Returns the number of requests renumbered (-1 on failure).
CREATE OR REPLACE PROCEDURE Ordena_Sobrecupo_AutorizacionAlumnos(IN clave_materia INT, IN clave_grupo CHAR(3), IN ciclo CHAR(9), IN periodo CHAR(2))
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT -1 AS resultado;
  SET @orden := 0;
  UPDATE AutorizacionAlumnos a SET a.orden_sobrecupo = (@orden := @orden + 1)
   WHERE a.clave_materia_solicitud = clave_materia AND a.clave_grupo = clave_grupo
     AND a.clave_ciclo_escolar = ciclo AND a.periodo = periodo AND a.grupo_saturado = 1
   ORDER BY a.fecha_autorizacion, a.id_autorizacion;
  SELECT @orden AS resultado;
END //

-- ForAll.Consulta_Datos_AutorizacionAlumnos_BD2: a student's requests of the period for the summary mail.
CREATE OR REPLACE PROCEDURE Consulta_Datos_AutorizacionAlumnos2(IN clave_unica INT, IN carrera CHAR(3), IN generacion INT, IN plan INT,
                                                               IN ciclo CHAR(9), IN periodo CHAR(2), IN con_resueltas BIT)
BEGIN
  -- 0 requests
  SELECT a.clave_materia_plan, a.id_autorizacion, mp.nombre AS materia, ms.nombre AS materia_solicitud, a.id_tipo_electiva,
         COALESCE(te.nombre, '') AS electiva, a.observaciones, a.grupo_saturado, a.justificacion_rechazo, a.fecha_autorizacion,
         CAST(a.id_motivo AS CHAR) AS motivo, CAST(a.id_asunto AS CHAR) AS asunto
    FROM AutorizacionAlumnos a
    LEFT JOIN Materias mp ON mp.clave_materia = a.clave_materia_plan
    LEFT JOIN Materias ms ON ms.clave_materia = a.clave_materia_solicitud
    LEFT JOIN TiposElectiva te ON te.id_tipo_electiva = a.id_tipo_electiva
   WHERE a.clave_unica = clave_unica AND a.clave_carrera = carrera AND a.generacion = generacion
     AND a.clave_plan_estudios = plan AND a.clave_ciclo_escolar = ciclo AND a.periodo = periodo
     AND (con_resueltas = 1 OR COALESCE(a.autorizo, '') = '')
   ORDER BY a.id_autorizacion;
  -- 1 schedule of the requested groups
  SELECT a.id_autorizacion, p.nombre AS profesor, h.clave_grupo, h.hora_inicio, h.hora_final, h.dias
    FROM AutorizacionAlumnos a
    JOIN HorariosGrupos h ON h.clave_ciclo_escolar = a.clave_ciclo_escolar AND h.periodo = a.periodo
                         AND h.clave_materia = a.clave_materia_solicitud AND h.clave_grupo = a.clave_grupo
    LEFT JOIN Grupos g ON g.clave_ciclo_escolar = h.clave_ciclo_escolar AND g.periodo = h.periodo
                      AND g.clave_materia = h.clave_materia AND g.clave_grupo = h.clave_grupo
    LEFT JOIN Profesores p ON p.rpe_profesor = g.rpe_profesor
   WHERE a.clave_unica = clave_unica AND a.clave_ciclo_escolar = ciclo AND a.periodo = periodo;
  -- 2 the student's careers
  SELECT ac.* FROM AlumnosCarreras ac WHERE ac.clave_unica = clave_unica;
  -- 3 subjects requested
  SELECT DISTINCT a.clave_materia_plan FROM AutorizacionAlumnos a
   WHERE a.clave_unica = clave_unica AND a.clave_ciclo_escolar = ciclo AND a.periodo = periodo;
  -- 4 revalidated subjects of the period
  SELECT r.clave_materia_revalidada AS clave_materia_revalidacion_normal, m.nombre AS nombre1
    FROM RevalidacionesTemporales r LEFT JOIN Materias m ON m.clave_materia = r.clave_materia_revalidada
   WHERE r.clave_unica = clave_unica AND r.clave_ciclo_escolar = ciclo AND r.periodo = periodo;
  -- 5 schedule of the enrolled groups
  SELECT i.clave_materia, p.nombre AS profesor, h.clave_grupo, h.hora_inicio, h.hora_final, h.dias
    FROM Inscripciones i
    JOIN HorariosGrupos h ON h.clave_ciclo_escolar = i.clave_ciclo_escolar AND h.periodo = i.periodo
                         AND h.clave_materia = i.clave_materia AND h.clave_grupo = i.clave_grupo
    LEFT JOIN Profesores p ON p.rpe_profesor = i.rpe_profesor
   WHERE i.clave_unica = clave_unica AND i.clave_ciclo_escolar = ciclo AND i.periodo = periodo;
  -- 6 subject types of the plan
  SELECT mp.clave_materia, mp.clave_tipo_materia AS clave_tipo FROM MateriasxPlan mp
   WHERE mp.clave_carrera = carrera AND mp.clave_plan_estudios = plan;
END //

DELIMITER ;
