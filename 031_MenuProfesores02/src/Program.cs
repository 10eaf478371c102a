using System;
using System.Configuration;
using System.Globalization;
using System.Threading;
using System.Windows.Forms;

namespace Menu_Profesores02
{
    static class Program
    {
        /// <summary>
        /// The main entry point for the application. The values come from App.config. The
        /// conversations (Preguntas) read their dates (dd/mm/yyyy) with the current culture:
        /// the program's is Mexican Spanish.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Thread.CurrentThread.CurrentCulture = new CultureInfo( "es-MX" );
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault( false );

            var s = ConfigurationManager.AppSettings;
            Application.Run( new FormPrueba( ConfigurationManager.ConnectionStrings["conexion"].ConnectionString, s["id_dependencia"], s["grupo"], s["usuario"] ) );
        }
    }
}
