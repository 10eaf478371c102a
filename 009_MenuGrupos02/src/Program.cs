using System;
using System.Configuration;
using System.Windows.Forms;

namespace Menu_Grupos02
{
    static class Program
    {
        /// <summary>
        /// The main entry point for the application. The values come from App.config.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault( false );

            var s = ConfigurationManager.AppSettings;
            Application.Run( new FormPrueba( ConfigurationManager.ConnectionStrings["conexion"].ConnectionString, s["id_dependencia"], s["grupo"], s["usuario"] ) );
        }
    }
}
