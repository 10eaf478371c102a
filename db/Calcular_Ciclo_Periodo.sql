-- Calcular_Ciclo_Periodo: the school periods. One row per period of a cycle ("2023-2024", "S1"),
-- with its dates, its length in months (6 for S1/S2) and the months it covers, as shown to the user.
CREATE TABLE IF NOT EXISTS CiclosEscolares (
  clave_ciclo_escolar CHAR(9) NOT NULL,
  periodo CHAR(2) NOT NULL,
  PRIMARY KEY (clave_ciclo_escolar, periodo)
);
ALTER TABLE CiclosEscolares ADD COLUMN IF NOT EXISTS fecha_inicio DATETIME;
ALTER TABLE CiclosEscolares ADD COLUMN IF NOT EXISTS fecha_fin DATETIME;
ALTER TABLE CiclosEscolares ADD COLUMN IF NOT EXISTS meses_periodo SMALLINT;
ALTER TABLE CiclosEscolares ADD COLUMN IF NOT EXISTS ciclo_meses VARCHAR(40);
