/*
 * Tests for the Profesores02 menu. Most jobs are checked through Abre with the connection string
 * and any extra arguments. The conversation job is checked by reading back the private members of
 * the form the menu keeps, which shows that its four inputs reach the form unchanged.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Menu_Profesores02;
using Xunit;
using static Escolar.Tests.Herramientas_Abiertas;

namespace Escolar.Tests
{
    [Collection("Herramientas")]
    public class MenuProfesores02Tests
    {
        static readonly string C = Bd.Cadena;

        /// <summary>
        /// Two rows open the same EnvioCorreos_ProfFaltanCalifs form and differ only in the mode
        /// text, FaltanCalificaciones or ListasDeAsistencia. The expected extra arguments also
        /// cover empty strings, as for Autoridades and CuerposAcademicos.
        /// </summary>
        [Theory]
        [InlineData("HistorialDeHoras_PorPeriodoPromediosYActividades", typeof(Profesores_HistorialHoras.FormProfesores_HistorialHoras))]
        [InlineData("HistorialDeHoras_MateriasPredominantesQueImparte", typeof(MateriasMasImpartidasxProfesor.FormMateriasMasImpartidasxProfesor))]
        [InlineData("HistorialDeMateriasPorProfesor", typeof(Materias_VecesImpartidasxProfesor.FormListadoProfesores))]
        [InlineData("CuerposAcademicos", typeof(CuerposAcademicos.FormCuerposAcademicos), "E", "")]
        [InlineData("CargarArchivoConJustificacionesSIIA", typeof(JustificacioneSIIArchivo_ActualizaBD.FormJustificacionesSIIA))]
        [InlineData("ActualizacionDeClaveSIIADeActividades", typeof(ActualizaDesdeArchivoClaveSIIA.FormActualizaClaveSIIA))]
        [InlineData("EnviarCorreoAProfesores_ConCalificacionesPendientes", typeof(EnvioCorreos_ProfFaltanCalifs.FormEnvio), "FaltanCalificaciones")]
        [InlineData("EnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos", typeof(EnvioCorreos_ProfFaltanCalifs.FormEnvio), "ListasDeAsistencia")]
        [InlineData("EnviaCorreosProfesores_CopiaParaVarios", typeof(EnviarCorreo_CopiaParaVarios.FormEnvio), "Profesores")]
        [InlineData("Autoridades", typeof(Autoridades.FormAutoridades), "")]
        public void Cada_trabajo_abre_su_herramienta(string trabajo, Type herramienta, params object[] mas)
        {
            // The menu is built as a supervisor, so no group rewriting is involved in these cases.
            Abre(herramienta, Trabajo(new Profesores02(C, "015", "SupervisoresEscolarVisual ", "usr1"), trabajo), new object[] { C }.Concat(mas).ToArray());
        }

        // "Preguntas" opens part 014's conversations for the period and authorities given.
        [Fact]
        public void Preguntas_abre_las_conversaciones_de_la_parte_014()
        {
            var menu = new Profesores02(C, "015", "SupervisoresEscolarVisual ", "usr1");
            // The cycle, period, authorities and names are arbitrary test values; what is checked
            // is that they are passed through without change.
            menu.Preguntas("2094-2095", "S1", "13", "COORDINACION:DI");
            using (var f = Assert.IsType<ConversacionProfesores.FormConversacionProfesores>(Privados.Campo(menu, "_FormConversacionProfesores")))
            {
                // The expected values line up one to one with the member names read below, so C
                // must be in CADENA_CONEXION and "13" in AUTORIDADES.
                Assert.Equal(new object[] { C, "2094-2095", "S1", "13", "COORDINACION:DI" },
                    new[] { "CADENA_CONEXION", "CLAVE_CICLO_ESCOLAR", "PERIODO", "AUTORIDADES", "NOMBRES_AUTORIDADES" }.Select(c => Privados.Campo(f, c)).ToArray());
                Assert.True(f.Visible);
            }
        }
    }
}
