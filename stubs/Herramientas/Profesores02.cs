// Stand-ins for the professor tools of the larger staff program that menu 031 (Menu_Profesores02)
// opens; EnviarCorreo_CopiaParaVarios is opened by menu 025 as well. Its conversation (014) is a
// part of the code base.
using Herramientas;

namespace Profesores_HistorialHoras
{
    public class FormProfesores_HistorialHoras : Herramienta
    {
        public FormProfesores_HistorialHoras(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace MateriasMasImpartidasxProfesor
{
    public class FormMateriasMasImpartidasxProfesor : Herramienta
    {
        public FormMateriasMasImpartidasxProfesor(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace Materias_VecesImpartidasxProfesor
{
    public class FormListadoProfesores : Herramienta
    {
        public FormListadoProfesores(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace CuerposAcademicos
{
    public class FormCuerposAcademicos : Herramienta
    {
        public FormCuerposAcademicos(string cadena_conexion, string modo, string clave) : base(cadena_conexion, modo, clave) { }
    }
}

namespace JustificacioneSIIArchivo_ActualizaBD
{
    public class FormJustificacionesSIIA : Herramienta
    {
        public FormJustificacionesSIIA(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace ActualizaDesdeArchivoClaveSIIA
{
    public class FormActualizaClaveSIIA : Herramienta
    {
        public FormActualizaClaveSIIA(string cadena_conexion) : base(cadena_conexion) { }
    }
}

namespace EnvioCorreos_ProfFaltanCalifs
{
    public class FormEnvio : Herramienta
    {
        public FormEnvio(string cadena_conexion, string modo) : base(cadena_conexion, modo) { }
    }
}

namespace EnviarCorreo_CopiaParaVarios
{
    public class FormEnvio : Herramienta
    {
        public FormEnvio(string cadena_conexion, string destinatarios) : base(cadena_conexion, destinatarios) { }
    }
}

namespace Autoridades
{
    public class FormAutoridades : Herramienta
    {
        public FormAutoridades(string cadena_conexion, string clave) : base(cadena_conexion, clave) { }
    }
}
