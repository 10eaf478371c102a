using System;
using System.Windows.Forms;

namespace Menu_Alumnos03
{
    static class Program
    {
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            // The group ends in a space, so splitting on a space in
            // SS_CapturaDeHistorialDePlazasAsignadas gives "SupervisoresEscolarVisual", and
            // Tutorias picks "CoordinacionTutoria".
            Application.Run(new FormPrueba("Data Source=203.0.113.45\\HABITAT;Initial Catalog=escolar;Integrated Security=True", "015", "SupervisoresEscolarVisual ", "USUARIO_PRUEBA"));
        }
    }
}
