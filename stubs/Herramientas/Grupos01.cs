// Stand-ins for the group tools of the larger staff program that menu 020 (Menu_Grupos01) opens.
using Herramientas;

namespace CapturasEscolar_Grupos
{
    public class FormRejillaGrupos : Herramienta
    {
        public FormRejillaGrupos(string cadena_conexion, string grupo, string modo) : base(cadena_conexion, grupo, modo) { }
    }
}

namespace MapaDePaquetes
{
    public class FormImprimePaquetes : Herramienta
    {
        public FormImprimePaquetes(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace ListadoGposInsc_NoInsc
{
    public class FormListadoGposInsc_NoInsc : Herramienta
    {
        public FormListadoGposInsc_NoInsc(string cadena_conexion, string modo, string grupo) : base(cadena_conexion, modo, grupo) { }
    }
}

namespace BuscaGrupos
{
    public class FormBuscaGrupos : Herramienta
    {
        public FormBuscaGrupos(string cadena_conexion) : base(cadena_conexion) { }
        public FormBuscaGrupos(string cadena_conexion, string grupo, string usuario) : base(cadena_conexion, grupo, usuario) { }
    }
}

namespace ExamenesAlumnos
{
    public class FormExamenesAlumnos : Herramienta
    {
        public FormExamenesAlumnos(string cadena_conexion, string grupo, string usuario) : base(cadena_conexion, grupo, usuario) { }
    }
}

namespace CargaPagos_ExamenesAlumnos
{
    public class FormCargaPagos : Herramienta
    {
        public FormCargaPagos(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace AutorizacionDeExamenes_SIAA
{
    public class FormSolicitaExamenesPagadosAutomaticamente : Herramienta
    {
        public FormSolicitaExamenesPagadosAutomaticamente(string cadena_conexion) : base(cadena_conexion) { }
    }
}
