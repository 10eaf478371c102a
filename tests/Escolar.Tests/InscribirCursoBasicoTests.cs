/*
 * Seeds a fixed set of subjects, students, groups and package rows for one test cycle, then drives
 * FInscribir's package enrolment and reads back what it wrote. xUnit runs the constructor before
 * each test, and it deletes the cycle's rows and reinserts them, so every test starts from the
 * same capacities. Bd runs parameterized SQL on a fresh connection per call. Avisos closes any
 * message box the code under test raises and keeps its text, so a test can assert on the warning
 * without a user present.
 */
using System;
using System.Configuration;
using System.Data.SqlClient;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Inscribir_Curso_Basico;
using Xunit;

namespace Escolar.Tests
{
    // 002 FInscribir against the SQL Server stand-in: student 9000201 has package 1 (subjects 90201 and
    // 90202, the first group of 90201 full); 9000202 has package 2 (90203, whose only group is full);
    // 9000203 has no package.
    public class InscribirCursoBasicoTests
    {
        /// <summary>
        /// The cycle key scopes the deletes and inserts for groups, packages and enrolments, so the
        /// setup touches only this test's rows there.
        /// </summary>
        const string Ciclo = "2099-2100", Periodo = "S1", Carrera = "902";

        public InscribirCursoBasicoTests()
        {
            // Old rows are removed before inserting, so a rerun or an earlier failed test leaves
            // no duplicates or altered counts behind.
            Bd.Ejecuta("DELETE FROM Inscripciones WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM Grupos WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM PaquetesGrupos WHERE clave_ciclo_escolar = @p0", Ciclo);
            Bd.Ejecuta("DELETE FROM AlumnosCarreras WHERE clave_unica IN (9000201, 9000202, 9000203)");
            Bd.Ejecuta("DELETE FROM Materias WHERE clave_materia IN (90201, 90202, 90203)");
            Bd.Ejecuta("INSERT INTO Materias (clave_materia, nombre) VALUES (90201, 'ALGEBRA'), (90202, 'QUIMICA'), (90203, 'DIBUJO')");
            Bd.Ejecuta("INSERT INTO AlumnosCarreras (clave_unica, clave_carrera, activo, no_paquete, no_taller) VALUES " +
                       "(9000201, @p0, '1', 1, NULL), (9000202, @p0, '1', 2, NULL), (9000203, @p0, '1', NULL, NULL)", Carrera);
            // Each tuple is (subject, group, capacity, enrolled). Group 001 of 90201 is 1 of 1 and
            // group 001 of 90203 is 2 of 2, so both are full, while the 30-seat groups are empty.
            foreach (var g in new[] { (90201, "001", 1, 1), (90201, "002", 30, 0), (90202, "001", 30, 0), (90203, "001", 2, 2) })
                Bd.Ejecuta("INSERT INTO Grupos (clave_ciclo_escolar, periodo, clave_materia, clave_grupo, rpe_profesor, cupo, inscritos) " +
                           "VALUES (@p0, @p1, @p2, @p3, 90200, @p4, @p5)", Ciclo, Periodo, g.Item1, g.Item2, g.Item3, g.Item4);
            // Package "1" offers both groups of 90201 and the only group of 90202; package "2"
            // offers only the full group of 90203.
            foreach (var p in new[] { ("1", 90201, "001"), ("1", 90201, "002"), ("1", 90202, "001"), ("2", 90203, "001") })
                Bd.Ejecuta("INSERT INTO PaquetesGrupos (clave_ciclo_escolar, periodo, clave_carrera, clave_plan_estudios, clave_paquete, clave_materia, clave_grupo, tipo, nivel) " +
                           "VALUES (@p0, @p1, @p2, 2099, @p3, @p4, @p5, 'MATERIA', 1)", Ciclo, Periodo, Carrera, p.Item1, p.Item2, p.Item3);
        }

        /// <summary>
        /// Every form gets the test's connection string, cycle, period and career, so only the
        /// student key varies between cases.
        /// </summary>
        static FInscribir Forma(string clave_unica) => new FInscribir(clave_unica, 2099, Ciclo, Periodo, 2099, Bd.Cadena, Carrera, "", "PRUEBA");

        /// <summary>
        /// Gives "subject/group" pairs in subject order, separated by spaces, or "" when the
        /// student has no enrolment in the cycle.
        /// </summary>
        static string Grupos(string clave_unica) =>
            string.Join(" ", Bd.Lista("SELECT clave_materia, clave_grupo FROM Inscripciones WHERE clave_unica = @p0 AND clave_ciclo_escolar = @p1 ORDER BY clave_materia", clave_unica, Ciclo));

