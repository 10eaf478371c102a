// Stand-ins for the student tools of the larger staff program that menu 022 (Menu_Alumnos03) opens.
// Its PRONABE data (001) is a part of the code base.
using Herramientas;

namespace CapturasSS
{
    public class FormBuscaTIDP : Herramienta
    {
        public FormBuscaTIDP(string cadena_conexion, string p1, string p2, string p3, string p4, string p5, string p6, string p7, string p8,
            Calcular_Ciclo_Periodo.CicloEscolar ciclo_escolar, string p10, string p11, string p12)
            : base(cadena_conexion, p1, p2, p3, p4, p5, p6, p7, p8, ciclo_escolar, p10, p11, p12) { }
    }

    public class FormCondicionesParaCursar : Herramienta
    {
        public FormCondicionesParaCursar(string cadena_conexion) : base(cadena_conexion) { }
    }

    public class FormAlumosServicioSocial : Herramienta
    {
        public FormAlumosServicioSocial(string cadena_conexion, string grupo) : base(cadena_conexion, grupo) { }
    }

    public class FormReportePlazas : Herramienta
    {
        public FormReportePlazas(string cadena_conexion) : base(cadena_conexion) { }
    }

    public class FormImpresionReportes : Herramienta
    {
        public FormImpresionReportes(string cadena_conexion, string tipo) : base(cadena_conexion, tipo) { }
    }

    public class FormEstadisticasBasicas_AsigLiber : Herramienta
    {
        public FormEstadisticasBasicas_AsigLiber(string cadena_conexion, string tipo) : base(cadena_conexion, tipo) { }
    }

    public class FormEstadisticasEncuestas : Herramienta
    {
        public FormEstadisticasEncuestas(string cadena_conexion, int encuesta) : base(cadena_conexion, encuesta) { }
    }
}

namespace Exportar_Reingreso
{
    public class FExportar : Herramienta
    {
        public FExportar(string cadena_conexion, string id_dependencia) : base(cadena_conexion, id_dependencia) { }
    }
}

namespace SolicitudesCorreo_Revision
{
    public class FormSolicitudesCorreo_Revision : Herramienta
    {
        public FormSolicitudesCorreo_Revision(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace ActualizaCorreosPorArchivo
{
    public class FormActualizaCorreos : Herramienta
    {
        public FormActualizaCorreos(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace VerificarKardex
{
    public class FormPorBloques : Herramienta
    {
        public FormPorBloques(string cadena_conexion, string usuario) : base(cadena_conexion, usuario) { }
    }
}

namespace AlumnosSeguroFacultativo
{
    public class FormSeguroFacultativo : Herramienta
    {
        public FormSeguroFacultativo(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace Alumnos_Tutorias
{
    public class FormAlumnosTutorias : Herramienta
    {
        public FormAlumnosTutorias(string cadena_conexion, string tipo_usuario, string usuario, string grupo) : base(cadena_conexion, tipo_usuario, usuario, grupo) { }
    }
}

namespace CargarAvisosPortalAlumnos
{
    public class FormAvisosPortalWeb : Herramienta
    {
        public FormAvisosPortalWeb(string cadena_conexion) : base(cadena_conexion) { }
    }
}
