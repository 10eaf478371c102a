-- 014 ConversacionProfesores: messages between the authorities (id_autoridad_cargo) and the professors
-- of a school period, and the pending conversations of an authority.
-- tipo_mensaje: 1 = last message of an open conversation, 0 = earlier message, 2 = conversation finished.
-- envio_profesor: 1 = sent by the professor, 0 = by the authority.
CREATE TABLE IF NOT EXISTS ConversacionProfesor (
  id_mensaje INT AUTO_INCREMENT PRIMARY KEY,
  clave_ciclo_escolar VARCHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  rpe_profesor DECIMAL(5,0) NOT NULL,
  id_autoridad_cargo INT NOT NULL,
  mensaje VARCHAR(255) NOT NULL,
  envio_profesor BIT NOT NULL,
  fecha_hora DATETIME NOT NULL,
  tipo_mensaje INT NOT NULL,
  KEY (clave_ciclo_escolar, periodo, id_autoridad_cargo, rpe_profesor)
);

DELIMITER //
-- The open conversations of an authority in a period (one row per professor), oldest last message first:
-- the professor's photo (a blank 1x1 picture when there is none), RPE, name, when the last message was
-- written and the professor's abbreviation.
CREATE OR REPLACE PROCEDURE ConversacionesPendientes(IN clave_ciclo_escolar VARCHAR(9), IN periodo CHAR(2), IN id_autoridad_cargo BIGINT)
BEGIN
  SELECT IFNULL(p.fotografia, FROM_BASE64('R0lGODlhAQABAIAAAAAAAP///yH5BAEAAAAALAAAAAABAAEAAAIBRAA7')) AS Profesor,
         p.rpe_profesor AS Rpe,
         CONCAT_WS(' ', p.apellido_paterno, p.apellido_materno, p.nombre) AS Nombre,
         DATE_FORMAT(c.fecha_hora, '%d/%m/%Y %H:%i') AS `Último Mensaje`,
         p.abreviatura
    FROM ConversacionProfesor c
    JOIN Profesores p ON p.rpe_profesor = c.rpe_profesor
   WHERE c.clave_ciclo_escolar = clave_ciclo_escolar AND c.periodo = periodo
     AND c.id_autoridad_cargo = id_autoridad_cargo AND c.tipo_mensaje = 1
   ORDER BY c.fecha_hora, c.id_mensaje;
END //
DELIMITER ;
