/*
 * Tests which tool each Grupos01 job opens and how the user's group string is rewritten before it
 * is passed on. The menu gets both administrator groups in G. Tools for captures, maps and group
 * listings receive gD, while exam lists and the group search receive gA. The group search also
 * depends on the button label and on the group itself.
 */
using System;
using System.Linq;
using Menu_Grupos01;
using Xunit;
using static Escolar.Tests.Herramientas_Abiertas;

namespace Escolar.Tests
{
    [Collection("Herramientas")]
    public class MenuGrupos01Tests
    {
        static readonly string C = Bd.Cadena;
        // gD: AdministradoresDocentes read as supervisors; gA: AdministradoresAlumnos read as supervisors.
        const string G = "AdministradoresDocentes AdministradoresAlumnos ";
        const string gD = "SupervisoresEscolarVisual AdministradoresAlumnos ";
        const string gA = "AdministradoresDocentes SupervisoresEscolarVisual ";

        /// <summary>
        /// The argument order differs from tool to tool. Capturas expects the group before an empty
        /// mode, while the period listings expect the mode ("GRID" or "IMPRESO") before the group.
        /// </summary>
        [Theory]
        [InlineData("Capturas", typeof(CapturasEscolar_Grupos.FormRejillaGrupos), gD, "")]
        [InlineData("MapaDeAulas_PorEdificio", typeof(CapturasEscolar_Grupos.FormRejillaGrupos), gD, "MAPA SALONES")]
        [InlineData("MapaDeAulas_Horario", typeof(CapturasEscolar_Grupos.FormRejillaGrupos), gD, "HORARIO SALON")]
        [InlineData("ImpresionDeHorarioDePaquetes", typeof(MapaDePaquetes.FormImprimePaquetes))]
        [InlineData("GruposPorPeriodoEscolar_ConsultarEnPantalla", typeof(ListadoGposInsc_NoInsc.FormListadoGposInsc_NoInsc), "GRID", gD)]
        [InlineData("GruposPorPeriodoEscolar_ImprimirReporteDeGrupos", typeof(ListadoGposInsc_NoInsc.FormListadoGposInsc_NoInsc), "IMPRESO", gD)]
        [InlineData("ListasEtRegPas_Examenes", typeof(ExamenesAlumnos.FormExamenesAlumnos), gA, "usr1")]
        [InlineData("ListasEtRegPas_CargaArchivoDePagos", typeof(CargaPagos_ExamenesAlumnos.FormCargaPagos))]
        [InlineData("ListasEtRegPas_SolicitarExamenesAutomaticamente", typeof(AutorizacionDeExamenes_SIAA.FormSolicitaExamenesPagadosAutomaticamente))]
        public void Cada_trabajo_abre_su_herramienta(string trabajo, Type herramienta, params object[] mas)
        {
            // Every row builds the menu with the same G, so any difference in the expected group
            // comes only from the job.
            Abre(herramienta, Trabajo(new Grupos01(C, "015", G, "usr1"), trabajo), new object[] { C }.Concat(mas).ToArray());
        }

        /// <summary>
        /// AreaAcademica, InvestigacionEducativa and computo-maestros get a search with only the
        /// connection string when reviewing schedules, but AreaAcademica gets the group and user
        /// for the lists button. SupervisoresEscolarVisual gets the group and user even when
        /// reviewing schedules.
        /// </summary>
        [Theory]
        [InlineData("AreaAcademica ", "Revisar Horarios de Materias", false)]
        [InlineData("InvestigacionEducativa ", "Revisar Horarios de Materias", false)]
        [InlineData("computo-maestros ", "Revisar Horarios de Materias", false)]
        [InlineData("AreaAcademica ", "Listas de Asistencias, Calificaciones y Actas Finales", true)]
        [InlineData("SupervisoresEscolarVisual ", "Revisar Horarios de Materias", true)]
        public void Listas_y_horarios_abren_la_busqueda_de_grupos_segun_grupo_y_boton(string grupo, string boton, bool con_grupo)
        {
            var menu = new Grupos01(C, "015", grupo, "usr1");
            // A lambda is needed because this menu action takes the button label as a parameter.
            Abre(typeof(BuscaGrupos.FormBuscaGrupos), () => menu.ListasDeAsistenciasCalificacionesYActasFinales(boton),
                con_grupo ? new object[] { C, grupo, "usr1" } : new object[] { C });
        }

        [Fact]
        public void Listas_pasan_AdministradoresAlumnos_como_supervisores()
        {
            // With G, the same action passes gA. The group search is therefore rewritten for
            // AdministradoresAlumnos, unlike the Capturas tools, which get gD.
            Abre(typeof(BuscaGrupos.FormBuscaGrupos), () => new Grupos01(C, "015", G, "usr1").ListasDeAsistenciasCalificacionesYActasFinales("Revisar Horarios de Materias"), C, gA, "usr1");
        }
    }
}
