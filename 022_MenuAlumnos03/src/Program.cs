using System;
using System.Configuration;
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
            // The values come from App.config. The group ends in a space, so splitting on a space in
            // SS_CapturaDeHistorialDePlazasAsignadas gives "SupervisoresEscolarVisual", and
            // Tutorias picks "CoordinacionTutoria".
            var s = ConfigurationManager.AppSettings;
            Application.Run(new FormPrueba(ConfigurationManager.ConnectionStrings["conexion"].ConnectionString, s["id_dependencia"], s["grupo"], s["usuario"]));
        }
    }
}
