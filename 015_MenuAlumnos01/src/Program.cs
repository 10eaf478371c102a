using System;
using System.Configuration;
using System.Windows.Forms;

namespace Menu_Alumnos01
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
            Application.SetCompatibleTextRenderingDefault( false );

            // The values come from App.config. The group string ends with a space; SolicitudesDeAlumnos
            // splits it on spaces and the change-of-programme entry points trim it, so the trailing
            // space does no harm.
            var s = ConfigurationManager.AppSettings;
            FormPrueba formPrueba = new FormPrueba( ConfigurationManager.ConnectionStrings["conexion"].ConnectionString, s["id_dependencia"], s["grupo"], s["usuario"], s["carrera_coord"] );

            Application.Run( formPrueba );
            
        }
    }
}
