namespace ImpresionNombramiento
{
    /// <summary>
    /// The name under which 012's menu (Profesores01.Impresion_HorarioADetalle) opens the detail of the
    /// appointment proposals: it is this part's form. The form checks the user's directory groups on Load
    /// itself, so id_dependencia and grupo are not needed by it.
    /// </summary>
    public class FormImpresionNombramientoTabla : ImprimeDetalleNombramientoProfesor.FormDetalleNombramientoProfesor
    {
        public FormImpresionNombramientoTabla(string cadena_conexion, string id_dependencia, string grupo)
            : base(cadena_conexion)
        {
        }
    }
}
