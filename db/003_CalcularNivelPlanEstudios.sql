-- 003_CalcularNivelPlanEstudios: the plans query (PlanesEstudios left join Carreras) and the start
-- date of a period (RetornaDetallesPeriodos, from the CiclosEscolares table of Calcular_Ciclo_Periodo).
CREATE TABLE IF NOT EXISTS Carreras (
  clave_carrera CHAR(3) NOT NULL PRIMARY KEY,
  nombrecorto VARCHAR(30) NOT NULL,
  nombre VARCHAR(150) NOT NULL
);
ALTER TABLE Carreras ADD COLUMN IF NOT EXISTS clave_grado CHAR(1);

CREATE TABLE IF NOT EXISTS PlanesEstudios (
  clave_carrera CHAR(3) NOT NULL,
  clave_plan_estudios DECIMAL(4,0) NOT NULL,
  area_especializacion DECIMAL(3,0) NOT NULL DEFAULT 0,
  PRIMARY KEY (clave_carrera, clave_plan_estudios, area_especializacion)
);
ALTER TABLE PlanesEstudios ADD COLUMN IF NOT EXISTS total_periodos DECIMAL(2,0);
ALTER TABLE PlanesEstudios ADD COLUMN IF NOT EXISTS periodo_lectivo CHAR(1);
ALTER TABLE PlanesEstudios ADD COLUMN IF NOT EXISTS orden_niveles VARCHAR(10);

CREATE TABLE IF NOT EXISTS CiclosEscolares (
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  PRIMARY KEY (clave_ciclo_escolar, periodo)
);
ALTER TABLE CiclosEscolares ADD COLUMN IF NOT EXISTS fecha_inicio DATETIME;
ALTER TABLE CiclosEscolares ADD COLUMN IF NOT EXISTS fecha_fin DATETIME;

DELIMITER //
CREATE OR REPLACE PROCEDURE RetornaDetallesPeriodos(IN ciclo VARCHAR(9), IN periodo VARCHAR(2))
BEGIN
  SELECT c.clave_ciclo_escolar, c.periodo, c.fecha_inicio AS FechaInicio, c.fecha_fin AS FechaFin
    FROM CiclosEscolares c
   WHERE c.clave_ciclo_escolar = ciclo AND c.periodo = periodo;
END //
DELIMITER ;
