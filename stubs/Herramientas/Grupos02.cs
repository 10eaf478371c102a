// Stand-ins for the group tools of the larger staff program that menu 009 (Menu_Grupos02) opens.
// Its DUI tools are in DUI.cs.
using Herramientas;

namespace ListaCapturasSIIA
{
    public class FormListaCapturasSIIA : Herramienta
    {
        public FormListaCapturasSIIA(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace CargarSinodales
{
    public class FormActividades : Herramienta
    {
        public FormActividades(string cadena_conexion) : base(cadena_conexion) { }
    }

    public class FormExamenes : Herramienta
    {
        public FormExamenes(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace Evaluacion_Docente
{
    public class FEvaluacionDocente : Herramienta
    {
        public FEvaluacionDocente(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace ActualizaTramitesPreinscripcion_PorArchivo
{
    public class FormActualizaTramitesPreinscripcion : Herramienta
    {
        public FormActualizaTramitesPreinscripcion(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace Mostrar_Listas_Espera
{
    public class FMostrar : Herramienta
    {
        public FMostrar(string cadena_conexion) : base(cadena_conexion) { }
    }

    public class FPaquetes : Herramienta
    {
        public FPaquetes(string cadena_conexion, string id_dependencia) : base(cadena_conexion, id_dependencia) { }
    }
}

namespace Grupos_PreInscritosxCicloEscolar
{
    public class FDatosPreinscritas : Herramienta
    {
        public FDatosPreinscritas(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace CarpetasDeProfesores
{
    public class FormGenerarCarpetas : Herramienta
    {
        public FormGenerarCarpetas(string cadena_conexion) : base(cadena_conexion) { }
    }

    public class FormGenerarCarpetasDeEvidencia : Herramienta
    {
        public FormGenerarCarpetasDeEvidencia(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace AutorizacionPreInscripcionesEnBloque
{
    public class FormAutorizaciones : Herramienta
    {
        public FormAutorizaciones(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace BuscaHorarioParaMateriaEnListaDeEspera
{
    public class FormBuscaHorarioParaMateriaEnListaDeEspera : Herramienta
    {
        public FormBuscaHorarioParaMateriaEnListaDeEspera(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace ExportarDatosChamilo
{
    public class FormExportarDatosCHAMILO : Herramienta
    {
        public FormExportarDatosCHAMILO(string cadena_conexion) : base(cadena_conexion) { }
    }
}
