-- The database the program reads, in MariaDB's dialect (the program speaks to it through the SQL Server
-- stand-in, stubs/SqlServer). scripts/servicios.sh loads every db/*.sql in name order into database escolar.
--
-- Conventions for procedures (the stand-in calls them for the program's SqlCommand/StoredProcedure calls):
--   * Parameters by name: the client's @clave_unica binds to the procedure parameter clave_unica (any case);
--     a parameter the client does not send is NULL; one the procedure lacks is an error (8145).
--   * OUTPUT parameters are OUT or INOUT parameters of the same name.
--   * Return value (ReturnValue parameter / RETURN n): the procedure does  SET @RETURN_VALUE = n;
--     the stand-in sets it to 0 before each call.
--   * Table-valued parameter @p: the procedure reads TEMPORARY TABLE p (created and filled before the call,
--     dropped after). Its columns are named like the columns of an ordinary, empty table <procedure>_<p>
--     (else <p>) that the db file creates to stand for the table type, in the order the client's DataTable
--     has them; without such a table they are c1, c2, ... The parameter is not declared on the procedure.
--   * Errors: SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '...' reaches the client as SqlException number
--     50000 (or the MYSQL_ERRNO given). Duplicate key: 2627; foreign key: 547.
--   * Types: DECIMAL(p,s) where SQL Server has numeric/decimal; TINYINT(1) or BIT for bit; TINYINT UNSIGNED
--     for tinyint; DATETIME for datetime/smalldatetime; VARCHAR/TEXT for char/varchar/nvarchar; BLOB for image.
--     Computed BIGINT (COUNT(*)) comes back as int, LAST_INSERT_ID() as numeric like SCOPE_IDENTITY().
--   * Inside a body a parameter shadows a column of the same name: qualify columns (c.clave_unica).
--   * Write bodies in plain MariaDB (the file is loaded with the server's default sql_mode); tables with
--     CREATE TABLE IF NOT EXISTS, procedures with CREATE OR REPLACE PROCEDURE between DELIMITER lines.

-- 011 MuestraInfoTitulacion: a graduate's degree data and examiners.

CREATE TABLE IF NOT EXISTS TipoTitulacionTesis (
  id_tipo_titulacion_tesis INT NOT NULL PRIMARY KEY,
  descripcion_titulacion VARCHAR(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS AlumnosTitulados (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_grado CHAR(1) NOT NULL,
  clave_carrera CHAR(3) NOT NULL,
  numero_oportunidad SMALLINT NOT NULL,
  fecha_examen DATETIME NULL,
  numero_acta VARCHAR(20) NULL,
  numero_libro VARCHAR(20) NULL,
  id_tipo_titulacion_tesis INT NULL,
  PRIMARY KEY (clave_unica, clave_carrera, numero_oportunidad)
);

CREATE TABLE IF NOT EXISTS SinodalAlumnosTitulados (
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_carrera CHAR(3) NOT NULL,
  numero_oportunidad SMALLINT NOT NULL,
  rpe_profesor DECIMAL(5,0) NOT NULL,
  PRIMARY KEY (clave_unica, clave_carrera, numero_oportunidad, rpe_profesor)
);

-- 008 SqlHelper (the program's generic query helper): captured grades, loaded in bulk and queried.
CREATE TABLE IF NOT EXISTS CapturaCalificaciones (
  id_captura INT AUTO_INCREMENT PRIMARY KEY,
  clave_unica DECIMAL(7,0) NOT NULL,
  clave_materia DECIMAL(5,0) NOT NULL,
  calificacion DECIMAL(4,1) NULL,
  fecha_captura DATETIME NULL
);

-- Stands for the table type of Inserta_CapturaCalificaciones's @param.
CREATE TABLE IF NOT EXISTS Inserta_CapturaCalificaciones_param (
  clave_unica DECIMAL(7,0),
  clave_materia DECIMAL(5,0),
  calificacion DECIMAL(4,1)
);

DELIMITER //
-- Table 0: a student's captured grades; table 1: how many and their average.
CREATE OR REPLACE PROCEDURE Consulta_CapturaCalificaciones(IN clave_unica DECIMAL(7,0))
BEGIN
  SELECT c.clave_materia, c.calificacion, c.fecha_captura FROM CapturaCalificaciones c
  WHERE c.clave_unica = clave_unica ORDER BY c.clave_materia;
  SELECT COUNT(*) AS total, AVG(c.calificacion) AS promedio FROM CapturaCalificaciones c WHERE c.clave_unica = clave_unica;
END //

-- @total OUTPUT: how many grades a student has; returns 1 when there is any, else 0.
CREATE OR REPLACE PROCEDURE Cuenta_CapturaCalificaciones(IN clave_unica DECIMAL(7,0), OUT total INT)
BEGIN
  SELECT COUNT(*) INTO total FROM CapturaCalificaciones c WHERE c.clave_unica = clave_unica;
  SET @RETURN_VALUE = IF(total > 0, 1, 0);
END //

-- @param (table-valued: clave_unica, clave_materia, calificacion): inserts its rows; returns how many.
CREATE OR REPLACE PROCEDURE Inserta_CapturaCalificaciones(IN fecha_captura DATETIME)
BEGIN
  INSERT INTO CapturaCalificaciones (clave_unica, clave_materia, calificacion, fecha_captura)
  SELECT p.clave_unica, p.clave_materia, p.calificacion, fecha_captura FROM param p;
  SELECT ROW_COUNT() AS insertadas;
END //
DELIMITER ;
