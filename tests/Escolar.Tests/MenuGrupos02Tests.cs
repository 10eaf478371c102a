/*
 * Privados reads private state of menus and forms through reflection, and the tests in the other
 * files use it to see which form a menu kept and what that form was given. MenuGrupos02Tests
 * covers the jobs of the Grupos02 menu. It checks that the saturated-groups job switches tool for
 * one dependency. It also drives the DUI enrolment chooser through to the dialog it opens, using a
 * timer to close that dialog.
 */
using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Herramientas;
using Menu_Grupos02;
using SeleccionaExpImp;
using Xunit;
using static Escolar.Tests.Herramientas_Abiertas;

namespace Escolar.Tests
{
    // What a form or menu keeps in a private field or property (of its own class or a base class).
    static class Privados
    {
        /// <summary>
        /// Walks from the runtime type up through each base type. DeclaredOnly is used at every
        /// level because a derived type's GetField does not return private members declared by a
        /// base class. At each level a field is checked before a property of the same name. Public
        /// members are never found, and a name found nowhere throws MissingMemberException, so a
        /// misspelt name fails the test instead of yielding null.
        /// </summary>
        public static object Campo(object o, string nombre)
        {
            for (var t = o.GetType(); t != null; t = t.BaseType)
            {
                var c = t.GetField(nombre, BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.DeclaredOnly);
                if (c != null) return c.GetValue(o);
                var p = t.GetProperty(nombre, BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.DeclaredOnly);
                if (p != null) return p.GetValue(o);
            }
            throw new MissingMemberException(o.GetType().Name, nombre);
        }
    }

    [Collection("Herramientas")]
    public class MenuGrupos02Tests
    {
        static readonly string C = Bd.Cadena;

        /// <summary>
        /// Rows with no extra values expect the connection string alone. The DUI import rows expect
        /// the user before the faculty, { C, "usr1", "015" }.
        /// </summary>
        [Theory]
        [InlineData("SIIA_ListadoParaCapturas", typeof(ListaCapturasSIIA.FormListaCapturasSIIA))]
        [InlineData("SIIA_CargarActividades", typeof(CargarSinodales.FormActividades))]
        [InlineData("SIIA_CargarSinodales", typeof(CargarSinodales.FormExamenes))]
        [InlineData("DUI_ImportarExportarGrupos", typeof(Importacion_DUI.FImportar_Grupos_DUI), "usr1", "015")]
        [InlineData("DUI_ActualizarDatos", typeof(Exportar_DUI.FExportar_Actualizar_Datos), "015")]
        [InlineData("DUI_ActualizarGrupos", typeof(ActualizaGruposDeIngles.FormOpcionesActualizacion))]
        [InlineData("DUI_ConfigurarServicioDUI", typeof(ActualizaGruposDeIngles.FormConfigSericioDUI))]
        [InlineData("DUI_ExportarAlumnosParaExamenDeUbicacion", typeof(Exportar_DUI.FExportarExamenUbicacion), "015")]
        [InlineData("EvaluacionDocente_GenerarArchivoExcelParaEnvio", typeof(Evaluacion_Docente.FEvaluacionDocente))]
        [InlineData("EvaluacionDocente_ActualizarDatosDeLaEvaluacion", typeof(ActualizaTramitesPreinscripcion_PorArchivo.FormActualizaTramitesPreinscripcion))]
        [InlineData("Preinscripciones_AnalisisGruposPreinscripciones", typeof(Grupos_PreInscritosxCicloEscolar.FDatosPreinscritas))]
        [InlineData("EstructuraCarpetasTalleres", typeof(CarpetasDeProfesores.FormGenerarCarpetas))]
        [InlineData("EstructuraCarpetasEvidencias", typeof(CarpetasDeProfesores.FormGenerarCarpetasDeEvidencia))]
        [InlineData("Preinscripciones_AutorizarPreinscripcionesEnBloque", typeof(AutorizacionPreInscripcionesEnBloque.FormAutorizaciones))]
        [InlineData("BuscaHorarioParaMateriaEnListaDeEspera", typeof(BuscaHorarioParaMateriaEnListaDeEspera.FormBuscaHorarioParaMateriaEnListaDeEspera))]
        [InlineData("ExportarDatosParaCHAMILO", typeof(ExportarDatosChamilo.FormExportarDatosCHAMILO))]
        public void Cada_trabajo_abre_su_herramienta(string trabajo, Type herramienta, params object[] mas)
        {
            Abre(herramienta, Trabajo(new Grupos02(C, "015", "SupervisoresEscolarVisual ", "usr1"), trabajo), new object[] { C }.Concat(mas).ToArray());
        }

        /// <summary>
        /// The dependency is compared as text: only "011" opens FPaquetes and also gets the
        /// dependency, while "11" falls back to FMostrar with just the connection string.
        /// </summary>
        [Theory]
        [InlineData("011", typeof(Mostrar_Listas_Espera.FPaquetes), true)]
        [InlineData("015", typeof(Mostrar_Listas_Espera.FMostrar), false)]
        [InlineData("11", typeof(Mostrar_Listas_Espera.FMostrar), false)]
        public void Grupos_saturados_por_paquetes_solo_en_la_dependencia_011(string dependencia, Type herramienta, bool con_dependencia)
        {
            // The group is left empty because the choice depends on the dependency alone.
            Abre(herramienta, new Grupos02(C, dependencia, "", "usr1").GruposSaturados, con_dependencia ? new object[] { C, dependencia } : new object[] { C });
        }

        // DUI enrolments open 029's chooser; "Continuar" then shows its export or import as a dialog and closes the chooser.
        [Theory]
        [InlineData("rb_normal", typeof(Exportar_DUI.FExportar), "015")]
        [InlineData("rb_paquetes", typeof(Importacion_DUI.FImportar_Alumnos_DUI), "usr1", "015")]
        public void Inscripciones_DUI_exportan_o_importan_desde_la_seleccion_de_029(string opcion, Type herramienta, params object[] mas)
        {
            // The chooser is shown without blocking: the call returns and the form stays visible
            // in the menu's _FSeleccionaExpImp field.
            var menu = new Grupos02(C, "015", "SupervisoresEscolarVisual ", "usr1");
            menu.DUI_ImportarExportarInscripciones();
            var f = Assert.IsType<FSeleccionaExpImp>(Privados.Campo(menu, "_FSeleccionaExpImp"));
            Assert.True(f.Visible);
            ((RadioButton)f.Controls.Find(opcion, true)[0]).Checked = true;

            // The chosen tool is shown as a dialog, so PerformClick blocks in its modal loop. The
            // timer ticks inside that loop, finds the first visible Herramienta and closes it,
            // which lets ShowDialog and the click return.
            Herramienta abierta = null;
            var reloj = new Timer { Interval = 50 };
            reloj.Tick += (s, e) =>
            {
                abierta = Application.OpenForms.OfType<Herramienta>().FirstOrDefault(h => h.Visible);
                if (abierta == null) return;
                // The timer is stopped before Close so that a later tick cannot pick up and close
                // some other form.
                reloj.Stop();
                abierta.Close();
            };
            reloj.Start();
            ((Button)f.Controls.Find("b_continuar", true)[0]).PerformClick();
            // This also stops the timer if no tool was ever found, which leaves abierta null so
            // the type assertion below fails.
            reloj.Stop();

            Assert.IsType(herramienta, abierta);
            Assert.Equal(new object[] { C }.Concat(mas).ToArray(), abierta.Argumentos);
            // Continuing must dispose the chooser as well as show the tool.
            Assert.True(f.IsDisposed);
        }
    }
}
