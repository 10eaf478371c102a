using System;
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

            // The group string ends with a space; SolicitudesDeAlumnos splits it on spaces and the
            // change-of-programme entry points trim it, so the trailing space does no harm.
            FormPrueba formPrueba = new FormPrueba( "Data Source=203.0.113.11\\ESCOLAR;Initial Catalog=habitatbde;Integrated Security=True", "015", "SupervisoresEscolarVisual ","USUARIO_PRUEBA", "001");

            Application.Run( formPrueba );
            
        }
    }
}