        [Fact]
        public void Inscribir_inscribe_cada_materia_del_paquete_en_el_primer_grupo_con_cupo()
        {
            using (var f = Forma("9000201"))
            {
                f.Show();
                // The button is found among nested controls and clicked inside Avisos.Durante, so
                // a null result means no message box appeared during the enrolment.
                string aviso = Avisos.Durante(() => ((Button)f.Controls.Find("b_inscribir", true)[0]).PerformClick());
                Assert.Null(aviso);
            }
            // Group 001 of 90201 is full at 1 of 1, so the student lands in 002; 90202 only has
            // 001.
            Assert.Equal("90201/002 90202/001", Grupos("9000201"));
            // The chosen group's enrolled count goes from 0 to 1.
            Assert.Equal("1", Bd.Lista("SELECT inscritos FROM Grupos WHERE clave_ciclo_escolar = @p0 AND clave_materia = 90201 AND clave_grupo = '002'", Ciclo).Single());
        }

        [Fact]
        public void No_inscribe_una_materia_sin_grupo_libre_ni_a_un_alumno_sin_paquete()
        {
            // Starting at true makes the assertion below prove that the call itself returned
            // false.
            bool inscrito = true;
            string aviso = Avisos.Durante(() => inscrito = Forma("9000202").Inscribir_Curso_Basico());
            Assert.False(inscrito);
            Assert.Equal("No se pudieron inscribir las siguientes materias:\r\nDIBUJO - El grupo 001 no tiene cupo.", aviso);
            // Nothing is written when the only offered group is full.
            Assert.Equal("", Grupos("9000202"));

            // 9000203 was inserted with no_paquete NULL, which produces the missing-package
            // message.
            aviso = Avisos.Durante(() => inscrito = Forma("9000203").Inscribir_Curso_Basico());
            Assert.False(inscrito);
            Assert.Equal("No es posible inscribir las materias, falta asignarle un 'no. de paquete'", aviso);
        }
    }

    // Rows the tests put in and read back, through the stand-in; values go in as @p0, @p1, ...
    static class Bd
    {
        // The SQL Server stand-in, as the test project's App.config names it.
        public static readonly string Cadena = ConfigurationManager.ConnectionStrings["escolar"].ConnectionString;

        static SqlCommand Comando(SqlConnection cn, string sql, object[] valores)
        {
            var cmd = new SqlCommand(sql, cn);
            for (int i = 0; i < valores.Length; i++) cmd.Parameters.AddWithValue("@p" + i, valores[i]);
            return cmd;
        }

        public static void Ejecuta(string sql, params object[] valores)
        {
            // Each call opens and disposes its own connection, so no connection is shared between
            // statements.
            using (var cn = new SqlConnection(Bd.Cadena))
            {
                cn.Open();
                Comando(cn, sql, valores).ExecuteNonQuery();
            }
        }

        // Each row as its columns joined with "/".
        public static string[] Lista(string sql, params object[] valores)
        {
            using (var cn = new SqlConnection(Bd.Cadena))
            {
                cn.Open();
                using (var r = Comando(cn, sql, valores).ExecuteReader())
                {
                    var filas = new System.Collections.Generic.List<string>();
                    while (r.Read()) filas.Add(string.Join("/", Enumerable.Range(0, r.FieldCount).Select(i => r[i].ToString())));
                    return filas.ToArray();
                }
            }
        }
    }

    // Closes the message boxes a job shows and gives the text of the last one (null when none was shown).
    static class Avisos
    {
        public static string Durante(Action trabajo)
        {
            string texto = null;
            // A Windows Forms timer ticks on the UI thread and keeps firing while a modal message
            // box runs its own message loop. That lets the tick close the box and return control
            // to trabajo.
            var t = new Timer { Interval = 50 };
            t.Tick += (s, e) =>
            {
                // The list is copied before closing, since closing a form changes
                // Application.OpenForms.
                foreach (var f in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
                {
                    // The message text is read from a private field by reflection, falling back to
                    // the window caption when that field is absent. Each box overwrites texto, so
                    // the last one wins.
                    texto = (string)f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance)?.GetValue(f) ?? f.Text;
                    f.Close();
                }
            };
            t.Start();
            try { trabajo(); }
            finally { t.Stop(); t.Dispose(); }
            return texto;
        }
    }
}
