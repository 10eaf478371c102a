/*
 * Opens the teacher-related windows from other libraries, one per public method. Each window gets
 * the connection string and, depending on the window, the dependency id, a group name or the user
 * stored by the constructor. Every call builds a fresh form and shows it modelessly with Show, so
 * repeated calls leave earlier windows open and the matching field keeps only the newest instance.
 * Methods that pass a group rewrite it with Replace first. The teacher listings and the proposal
 * sheets receive only the connection string.
 */
using System;
using System.Windows.Forms;
using Capturas_Profesores;
using ListadosDeProfesores;
using ImpresionNombramiento;
using HojasDePropuesta;
using ListasAsistenciaProfesores;

namespace Menu_Profesores01
{
    public class Profesores01
    {
        /// <summary>
        /// Each field is overwritten every time its method runs; nothing here reads the fields back
        /// or closes the previous form.
        /// </summary>
        private Capturas_Profesores.FormSIAA_Profesores _FormSIAA_Profesores = null;
        private ListadosDeProfesores.FormListadosDeProfesores _FormListadosDeProfesores = null;
        private ImpresionNombramiento.FormImpresionNombramiento FormImpresionNombramiento = null;
        private ImpresionNombramiento.FormImpresionNombramientoTabla FormImpresionNombramientoTabla = null;
        private ImpresionNombramiento.FormImpresionNombramientoAmbos FormImpresionNombramientoAmbos = null;
        private HojasDePropuesta.FormHojasPropuesta _FormHojasPropuesta = null;
        private ListasAsistenciaProfesores.FormListasAsistenciaProfesores _FormListasAsistenciaProfesores = null;

        private string CADENA_CONEXION = "";
        private string ID_DEPENDENCIA = "";
        private string GRUPO = "";
        private string USUARIO = "";

        public Profesores01(string cadena_conexion, string id_dependencia, string grupo, string usuario)
        {
            CADENA_CONEXION = cadena_conexion;
            ID_DEPENDENCIA = id_dependencia;
            GRUPO = grupo;
            USUARIO = usuario;
        }

        public void Datos()
        {
            // Replace swaps every occurrence of the substring, so a group of
            // AdministradoresDocentes reaches the form as SupervisoresEscolarVisual, and a group
            // without that text passes through unchanged; a null group given to the constructor
            // makes this call throw.
            string grupo = GRUPO.Replace("AdministradoresDocentes", "SupervisoresEscolarVisual");
            // USUARIO is passed to this window only.
            _FormSIAA_Profesores = new FormSIAA_Profesores(CADENA_CONEXION, grupo, USUARIO);
            _FormSIAA_Profesores.Show();
        }

        public void ListadosDeProfesores()
        {
            _FormListadosDeProfesores = new FormListadosDeProfesores(CADENA_CONEXION);
            _FormListadosDeProfesores.Show();
        }

        public void Impresion_Horario()
        {
            string grupo = GRUPO.Replace("AdministradoresDocentes", "SupervisoresEscolarVisual");
             FormImpresionNombramiento = new FormImpresionNombramiento(CADENA_CONEXION, ID_DEPENDENCIA, grupo);
             FormImpresionNombramiento.Show();
        }

        public void Impresion_HorarioADetalle()
        {
            string grupo = GRUPO.Replace("AdministradoresDocentes", "SupervisoresEscolarVisual");
             FormImpresionNombramientoTabla = new FormImpresionNombramientoTabla(CADENA_CONEXION, ID_DEPENDENCIA, grupo);
             FormImpresionNombramientoTabla.Show();
        }

        public void Impresion_CompletoAmbasCaras()
        {
            string grupo = GRUPO.Replace("AdministradoresDocentes", "SupervisoresEscolarVisual");
             FormImpresionNombramientoAmbos = new FormImpresionNombramientoAmbos(CADENA_CONEXION, ID_DEPENDENCIA, grupo);
             FormImpresionNombramientoAmbos.Show();
        }

        public void PropuestasDeNombramiento()
        {
            _FormHojasPropuesta = new FormHojasPropuesta(CADENA_CONEXION); 
            _FormHojasPropuesta.Show();
        }

        public void ListasDeAsistencias()
        {
            string grupo = GRUPO.Replace("AdministradoresDocentes", "SupervisoresEscolarVisual");
            _FormListasAsistenciaProfesores = new FormListasAsistenciaProfesores(CADENA_CONEXION, grupo);
            _FormListasAsistenciaProfesores.Show();
        }
    }
}
