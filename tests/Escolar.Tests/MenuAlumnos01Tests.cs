/*
 * Builds the Alumnos01 menu with the shared connection string, "015", a group string, user usr1
 * and an optional career list. Each test triggers one of its jobs and checks through Abre which
 * tool type opens and with which constructor arguments. Group strings hold space-separated names
 * ending in a space, and careers are separated by "~". The cases show the menu passing the first
 * group, the first career or the whole list, depending on the job.
 */
using System;
using System.Linq;
using CalculaPromediosPorCarrera;
using Cambios_Carreras;
using Menu_Alumnos01;
using Xunit;
using static Escolar.Tests.Herramientas_Abiertas;

namespace Escolar.Tests
{
    /// <summary>
    /// Tests in the Herramientas collection run one at a time rather than in parallel.
    /// </summary>
    [Collection("Herramientas")]
    public class MenuAlumnos01Tests
    {
        static readonly string C = Bd.Cadena;

        static Alumnos01 Menu(string grupo, string carrera = "") => new Alumnos01(C, "015", grupo, "usr1", carrera);

        [Theory]
        [InlineData("AutoridadesQueFirmanLasConstancias", typeof(FirmasEnConstancias.FormFirmas))]
        [InlineData("ListadosDeAlumnos", typeof(ListadosDeAlumnos.FormListadosDeAlumnos))]
        [InlineData("ConsultasAlumnosViewer", typeof(ConsultasAlumnosViewer.FormConsultasAlumnosViewer))]
        [InlineData("ListaConMateriasPendientes", typeof(ListaAlumnosYsusMateriasPendientes.FormListaAlumnosMateriasPendientes))]
        [InlineData("DocumentosAlumnos", typeof(DocumentosAlumnos.FormDocumentosAlumnos))]
        [InlineData("CalculaPromedios_Normal", typeof(FormCalculaPromediosPorCarrera), Enumeradores.TipoCalculo.Normal, "015")]
        [InlineData("CalculaPromedios_Ceneval", typeof(FormCalculaPromediosPorCarrera), Enumeradores.TipoCalculo.Ceneval, "015")]
        [InlineData("CalculoDeMejoresPromedios", typeof(AlumnosPromedioTop10.FPromedios), "015")]
        [InlineData("Alumnos_OrdenDeInscripcion_CalculoOrdenDeInscripcion", typeof(Calcular_Orden_Inscripcion.FGenerar), "015")]
        [InlineData("Alumnos_OrdenDeInscripcion_AsignarPaquetesAlumnos", typeof(Asigna_Grupos_Curso_Basico.FAsignarGrupos), "usr1")]
        [InlineData("Alumnos_OrdenDeInscripcion_GenerarPaquetesAlumnos", typeof(Asigna_Grupos_Curso_Basico.FGeneraPaquetes))]
        public void Cada_trabajo_abre_su_herramienta_con_la_conexion(string trabajo, Type herramienta, params object[] mas)
        {
            // The expected arguments are the connection string followed by the row's extra values;
            // CalculaPromedios_Ceneval, for example, expects (C, TipoCalculo.Ceneval, "015").
            Abre(herramienta, Trabajo(Menu("SupervisoresEscolarVisual "), trabajo), new object[] { C }.Concat(mas).ToArray());
        }

        [Fact]
        public void Datos_limita_la_captura_a_la_carrera_del_coordinador()
        {
            // A supervisor gets only the connection string; a coordinator also gets the career
            // list unchanged, followed by true.
            Abre(typeof(CapturasDeEscolar.FormCapturaAlumnos), Menu("SupervisoresEscolarVisual ").Datos, C);
            Abre(typeof(CapturasDeEscolar.FormCapturaAlumnos), Menu("coordinadores-licenciatura ", "001~002").Datos, C, "001~002", true);
        }

        [Theory]
        [InlineData("SupervisoresEscolarVisual AreaAcademica ", "", "SupervisoresEscolarVisual")]
        [InlineData("AreaAcademica DireccionEscolarVisual ", "001", "AreaAcademica")]
        [InlineData("coordinadores-licenciatura ", "001", "coordinadores-licenciatura", "001")]
        [InlineData("CoordinadoresPosgrado otro ", "101~102", "CoordinadoresPosgrado", "101~102")]
        public void SolicitudesDeAlumnos_pasa_el_primer_grupo(string grupo, string carrera, params string[] mas)
        {
            // Expected: the connection string, the first name in the group string, usr1, then any
            // further values. For "CoordinadoresPosgrado otro " with "101~102" that is (C,
            // "CoordinadoresPosgrado", "usr1", "101~102").
            Abre(typeof(SolicitudesAlumnos.FormSolicitudesAlumnos), Menu(grupo, carrera).SolicitudesDeAlumnos,
                new object[] { C, mas[0], "usr1" }.Concat(mas.Skip(1)).ToArray());
        }

        [Theory]
        [InlineData("coordinadores-licenciatura ", "")]
        [InlineData("AreaAcademica ", "001")]
        public void SolicitudesDeAlumnos_no_abre_nada_a_otros_grupos(string grupo, string carrera)
        {
            // A coordinator with no career opens nothing, and neither does AreaAcademica as the
            // only group. With DireccionEscolarVisual also listed, the same career does open the
            // tool.
            Assert.Empty(Nuevas(Menu(grupo, carrera).SolicitudesDeAlumnos));
        }

        [Theory]
        [InlineData("", "XXX")]
        [InlineData("001~002", "001")]
        public void Cambios_de_carrera_y_plan_pasan_la_primera_carrera_y_el_grupo_en_minusculas(string carrera, string primera)
        {
            // Careers "001~002" give "001" and an empty career gives "XXX". Both jobs pass the
            // lower-case group "supervisoresescolarvisual", not the menu's own group.
            var menu = Menu("AdministradoresAlumnos ", carrera);
            Abre(typeof(FCambioCarreraPlan), menu.CambiosCarrerasYPlanEstudios_Carrera, C, "015", enumeradores.TIPO_CAMBIO.CARRERA, "supervisoresescolarvisual", "usr1", primera);
            Abre(typeof(FCambioCarreraPlan), menu.CambiosCarrerasYPlanEstudios_PlanDeEstudios, C, "015", enumeradores.TIPO_CAMBIO.PLANESTUDIOS, "supervisoresescolarvisual", "usr1", primera);
        }
    }
}
