// Stand-ins for the tools of the larger staff program that import from and export to the language
// centre (DUI): opened by menus 009 (Menu_Grupos02) and 025 (Menu_Alumnos02) and by 029
// (SeleccionaExpImp), which shows FExportar and FImportar_Alumnos_DUI as dialogs.
using Herramientas;

namespace Importacion_DUI
{
    public class FImportar_Grupos_DUI : Herramienta
    {
        public FImportar_Grupos_DUI(string cadena_conexion, string usuario, string id_dependencia) : base(cadena_conexion, usuario, id_dependencia) { }
    }

    public class FSeleccionaIndividual_Todos : Herramienta
    {
        public FSeleccionaIndividual_Todos(string cadena_conexion, string usuario, string id_dependencia, bool individual) : base(cadena_conexion, usuario, id_dependencia, individual) { }
    }

    public class FImportar_Alumnos_DUI : Herramienta
    {
        public FImportar_Alumnos_DUI(string cadena_conexion, string modifico, string clave_entidad) : base(cadena_conexion, modifico, clave_entidad) { }
    }
}

namespace Exportar_DUI
{
    public class FExportar : Herramienta
    {
        public FExportar(string cadena_conexion, string clave_entidad) : base(cadena_conexion, clave_entidad) { }
    }

    public class FExportar_Actualizar_Datos : Herramienta
    {
        public FExportar_Actualizar_Datos(string cadena_conexion, string id_dependencia) : base(cadena_conexion, id_dependencia) { }
    }

    public class FExportarExamenUbicacion : Herramienta
    {
        public FExportarExamenUbicacion(string cadena_conexion, string id_dependencia) : base(cadena_conexion, id_dependencia) { }
    }
}

namespace ActualizaGruposDeIngles
{
    public class FormOpcionesActualizacion : Herramienta
    {
        public FormOpcionesActualizacion(string cadena_conexion) : base(cadena_conexion) { }
    }

    public class FormConfigSericioDUI : Herramienta
    {
        public FormConfigSericioDUI(string cadena_conexion) : base(cadena_conexion) { }
    }
}
