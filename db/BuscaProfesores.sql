-- BuscaProfesores (the professor finder of 014 and 026): professors whose name ("APELLIDOS NOMBRE")
-- holds the words given, in that order.
DELIMITER //
CREATE OR REPLACE PROCEDURE BuscaProfesores(IN nombre VARCHAR(150))
BEGIN
  SELECT p.rpe_profesor,
         CONCAT_WS(' ', p.apellido_paterno, p.apellido_materno, p.nombre) AS nombre,
         IFNULL(p.abreviatura, '') AS abreviatura
    FROM Profesores p
   WHERE CONCAT_WS(' ', p.apellido_paterno, p.apellido_materno, p.nombre) LIKE CONCAT('%', REPLACE(TRIM(nombre), ' ', '%'), '%')
   ORDER BY 2;
END //
DELIMITER ;
