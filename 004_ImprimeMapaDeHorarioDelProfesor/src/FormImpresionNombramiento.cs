namespace ImpresionNombramiento
{
    /// <summary>
    /// The name under which 012's menu (Profesores01.Impresion_Horario) opens the appointment-proposal
    /// print: it is this part's form. The form finds the faculty itself (Facultad query) and checks the
    /// user's directory groups on Load, so id_dependencia and grupo are not needed by it.
    /// </summary>
    public class FormImpresionNombramiento : ImprimeMapaDeHorarioDelProfesor.FormImprimeHorarioProfesor
    {
        public FormImpresionNombramiento(string cadena_conexion, string id_dependencia, string grupo)
            : base(cadena_conexion)
        {
        }
    }
}
