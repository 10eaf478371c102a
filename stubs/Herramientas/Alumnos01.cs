// Stand-ins for the student tools of the larger staff program that menu 015 (Menu_Alumnos01) opens.
using Herramientas;

namespace CapturasDeEscolar
{
    public class FormCapturaAlumnos : Herramienta
    {
        public FormCapturaAlumnos(string cadena_conexion) : base(cadena_conexion) { }
        public FormCapturaAlumnos(string cadena_conexion, string carrera, bool solo_carrera) : base(cadena_conexion, carrera, solo_carrera) { }
    }
}

namespace FirmasEnConstancias
{
    public class FormFirmas : Herramienta
    {
        public FormFirmas(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace SolicitudesAlumnos
{
    public class FormSolicitudesAlumnos : Herramienta
    {
        public FormSolicitudesAlumnos(string cadena_conexion, string grupo, string usuario) : base(cadena_conexion, grupo, usuario) { }
        public FormSolicitudesAlumnos(string cadena_conexion, string grupo, string usuario, string carrera) : base(cadena_conexion, grupo, usuario, carrera) { }
    }
}

namespace ListadosDeAlumnos
{
    public class FormListadosDeAlumnos : Herramienta
    {
        public FormListadosDeAlumnos(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace ConsultasAlumnosViewer
{
    public class FormConsultasAlumnosViewer : Herramienta
    {
        public FormConsultasAlumnosViewer(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace ListaAlumnosYsusMateriasPendientes
{
    public class FormListaAlumnosMateriasPendientes : Herramienta
    {
        public FormListaAlumnosMateriasPendientes(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace DocumentosAlumnos
{
    public class FormDocumentosAlumnos : Herramienta
    {
        public FormDocumentosAlumnos(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace CalculaPromediosPorCarrera
{
    public static class Enumeradores
    {
        public enum TipoCalculo { Normal, Ceneval }
    }

    public class FormCalculaPromediosPorCarrera : Herramienta
    {
        public FormCalculaPromediosPorCarrera(string cadena_conexion, Enumeradores.TipoCalculo tipo, string id_dependencia) : base(cadena_conexion, tipo, id_dependencia) { }
    }
}

namespace AlumnosPromedioTop10
{
    public class FPromedios : Herramienta
    {
        public FPromedios(string cadena_conexion, string id_dependencia) : base(cadena_conexion, id_dependencia) { }
    }
}

namespace Calcular_Orden_Inscripcion
{
    public class FGenerar : Herramienta
    {
        public FGenerar(string cadena_conexion, string id_dependencia) : base(cadena_conexion, id_dependencia) { }
    }
}

namespace Cambios_Carreras
{
    public static class enumeradores
    {
        public enum TIPO_CAMBIO { CARRERA, PLANESTUDIOS }
    }

    public class FCambioCarreraPlan : Herramienta
    {
        public FCambioCarreraPlan(string cadena_conexion, string id_dependencia, enumeradores.TIPO_CAMBIO tipo, string grupo, string usuario, string carrera) : base(cadena_conexion, id_dependencia, tipo, grupo, usuario, carrera) { }
    }
}

// Shared with menu 025, which passes the faculty as well.
namespace Asigna_Grupos_Curso_Basico
{
    public class FAsignarGrupos : Herramienta
    {
        public FAsignarGrupos(string cadena_conexion, string usuario) : base(cadena_conexion, usuario) { }
        public FAsignarGrupos(string cadena_conexion, string usuario, string id_dependencia) : base(cadena_conexion, usuario, id_dependencia) { }
    }

    public class FGeneraPaquetes : Herramienta
    {
        public FGeneraPaquetes(string cadena_conexion) : base(cadena_conexion) { }
    }
}
