namespace ImpresionNombramiento
{
    /// <summary>
    /// The name under which 012's menu (Profesores01.Impresion_CompletoAmbasCaras) opens the complete
    /// appointment proposal: it is this part's form, with nothing preselected (the user picks the period and
    /// the professors) and with the activities shown, as a complete schedule has them. The form checks the
    /// user's directory groups on Load itself, so id_dependencia and grupo are not needed by it.
    /// </summary>
    public class FormImpresionNombramientoAmbos : HorarioCompletoProfesor.FormHorarioCompleto
    {
        public FormImpresionNombramientoAmbos(string cadena_conexion, string id_dependencia, string grupo)
            : base(cadena_conexion, "", "", "", true)
        {
        }
    }
}
