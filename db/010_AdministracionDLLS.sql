-- 010 AdministracionDLLS: faculties, groups, their users and applications, and the procedures each
-- application runs; the forms build GRANT EXECUTE scripts from them.
CREATE TABLE IF NOT EXISTS XFacultades (
  id_facultad CHAR(3) NOT NULL PRIMARY KEY,
  facultad VARCHAR(100) NOT NULL,
  clave VARCHAR(30) NULL            -- domain prefix of the faculty's logins (clave\usuario)
);

CREATE TABLE IF NOT EXISTS XGrupos (
  id_grupo SMALLINT NOT NULL PRIMARY KEY,
  grupo VARCHAR(50) NOT NULL
);

CREATE TABLE IF NOT EXISTS XAplicaciones (
  id_aplicacion INT NOT NULL PRIMARY KEY,
  aplicacion VARCHAR(100) NOT NULL,
  descripcion VARCHAR(200) NULL
);

CREATE TABLE IF NOT EXISTS XGrupos_x_XAplicacion (
  id_grupo SMALLINT NOT NULL,
  id_aplicacion INT NOT NULL,
  PRIMARY KEY (id_grupo, id_aplicacion)
);

CREATE TABLE IF NOT EXISTS XUsuarios (
  usuario VARCHAR(50) NOT NULL,
  id_grupo SMALLINT NOT NULL,
  id_facultad CHAR(3) NOT NULL,
  PRIMARY KEY (usuario, id_grupo, id_facultad)
);

CREATE TABLE IF NOT EXISTS XProcedimientos (
  id_procedimiento BIGINT NOT NULL PRIMARY KEY,
  prodecimiento VARCHAR(128) NOT NULL,
  id_facultad CHAR(3) NULL,
  usa_parametros BIT NOT NULL DEFAULT 0   -- takes the table type Parametros
);

CREATE TABLE IF NOT EXISTS XProcedimientos_x_XAplicacion (
  id_procedimiento BIGINT NOT NULL,
  id_aplicacion INT NOT NULL,
  PRIMARY KEY (id_procedimiento, id_aplicacion)
);

-- Stands for the table type of XProcedimientos_Regresa's @param: one application key per row.
CREATE TABLE IF NOT EXISTS XProcedimientos_Regresa_param (
  valor1 VARCHAR(100)
);

DELIMITER //
-- The procedures the applications in @param run (id first: the forms read 0 there as none).
CREATE OR REPLACE PROCEDURE XProcedimientos_Regresa()
BEGIN
  SELECT DISTINCT p.id_procedimiento, p.prodecimiento, p.usa_parametros
  FROM XProcedimientos p
  INNER JOIN XProcedimientos_x_XAplicacion pa ON pa.id_procedimiento = p.id_procedimiento
  INNER JOIN XAplicaciones a ON a.id_aplicacion = pa.id_aplicacion
  WHERE a.aplicacion IN (SELECT valor1 FROM param)
  ORDER BY p.prodecimiento;
END //

-- The applications that run one procedure.
CREATE OR REPLACE PROCEDURE XProcedimientos_RegresaxProcedimiento(IN id_procedimiento BIGINT)
BEGIN
  SELECT a.aplicacion, p.usa_parametros
  FROM XProcedimientos p
  INNER JOIN XProcedimientos_x_XAplicacion pa ON pa.id_procedimiento = p.id_procedimiento
  INNER JOIN XAplicaciones a ON a.id_aplicacion = pa.id_aplicacion
  WHERE p.id_procedimiento = id_procedimiento
  ORDER BY a.aplicacion;
END //
DELIMITER ;

-- The stand-in runs every login's statements as MariaDB user escolar: running a generated script needs
-- escolar to grant EXECUTE on this database's procedures (GRANT creates a missing grantee, hence
-- CREATE USER) and to read the routine grants back.
GRANT ALL ON escolar.* TO 'escolar'@'localhost' WITH GRANT OPTION;
GRANT ALL ON escolar.* TO 'escolar'@'127.0.0.1' WITH GRANT OPTION;
GRANT CREATE USER ON *.* TO 'escolar'@'localhost', 'escolar'@'127.0.0.1';
GRANT SELECT ON mysql.procs_priv TO 'escolar'@'localhost', 'escolar'@'127.0.0.1';
