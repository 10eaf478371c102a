/*
 * Tests for the Profesores01 menu. The constructor and Dispose run around every test, because
 * xUnit makes a new instance for each one, and they keep a single Facultad row for dependency 015.
 * The print jobs and the attendance lists are checked through the private fields where the menu
 * keeps their forms, using the connection string and group each form stored. These checks show
 * that AdministradoresDocentes reaches the tools as SupervisoresEscolarVisual.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Menu_Profesores01;
using Xunit;
using static Escolar.Tests.Herramientas_Abiertas;

namespace Escolar.Tests
{
    // The prints and the attendance lists are parts 004, 032, 006 and 026. The prints check the user's directory
    // groups on Load and close for others: root is a supervisor in the directory stand-in's users file.
    [Collection("Herramientas")]
    public class MenuProfesores01Tests : IDisposable
    {
        static readonly string C = Bd.Cadena;

        // 004's Load reads the faculty from Facultad (its first row).
        public MenuProfesores01Tests()
        {
            // Deleting first means a run that stopped before Dispose cannot leave a second row
            // that Load might read first.
            Bd.Ejecuta("DELETE FROM Facultad WHERE id_dependencia = '015'");
            Bd.Ejecuta("INSERT INTO Facultad (id_dependencia, facultad) VALUES ('015', 'FACULTAD 015')");
        }

        public void Dispose() => Bd.Ejecuta("DELETE FROM Facultad WHERE id_dependencia = '015'");
        // AdministradoresDocentes is read as SupervisoresEscolarVisual.
        const string G = "AdministradoresDocentes Profesores ";
        /// <summary>
        /// gS is what G becomes once AdministradoresDocentes is rewritten, and it is the group the
        /// Datos capture expects.
        /// </summary>
        const string gS = "SupervisoresEscolarVisual Profesores ";

        /// <summary>
        /// Only Datos receives the group and user. The listings and the appointment proposals get
        /// the connection string alone.
        /// </summary>
        [Theory]
        [InlineData("Datos", typeof(Capturas_Profesores.FormSIAA_Profesores), gS, "usr1")]
        [InlineData("ListadosDeProfesores", typeof(ListadosDeProfesores.FormListadosDeProfesores))]
        [InlineData("PropuestasDeNombramiento", typeof(HojasDePropuesta.FormHojasPropuesta))]
        public void Cada_trabajo_abre_su_herramienta(string trabajo, Type herramienta, params object[] mas)
        {
            Abre(herramienta, Trabajo(new Profesores01(C, "015", G, "usr1"), trabajo), new object[] { C }.Concat(mas).ToArray());
        }

        /// <summary>
        /// Each row gives the job, the private menu field that keeps its form, and the type
        /// expected. IsAssignableFrom accepts the form as long as it is that type or derives from
        /// it.
        /// </summary>
        [Theory]
        [InlineData("Impresion_Horario", "FormImpresionNombramiento", typeof(ImprimeMapaDeHorarioDelProfesor.FormImprimeHorarioProfesor))]
        [InlineData("Impresion_HorarioADetalle", "FormImpresionNombramientoTabla", typeof(ImprimeDetalleNombramientoProfesor.FormDetalleNombramientoProfesor))]
        [InlineData("Impresion_CompletoAmbasCaras", "FormImpresionNombramientoAmbos", typeof(HorarioCompletoProfesor.FormHorarioCompleto))]
        public void Las_impresiones_abren_las_partes_004_032_y_006(string trabajo, string campo, Type parte)
        {
            var menu = new Profesores01(C, "015", G, "usr1");
            // Trabajo returns the action, which is invoked here directly because the form is then
            // read from the menu and not caught by Abre.
            Trabajo(menu, trabajo)();
            using (var f = (Form)Privados.Campo(menu, campo))
            {
                Assert.IsAssignableFrom(parte, f);
                Assert.Equal(C, Privados.Campo(f, "CADENA_CONEXION"));
                // Visible after the call means Load did not close the form.
                Assert.True(f.Visible);
            }
        }

        /// <summary>
        /// The group is stored upper-cased and without its trailing space: G becomes
        /// "SUPERVISORESESCOLARVISUAL PROFESORES", and "ControlAsistencias " becomes
        /// "CONTROLASISTENCIAS".
        /// </summary>
        [Theory]
        [InlineData(G, "SUPERVISORESESCOLARVISUAL PROFESORES")]
        [InlineData("ControlAsistencias ", "CONTROLASISTENCIAS")]
        public void Listas_de_asistencia_abren_la_parte_026_con_administradores_como_supervisores(string grupo, string visto)
        {
            var menu = new Profesores01(C, "015", grupo, "usr1");
            menu.ListasDeAsistencias();
            using (var f = Assert.IsType<ListasAsistenciaProfesores.FormListasAsistenciaProfesores>(Privados.Campo(menu, "_FormListasAsistenciaProfesores")))
            {
                Assert.Equal(C, Privados.Campo(f, "CADENA_CONEXION"));
                // A group with no administrator name, such as ControlAsistencias, is only
                // upper-cased and trimmed; nothing in it is replaced.
                Assert.Equal(visto, Privados.Campo(f, "GRUPO_USUARIO"));
                Assert.True(f.Visible);
            }
        }
    }
}
