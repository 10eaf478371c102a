-- 003_CalcularNivelPlanEstudios: the plans query (PlanesEstudios left join Carreras) and the start
-- date of a period (RetornaDetallesPeriodos, from CiclosEscolares). Tables: 000_tablas.sql.

DELIMITER //
CREATE OR REPLACE PROCEDURE RetornaDetallesPeriodos(IN ciclo VARCHAR(9), IN periodo VARCHAR(2))
BEGIN
  SELECT c.clave_ciclo_escolar, c.periodo, c.fecha_inicio AS FechaInicio, c.fecha_fin AS FechaFin
    FROM CiclosEscolares c
   WHERE c.clave_ciclo_escolar = ciclo AND c.periodo = periodo;
END //
DELIMITER ;
