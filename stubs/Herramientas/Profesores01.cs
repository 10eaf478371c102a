// Stand-ins for the professor tools of the larger staff program that menu 012 (Menu_Profesores01)
// opens. Its attendance lists (026) and appointment prints (004, 032, 006) are parts of the code base.
using Herramientas;

namespace Capturas_Profesores
{
    public class FormSIAA_Profesores : Herramienta
    {
        public FormSIAA_Profesores(string cadena_conexion, string grupo, string usuario) : base(cadena_conexion, grupo, usuario) { }
    }
}

namespace ListadosDeProfesores
{
    public class FormListadosDeProfesores : Herramienta
    {
        public FormListadosDeProfesores(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace HojasDePropuesta
{
    public class FormHojasPropuesta : Herramienta
    {
        public FormHojasPropuesta(string cadena_conexion) : base(cadena_conexion) { }
    }
}
