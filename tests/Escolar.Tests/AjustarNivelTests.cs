using System;
using System.Data;
using Ajustar_Nivel;
using Xunit;

namespace Escolar.Tests
{
    // Ajustar_Nivel.CAjustarNivel: levels of one plan edition mapped onto another, by shared subjects or
    // else by the place in each edition's "start-end" range.
    public class AjustarNivelTests
    {
        static readonly DataTable Planes = Tabla(new[] { "clave_plan_estudios", "orden_niveles" }, new object[] { 2020m, "1-9" }, new object[] { 2015m, "2-8" }, new object[] { 2010m, "1-9" });
        // Subjects 101 and 102 are level 1 of 2020 and levels 2 and 3 of 2015; 2010 has none listed.
        static readonly DataTable Materias = Tabla(new[] { "clave_plan_estudios", "clave_materia", "nivel" },
            new object[] { 2020m, 101m, 1 }, new object[] { 2020m, 102m, 1 }, new object[] { 2020m, 103m, 2 },
            new object[] { 2015m, 101m, 2 }, new object[] { 2015m, 102m, 3 });

        static DataTable Tabla(string[] columnas, params object[][] filas)
        {
            var t = new DataTable();
            foreach (var c in columnas) t.Columns.Add(c);
            foreach (var f in filas) t.Rows.Add(f);
            return t;
        }

        [Fact]
        public void Regresa_Nivel_Ajustado_lleva_un_nivel_del_plan_nuevo_a_uno_anterior()
        {
            var a = new CAjustarNivel();
            Assert.Equal(2, a.Regresa_Nivel_Ajustado(2015, 0, 1, Materias, Planes, 2015));   // por materias comunes
            Assert.Equal(4, a.Regresa_Nivel_Ajustado(2015, 0, 3, Materias, Planes, 2015));   // por rango: 3 de 1-9 es 4 de 2-8
            Assert.Equal(8, a.Regresa_Nivel_Ajustado(2015, 0, 9, Materias, Planes, 2015));   // sin pasar del último
            Assert.Equal(5, a.Regresa_Nivel_Ajustado(2020, -1, 5, Materias, Planes, 2020));  // el plan nuevo mismo
            Assert.Throws<InvalidOperationException>(() => a.Regresa_Nivel_Ajustado(2015, 0, 1, Materias, Planes, 2005));
        }

        [Fact]
        public void Ajusta_Nivel_Inicial_Actual_da_donde_empieza_en_el_plan_el_alumno_del_anterior()
        {
            var a = new CAjustarNivel();
            Assert.Equal(1, a.Ajusta_Nivel_Inicial_Actual(2020, Materias, Planes));   // nivel 2 de 2015 (materia 101) es nivel 1 de 2020
            Assert.Equal(2, a.Ajusta_Nivel_Inicial_Actual(2015, Materias, Planes));   // nivel 1 de 2010 es el inicio de 2015
            Assert.Equal(1, a.Ajusta_Nivel_Inicial_Actual(2010, Materias, Planes));   // sin plan anterior
        }
    }
}
