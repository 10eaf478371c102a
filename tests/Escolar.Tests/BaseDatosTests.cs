/*
 * Exercises ConsultorSQL's Ejecutar with text and procedure commands, and its BulkInsert with and
 * without a column map. It also covers raw SqlCommand calls to procedures that take a table
 * parameter, an output parameter and a return value. Finally, it runs the titulation form's load
 * handlers by reflection. Each test and each Theory case uses its own student key from 9000001
 * upward, so the tests clear only their own rows and can run again on the same database.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using MuestraInfoTitulacion;
using SqlHelper;
using Xunit;

namespace Escolar.Tests
{
    // 008's ConsultorSQL and 011's form against the database (db/000_base.sql) through the SQL Server
    // stand-in that scripts/servicios.sh starts. Each test deletes and inserts its own rows.
    public class BaseDatosTests
    {
        static readonly string C = Bd.Cadena;
        const Enumeradores.TipoResultado Tabla = Enumeradores.TipoResultado.DataTable;

        static Dictionary<string, object> P(decimal alumno) => new Dictionary<string, object> { { "@u", alumno } };

        /// <summary>
        /// Borra runs first in each grades test, so a run after a failed one still counts only the
        /// rows it inserts.
        /// </summary>
        static void Borra(ConsultorSQL c, decimal alumno) =>
            c.Ejecutar("DELETE FROM CapturaCalificaciones WHERE clave_unica = @u", false, Enumeradores.TipoResultado.NonQuery, P(alumno));

        [Fact]
        public void Ejecutar_texto_con_parametros_procedimiento_con_dos_tablas_y_filas_afectadas()
        {
            var c = new ConsultorSQL(C);
            Borra(c, 9000001);
            // NonQuery returns the affected-row count, here one INSERT with two VALUES tuples,
            // giving 2. The second argument is false for SQL text and true only where a procedure
            // name is passed.
            int insertadas = (int)c.Ejecutar("INSERT INTO CapturaCalificaciones (clave_unica, clave_materia, calificacion, fecha_captura) " +
                "VALUES (@u, 101, 9.5, @f), (@u, 102, 7.0, @f)", false, Enumeradores.TipoResultado.NonQuery,
                new Dictionary<string, object> { { "@u", 9000001m }, { "@f", new DateTime(2024, 1, 15) } });
            Assert.Equal(2, insertadas);

            var dt = (DataTable)c.Ejecutar("SELECT clave_materia, calificacion, fecha_captura FROM CapturaCalificaciones WHERE clave_unica = @u ORDER BY clave_materia", false, Tabla, P(9000001));
            Assert.Equal(new[] { 101m, 102m }, dt.AsEnumerable().Select(r => r.Field<decimal>("clave_materia")));
            Assert.Equal(9.5m, dt.Rows[0].Field<decimal>("calificacion"));
            Assert.Equal(new DateTime(2024, 1, 15), dt.Rows[0].Field<DateTime>("fecha_captura"));

            // The procedure returns two result sets, so a DataSet is requested. The second set
            // holds one summary row: total 2 and promedio (9.5 + 7.0) / 2 = 8.25.
            var ds = (DataSet)c.Ejecutar("Consulta_CapturaCalificaciones", true, Enumeradores.TipoResultado.DataSet,
                new Dictionary<string, object> { { "@clave_unica", 9000001m } });
            Assert.Equal(2, ds.Tables.Count);
            Assert.Equal(2, ds.Tables[0].Rows.Count);
            Assert.Equal(2, ds.Tables[1].Rows[0].Field<int>("total"));
            Assert.Equal(8.25m, ds.Tables[1].Rows[0].Field<decimal>("promedio"));
        }

        [Theory]
        [InlineData(false)]
        [InlineData(true)]
        public void BulkInsert_de_2500_filas_con_y_sin_mapeo(bool conMapeo)
        {
            decimal alumno = conMapeo ? 9000003 : 9000002;
            var c = new ConsultorSQL(C);
            Borra(c, alumno);
            var datos = new DataTable();
            // With a map the source columns have other names (and order); without one they match by name.
            string[] columnas = conMapeo ? new[] { "materia", "alumno", "calif" } : new[] { "clave_materia", "clave_unica", "calificacion" };
            foreach (var n in columnas) datos.Columns.Add(n, typeof(decimal));
            // Row i holds materia i, the student and calif i % 10, in the column order of either
            // name set. clave_materia runs from 0 to 2499, so its sum is 2499 * 2500 / 2 =
            // 3,123,750.
            for (int i = 0; i < 2500; i++) datos.Rows.Add(i, alumno, i % 10);
            var mapeo = conMapeo ? new Dictionary<string, string> { { "materia", "clave_materia" }, { "alumno", "clave_unica" }, { "calif", "calificacion" } } : null;

            Assert.True(c.BulkInsert("CapturaCalificaciones", datos, mapeo));

            var r = ((DataTable)c.Ejecutar("SELECT COUNT(*) AS n, SUM(clave_materia) AS materias FROM CapturaCalificaciones WHERE clave_unica = @u", false, Tabla, P(alumno))).Rows[0];
            Assert.Equal(2500, r.Field<int>("n"));
            Assert.Equal(2499m * 2500 / 2, r.Field<decimal>("materias"));
        }

        [Fact]
        public void Procedimientos_con_tabla_como_parametro_y_con_parametro_de_salida()
        {
            var c = new ConsultorSQL(C);
            Borra(c, 9000004);
            var tabla = new DataTable();
            foreach (var n in new[] { "clave_unica", "clave_materia", "calificacion" }) tabla.Columns.Add(n, typeof(decimal));
            tabla.Rows.Add(9000004m, 201m, 8m);
            tabla.Rows.Add(9000004m, 202m, 6.5m);
            using (var cn = new SqlConnection(C))
            {
                cn.Open();
                var inserta = new SqlCommand("Inserta_CapturaCalificaciones", cn) { CommandType = CommandType.StoredProcedure };
                // The DataTable goes in as the table-valued @param, with columns named like the
                // table's. ExecuteScalar gives the procedure's count of inserted rows, which
                // Convert.ToInt32 accepts whatever numeric type it returns.
                inserta.Parameters.AddWithValue("@param", tabla);
                inserta.Parameters.AddWithValue("@fecha_captura", new DateTime(2024, 2, 1));
                Assert.Equal(2, Convert.ToInt32(inserta.ExecuteScalar()));

                // The name keeps its dbo. prefix, which the translator drops. @total and @retorno
                // are filled only after ExecuteNonQuery completes.
                var cuenta = new SqlCommand("dbo.Cuenta_CapturaCalificaciones", cn) { CommandType = CommandType.StoredProcedure };
                cuenta.Parameters.AddWithValue("@clave_unica", 9000004m);
                var total = cuenta.Parameters.Add("@total", SqlDbType.Int);
                total.Direction = ParameterDirection.Output;
                var retorno = cuenta.Parameters.Add("@retorno", SqlDbType.Int);
                retorno.Direction = ParameterDirection.ReturnValue;
                cuenta.ExecuteNonQuery();
                Assert.Equal(2, total.Value);
                Assert.Equal(1, retorno.Value);
            }
        }

        static void Sql(SqlConnection cn, string sql, params object[] valores)
        {
            var cmd = new SqlCommand(sql, cn);
            for (int i = 0; i < valores.Length; i++) cmd.Parameters.AddWithValue("@p" + i, valores[i]);
            cmd.ExecuteNonQuery();
        }

        /// <summary>
        /// A misspelled field name makes GetField return null, and the call then fails with
        /// NullReferenceException.
        /// </summary>
        static T Campo<T>(object o, string nombre) =>
            (T)o.GetType().GetField(nombre, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(o);

        [Fact]
        public void MuestraInfoTitulacion_muestra_datos_y_sinodales_del_titulado()
        {
            using (var cn = new SqlConnection(C))
            {
                cn.Open();
                // Sinodal rows go before the titulado row they name, and the catalogue rows are
                // cleared before being inserted again.
                Sql(cn, "DELETE FROM SinodalAlumnosTitulados WHERE clave_unica = @p0; DELETE FROM AlumnosTitulados WHERE clave_unica = @p0", 9000011m);
                Sql(cn, "DELETE FROM Carreras WHERE clave_carrera = 'T11'; DELETE FROM Profesores WHERE rpe_profesor = 99011; DELETE FROM TipoTitulacionTesis WHERE id_tipo_titulacion_tesis = 911");
                // Both career names carry extra spaces; the form is expected to trim them and join
                // them with " - ".
                Sql(cn, "INSERT INTO Carreras (clave_carrera, nombrecorto, nombre) VALUES ('T11', @p0, @p1)", " ISC ", "Ingeniería en Sistemas ");
                Sql(cn, "INSERT INTO Profesores (rpe_profesor, abreviatura, nombre, apellido_paterno, apellido_materno) VALUES (99011, @p0, @p1, @p2, @p3)", "Dr.", "Juan", "Pérez", "López");
                Sql(cn, "INSERT INTO TipoTitulacionTesis (id_tipo_titulacion_tesis, descripcion_titulacion) VALUES (911, @p0)", "Tesis");
                Sql(cn, "INSERT INTO AlumnosTitulados (clave_unica, clave_grado, clave_carrera, numero_oportunidad, fecha_examen, numero_acta, numero_libro, id_tipo_titulacion_tesis) " +
                        "VALUES (@p0, 'L', 'T11', 1, @p1, 'A-7', 'L-3', 911)", 9000011m, new DateTime(2023, 6, 15, 10, 0, 0));
                Sql(cn, "INSERT INTO SinodalAlumnosTitulados (clave_unica, clave_carrera, numero_oportunidad, rpe_profesor) VALUES (@p0, 'T11', 1, 99011)", 9000011m);
            }
            // The form is never shown. Its tick handlers are called directly on the test thread
            // with a null sender.
            using (var f = new FormMuestraInforTitulacion(C, "9000011", "T11"))
            {
                // What the load path runs: the first timer loads the options, the second the data.
                var tick = BindingFlags.NonPublic | BindingFlags.Instance;
                typeof(FormMuestraInforTitulacion).GetMethod("timerCARGA_Tick", tick).Invoke(f, new object[] { null, EventArgs.Empty });
                typeof(FormMuestraInforTitulacion).GetMethod("timeSELECCIONA_Tick", tick).Invoke(f, new object[] { null, EventArgs.Empty });

                Assert.Equal("ISC - Ingeniería en Sistemas", Campo<TextBox>(f, "textBoxCARRERA").Text);
                // The exam's date-time appears as day/month/year, with the time dropped.
                Assert.Equal("15/06/2023", Campo<TextBox>(f, "textBoxFECHA_EXAMEN").Text);
                Assert.Equal("A-7", Campo<TextBox>(f, "textBoxNUMERO_ACTA").Text);
                Assert.Equal("Tesis", Campo<TextBox>(f, "textBoxTipoTitulacion").Text);
                var sinodales = Campo<DataGridView>(f, "dataGridViewSINODALES");
                Assert.Equal("99011", sinodales.Rows[0].Cells[0].Value);
                // The first cell holds rpe_profesor as text. The name joins abreviatura, nombre
                // and both surnames with single spaces.
                Assert.Equal("Dr. Juan Pérez López", sinodales.Rows[0].Cells[1].Value);
            }
        }
    }
}
