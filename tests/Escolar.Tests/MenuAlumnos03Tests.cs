/*
 * Tests that each job of the Alumnos03 menu opens the right tool with the right arguments. Most
 * cases go through the shared helpers Trabajo, Abre and Nuevas, with the connection string always
 * passed as the first expected argument. The Tutorias theory shows how the group string picks the
 * tutoring type. The PRONABE test seeds CiclosEscolares rows built from today's date, which
 * Dispose then deletes. While the menu is blocked on its notice, a WinForms timer answers that
 * notice.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Menu_Alumnos03;
using Xunit;
using static Escolar.Tests.Herramientas_Abiertas;

namespace Escolar.Tests
{
    /// <summary>
    /// Classes in the same xUnit collection never run in parallel, so menus that open forms and
    /// share database rows don't interfere with each other.
    /// </summary>
    [Collection("Herramientas")]
    public class MenuAlumnos03Tests : IDisposable
    {
        /// <summary>
        /// The one connection string used by every menu in this class, and the value each tool is
        /// expected to get as its first argument.
        /// </summary>
        static readonly string C = Bd.Cadena;

        // The periods Datos_PRONABE makes from today's date would be every other test's current period.
        public void Dispose()
        {
            // xUnit builds a new instance for each test and disposes it afterwards, so this
            // cleanup also runs after tests that inserted nothing; deleting absent rows is
            // harmless.
            int y = DateTime.Today.Year;
            // If today falls in 2025, this removes 2024-2025 S1 and S2 and 2025-2026 S1, the same
            // three rows the PRONABE test inserts.
            Bd.Ejecuta("DELETE FROM CiclosEscolares WHERE (clave_ciclo_escolar = @p0 AND periodo IN ('S1', 'S2')) OR (clave_ciclo_escolar = @p1 AND periodo = 'S1')",
                $"{y - 1}-{y}", $"{y}-{y + 1}");
        }

        /// <summary>
        /// Each row gives a menu job and the tool type it should open; any values after the type
        /// are the arguments expected after the connection string. For example, SS_Est_Porcentajes
        /// expects { C, "P" }, and SS_Enc_EncuestaDeSatisfaccion expects { C, 2 }, where 2 is an
        /// int and not a string.
        /// </summary>
        [Theory]
        [InlineData("SS_CondicionesParaCursar", typeof(CapturasSS.FormCondicionesParaCursar))]
        [InlineData("SS_CapturaDeHistorialDePlazasAsignadas", typeof(CapturasSS.FormAlumosServicioSocial), "SupervisoresEscolarVisual")]
        [InlineData("SS_ReporteDePlazas", typeof(CapturasSS.FormReportePlazas))]
        [InlineData("SS_ReportesDeAlumnos", typeof(CapturasSS.FormImpresionReportes), "S")]
        [InlineData("SS_Est_AsignacionesYLiberaciones", typeof(CapturasSS.FormEstadisticasBasicas_AsigLiber), "A")]
        [InlineData("SS_Est_Porcentajes", typeof(CapturasSS.FormEstadisticasBasicas_AsigLiber), "P")]
        [InlineData("SS_Est_EncuestaDeCalidad", typeof(CapturasSS.FormEstadisticasEncuestas), 1)]
        [InlineData("SS_Enc_EncuestaDeSatisfaccion", typeof(CapturasSS.FormEstadisticasEncuestas), 2)]
        [InlineData("Exportar_Reingreso", typeof(Exportar_Reingreso.FExportar), "015")]
        [InlineData("CorreoDeLaUniversidad_SolicitudDeReactivacion", typeof(SolicitudesCorreo_Revision.FormSolicitudesCorreo_Revision))]
        [InlineData("CorreoDeLaUniversidad_ActualizacionDeCorreos", typeof(ActualizaCorreosPorArchivo.FormActualizaCorreos))]
        [InlineData("RevisaKardex", typeof(VerificarKardex.FormPorBloques), "usr1")]
        [InlineData("SeguroFacultativo", typeof(AlumnosSeguroFacultativo.FormSeguroFacultativo))]
        [InlineData("AvisosPortalWeb", typeof(CargarAvisosPortalAlumnos.FormAvisosPortalWeb))]
        public void Cada_trabajo_abre_su_herramienta(string trabajo, Type herramienta, params object[] mas)
        {
            // The group string keeps its trailing space as the menu receives it. Trabajo supplies
            // the action named by the row, and Abre runs it against the tool type and the argument
            // list { C, ...mas }.
            Abre(herramienta, Trabajo(new Alumnos03(C, "015", "SupervisoresEscolarVisual CoordinacionTutoria ", "usr1"), trabajo), new object[] { C }.Concat(mas).ToArray());
        }

        [Fact]
        public void Captura_de_plazas_abre_la_busqueda_sin_datos_previos()
        {
            // Assert.Single fails if the action opens no form or more than one.
            var f = Assert.Single(Nuevas(new Alumnos03(C, "015", "SupervisoresEscolarVisual ", "usr1").SS_CapturaPlazas));
            Assert.IsType<CapturasSS.FormBuscaTIDP>(f);
            // The search receives 13 arguments: these first nine, a CicloEscolar object at index
            // 9, then three empty strings. The "0" in position 5 is the only non-empty
            // placeholder.
            Assert.Equal(new object[] { C, "", "", "", "", "0", "", "", "" }, f.Argumentos.Take(9).ToArray());
            Assert.IsType<Calcular_Ciclo_Periodo.CicloEscolar>(f.Argumentos[9]);
            Assert.Equal(new object[] { "", "", "" }, f.Argumentos.Skip(10).ToArray());
        }

        /// <summary>
        /// The group text picks the tutoring type. Psicologia wins over the supervisor group and
        /// matches regardless of case (PSICOLOGIA still gives Psicologia).
        /// SupervisoresEscolarVisual gives CoordinacionTutoria only with that exact casing, since
        /// the lowercase form falls through to SupervisoresTutoria, as any other group such as
        /// Profesores does.
        /// </summary>
        [Theory]
        [InlineData("Psicologia ", "Psicologia")]
        [InlineData("SupervisoresEscolarVisual PSICOLOGIA ", "Psicologia")]
        [InlineData("SupervisoresEscolarVisual ", "CoordinacionTutoria")]
        [InlineData("CoordinacionTutoria ", "CoordinacionTutoria")]
        [InlineData("supervisoresescolarvisual ", "SupervisoresTutoria")]
        [InlineData("Profesores ", "SupervisoresTutoria")]
        public void Tutorias_segun_el_grupo(string grupo, string tipo)
        {
            // The group is passed on unchanged as the last argument, trailing space included.
            Abre(typeof(Alumnos_Tutorias.FormAlumnosTutorias), new Alumnos03(C, "015", grupo, "usr1").Tutorias, C, tipo, "usr1", grupo);
        }

        // "Datos PRONABE" opens part 001 for the faculty; its Load offers the current period and the one before,
        // which it finds in CiclosEscolares (rows made from today's date, as 001's own tests make them).
        [Fact]
        public void Datos_PRONABE_abre_la_parte_001_de_la_facultad()
        {
            // The year is read once so that all three rows belong to the same pair of years even
            // near midnight on 31 December.
            int y = DateTime.Today.Year;
            // Each tuple holds the cycle, period, start date and end date. The two S1 rows run
            // August to December and the S2 row runs January to June of the later year.
            foreach (var p in new[] { ($"{y - 1}-{y}", "S1", $"{y - 1}-08-01", $"{y - 1}-12-20"), ($"{y - 1}-{y}", "S2", $"{y}-01-15", $"{y}-06-30"), ($"{y}-{y + 1}", "S1", $"{y}-08-01", $"{y}-12-20") })
            {
                // Deleting first keeps a rerun from failing or doubling rows when an earlier run
                // stopped before Dispose.
                Bd.Ejecuta("DELETE FROM CiclosEscolares WHERE clave_ciclo_escolar = @p0 AND periodo = @p1", p.Item1, p.Item2);
                // ciclo_meses is filled with the period text, reusing @p1, while meses_periodo is
                // fixed at 6.
                Bd.Ejecuta("INSERT INTO CiclosEscolares (clave_ciclo_escolar, periodo, fecha_inicio, fecha_fin, meses_periodo, ciclo_meses) VALUES (@p0, @p1, @p2, @p3, 6, @p1)",
                    p.Item1, p.Item2, DateTime.Parse(p.Item3), DateTime.Parse(p.Item4));
            }
            // Once shown, it reminds the user to compute the averages first: the notice is answered.
            var avisos = new List<string>();
            // A WinForms Timer only ticks while a message loop pumps. The notice's modal loop
            // provides one, so the tick can fire while DatosParaPRONABE is still blocked inside
            // it.
            var reloj = new Timer { Interval = 50 };
            reloj.Tick += (s, e) =>
            {
                // ToList copies the matching forms before any are closed, because closing a form
                // changes Application.OpenForms while it is being enumerated.
                foreach (var m in Application.OpenForms.Cast<Form>().Where(m => m.GetType().Name == "MessageBoxForm").ToList())
                {
                    // The notice text is read from the dialog's private msgbox_text field through
                    // Privados.Campo.
                    avisos.Add((string)Privados.Campo(m, "msgbox_text"));
                    m.Close();
                }
            };
            // The timer has to be started before the call, because that call does not return until
            // the notice is closed.
            reloj.Start();
            var menu = new Alumnos03(C, "015", "SupervisoresEscolarVisual ", "usr1");
            menu.DatosParaPRONABE();
            // Stopping the timer here keeps it from closing message boxes in later tests.
            reloj.Stop();
            // The menu keeps the form in _FDatosPRONABE. The using block disposes the form once
            // the checks are done.
            using (var f = Assert.IsType<DatosPRONABE.FDatosPRONABE>(Privados.Campo(menu, "_FDatosPRONABE")))
            {
                // Assert.Single means exactly one notice was shown before the form appeared.
                Assert.StartsWith("Antes de realizar este proceso", Assert.Single(avisos));
                Assert.Equal(C, Privados.Campo(f, "_connectionString"));
                Assert.Equal("015", Privados.Campo(f, "_facultad"));
                Assert.True(f.Visible);
                // Two entries means Load found both the current period and the one before it among
                // the seeded rows.
                Assert.Equal(2, ((ComboBox)f.Controls.Find("cbSeleccionaCiclo", true)[0]).Items.Count);
            }
        }
    }
}
