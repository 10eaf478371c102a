// Stand-ins for the student tools of the larger staff program that menu 025 (Menu_Alumnos02) opens.
// Asigna_Grupos_Curso_Basico is in Alumnos01.cs, EnviarCorreo_CopiaParaVarios in Profesores02.cs
// and Importacion_DUI in DUI.cs.
using Herramientas;

namespace Pre_Registro
{
    public class FormRegistra : Herramienta
    {
        public FormRegistra(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace IncorporarAlumnosDeNuevoIngreso
{
    public class FormIncorporarAlumnosDeNuevoIngreso : Herramienta
    {
        public FormIncorporarAlumnosDeNuevoIngreso(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace ListadoAlumnos_ExamenMedico
{
    public class FormListadoAlumnosExamenMedico : Herramienta
    {
        public FormListadoAlumnosExamenMedico(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace EnvioCorreo_NuevoIngreso
{
    public class CorreoConFichaDePago : Herramienta
    {
        public CorreoConFichaDePago(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace AsignaFotosAlumnos
{
    public class FormAsignaFotosAlumnos : Herramienta
    {
        public FormAsignaFotosAlumnos(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace Actualiza_Inscritos
{
    public class FActualizar : Herramienta
    {
        public FActualizar(string cadena_conexion, string id_dependencia) : base(cadena_conexion, id_dependencia) { }
    }
}

namespace ActualizaPagosAlumnosPorArchivo
{
    public class FormActualizaPagos : Herramienta
    {
        public FormActualizaPagos(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace AlumnosPagos_CapturaRevision
{
    public class FormCapturaRevision : Herramienta
    {
        public FormCapturaRevision(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace ListasDeExamenesProfesionalesYDeGrado
{
    public class FormExamenesProfesionales_Grado : Herramienta
    {
        public FormExamenesProfesionales_Grado(string cadena_conexion, string grupo) : base(cadena_conexion, grupo) { }
    }
}

namespace AlumnosPosgrado_TerminaronEstudios
{
    public class FormListadoAlumnosTerminaron : Herramienta
    {
        public FormListadoAlumnosTerminaron(string cadena_conexion) : base(cadena_conexion) { }
    }
}
