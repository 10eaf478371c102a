/*
 * Builds the Alumnos02 menu for each case with the shared connection string, "015", the groups
 * "AdministradoresAlumnos AreaAcademica " and user usr1. Each test triggers the named job and
 * checks through Abre which tool opens and with which arguments.
 */
using System;
using System.Linq;
using Menu_Alumnos02;
using Xunit;
using static Escolar.Tests.Herramientas_Abiertas;

namespace Escolar.Tests
{
    /// <summary>
    /// Runs with the other Herramientas tests one at a time, not in parallel.
    /// </summary>
    [Collection("Herramientas")]
    public class MenuAlumnos02Tests
    {
        static readonly string C = Bd.Cadena;

        [Theory]
        [InlineData("RegistroDeHuellas", typeof(Pre_Registro.FormRegistra))]
        [InlineData("AlumnosDeNuevoIngreso_IncorporarAlumnos", typeof(IncorporarAlumnosDeNuevoIngreso.FormIncorporarAlumnosDeNuevoIngreso))]
        [InlineData("AlumnosDeNuevoIngreso_AsignarHorario", typeof(Asigna_Grupos_Curso_Basico.FAsignarGrupos), "usr1", "015")]
        [InlineData("AlumnosDeNuevoIngreso_GenerarPaquetes", typeof(Asigna_Grupos_Curso_Basico.FGeneraPaquetes))]
        [InlineData("AlumnosDeNuevoIngreso_ExamenMedico", typeof(ListadoAlumnos_ExamenMedico.FormListadoAlumnosExamenMedico))]
        [InlineData("EnviarCorreosAAlumnos_AAlumnosDeNuevoIngreso", typeof(EnvioCorreo_NuevoIngreso.CorreoConFichaDePago))]
        [InlineData("EnviarCorreosAAlumnos_EnviarCopiaParaVarios", typeof(EnviarCorreo_CopiaParaVarios.FormEnvio), "Alumnos")]
        [InlineData("ActualizaFotos", typeof(AsignaFotosAlumnos.FormAsignaFotosAlumnos))]
        [InlineData("VerificacionDeEstatus_Actual", typeof(Actualiza_Inscritos.FActualizar), "015")]
        [InlineData("VerificacionDeEstatus_ActualYPagos", typeof(ActualizaPagosAlumnosPorArchivo.FormActualizaPagos))]
        [InlineData("VerificacionDeEstatus_RevisionDePagos", typeof(AlumnosPagos_CapturaRevision.FormCapturaRevision))]
        [InlineData("IncorporarCalificacionesDeInglesDUI", typeof(Importacion_DUI.FSeleccionaIndividual_Todos), "usr1", "015", false)]
        [InlineData("AlumnosTitulados_CapturarDatos", typeof(ListasDeExamenesProfesionalesYDeGrado.FormExamenesProfesionales_Grado), "SupervisoresEscolarVisual AreaAcademica ")]
        [InlineData("AlumnosTitulados_ListadoPosgrado", typeof(AlumnosPosgrado_TerminaronEstudios.FormListadoAlumnosTerminaron))]
        public void Cada_trabajo_abre_su_herramienta(string trabajo, Type herramienta, params object[] mas)
        {
            var menu = new Alumnos02(C, "015", "AdministradoresAlumnos AreaAcademica ", "usr1");
            // The expected arguments are the connection string followed by the row's extra values;
            // IncorporarCalificacionesDeInglesDUI, for example, expects (C, "usr1", "015", false).
            // AlumnosTitulados_CapturarDatos expects a group string different from the menu's own.
            Abre(herramienta, Trabajo(menu, trabajo), new object[] { C }.Concat(mas).ToArray());
        }
    }
}
