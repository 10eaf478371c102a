/*
 * Sets up the attendance-list window for professors. The constructor normalizes the caller's group
 * name and points every table adapter at the supplied connection string. Load then hands the rest
 * of startup to a one-shot timer, which refines the user's group from Windows directory
 * memberships, reads the dependency row from the database and, for one dependency code, hides a
 * tab and asks for a sub-entity and jornada type in a modal dialog. Users outside the supervisor
 * and attendance-control groups lose the panels for capturing and justifying absences. The tick
 * then loads default combo selections, the current date and the school-cycle table, and starts a
 * second timer that carries startup further. These steps share state only through the form's
 * fields, so their order matters.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Drawing.Printing;
using Microsoft.Reporting.WinForms;
using System.Diagnostics; // Para ejecutar el explorador
using System.Reflection;      //Para trabajar sobre las propiedades de las celdas del reporte dinamico para combinar filas.
using System.DirectoryServices;
using System.Security.Principal;

namespace ListasAsistenciaProfesores
{
    public partial class FormListasAsistenciaProfesores : Form
    {
        #region CONTROLES DE LA FORMA

        private escolarDataSet escolarDataSet;
        /// <summary>
        /// Started at the very end of timerCargando_Tick, once the user group, the dependency and
        /// the default parameters are in place, so its tick handler can rely on all of them.
        /// </summary>
        private System.Windows.Forms.Timer timerCargaYConfigura;
        private System.Windows.Forms.PictureBox pictureBoxEspera;
        private Microsoft.Reporting.WinForms.ReportViewer reportViewerListasAsistenciaProfesores;
        private System.Windows.Forms.BindingSource Impresion_ListasAsistenciaProfesoresBindingSource;
        /// <summary>
        /// One of the fourteen table adapters whose connection string cambiaCadenasDeConexion
        /// overwrites with CADENA_CONEXION before any query runs.
        /// </summary>
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.Impresion_ListasAsistenciaProfesoresTableAdapter Impresion_ListasAsistenciaProfesoresTableAdapter;
        private System.Windows.Forms.Button buttonGeneraLista;
        private System.Windows.Forms.Timer timerMuestraListas;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Timer timerIniciaGenerarLista;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Panel panelControles;
        private System.Windows.Forms.ComboBox comboBoxModalidad;
        private System.Windows.Forms.TextBox textBoxModalidad;
        private System.Windows.Forms.DateTimePicker dateTimePickerFecha;
        private System.Windows.Forms.TextBox textBoxTipo;
        private System.Windows.Forms.ComboBox comboBoxTipo;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox textBoxHoraFinal;
        private System.Windows.Forms.ComboBox comboBoxHoraFinal;
        private System.Windows.Forms.TextBox textBoxHoraInicio;
        private System.Windows.Forms.ComboBox comboBoxHoraInicio;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.BindingSource ciclosEscolaresBindingSource;
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.CiclosEscolaresTableAdapter ciclosEscolaresTableAdapter;
        private System.Windows.Forms.BindingSource facultadBindingSource;
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.FacultadTableAdapter facultadTableAdapter;
        /// <summary>
        /// Holds tabPage2, which aplicaVisibilidadHorarioHabitat removes or reinserts depending on
        /// ID_DEPENDENCIA, so the tab count and tab positions are not fixed at run time.
        /// </summary>
        private System.Windows.Forms.TabControl tabControlListasAsistenciasProfesores;
        private System.Windows.Forms.TabPage tabPage2;
        private System.Windows.Forms.TabPage tabPage1;
        private System.Windows.Forms.ToolTip toolTip1;
        /// <summary>
        /// The panelCelda_rr_cc and labelCelda_rr_cc pairs run over rows 00 to 05 and columns 00 to
        /// 14, the same 6 by 15 shape as the CELDAS and INFO_CELDAS arrays.
        /// </summary>
        private System.Windows.Forms.Panel panelCelda_00_00;
        private System.Windows.Forms.Label labelCelda_00_00;
        private System.Windows.Forms.Panel panelCelda_00_14;
        private System.Windows.Forms.Label labelCelda_00_14;
        private System.Windows.Forms.Panel panelCelda_00_13;
        private System.Windows.Forms.Label labelCelda_00_13;
        private System.Windows.Forms.Panel panelCelda_00_12;
        private System.Windows.Forms.Label labelCelda_00_12;
        private System.Windows.Forms.Panel panelCelda_00_11;
        private System.Windows.Forms.Label labelCelda_00_11;
        private System.Windows.Forms.Panel panelCelda_00_10;
        private System.Windows.Forms.Label labelCelda_00_10;
        private System.Windows.Forms.Panel panelCelda_00_09;
        private System.Windows.Forms.Label labelCelda_00_09;
        private System.Windows.Forms.Panel panelCelda_00_08;
        private System.Windows.Forms.Label labelCelda_00_08;
        private System.Windows.Forms.Panel panelCelda_00_07;
        private System.Windows.Forms.Label labelCelda_00_07;
        private System.Windows.Forms.Panel panelCelda_00_06;
        private System.Windows.Forms.Label labelCelda_00_06;
        private System.Windows.Forms.Panel panelCelda_00_05;
        private System.Windows.Forms.Label labelCelda_00_05;
        private System.Windows.Forms.Panel panelCelda_00_04;
        private System.Windows.Forms.Label labelCelda_00_04;
        private System.Windows.Forms.Panel panelCelda_00_03;
        private System.Windows.Forms.Label labelCelda_00_03;
        private System.Windows.Forms.Panel panelCelda_00_02;
        private System.Windows.Forms.Label labelCelda_00_02;
        private System.Windows.Forms.Panel panelCelda_00_01;
        private System.Windows.Forms.Label labelCelda_00_01;
        private System.Windows.Forms.Panel panelCelda_05_14;
        private System.Windows.Forms.Label labelCelda_05_14;
        private System.Windows.Forms.Panel panelCelda_05_13;
        private System.Windows.Forms.Label labelCelda_05_13;
        private System.Windows.Forms.Panel panelCelda_05_12;
        private System.Windows.Forms.Label labelCelda_05_12;
        private System.Windows.Forms.Panel panelCelda_05_11;
        private System.Windows.Forms.Label labelCelda_05_11;
        private System.Windows.Forms.Panel panelCelda_05_10;
        private System.Windows.Forms.Label labelCelda_05_10;
        private System.Windows.Forms.Panel panelCelda_05_09;
        private System.Windows.Forms.Label labelCelda_05_09;
        private System.Windows.Forms.Panel panelCelda_05_08;
        private System.Windows.Forms.Label labelCelda_05_08;
        private System.Windows.Forms.Panel panelCelda_05_07;
        private System.Windows.Forms.Label labelCelda_05_07;
        private System.Windows.Forms.Panel panelCelda_05_06;
        private System.Windows.Forms.Label labelCelda_05_06;
        private System.Windows.Forms.Panel panelCelda_05_05;
        private System.Windows.Forms.Label labelCelda_05_05;
        private System.Windows.Forms.Panel panelCelda_05_04;
        private System.Windows.Forms.Label labelCelda_05_04;
        private System.Windows.Forms.Panel panelCelda_05_03;
        private System.Windows.Forms.Label labelCelda_05_03;
        private System.Windows.Forms.Panel panelCelda_05_02;
        private System.Windows.Forms.Label labelCelda_05_02;
        private System.Windows.Forms.Panel panelCelda_05_01;
        private System.Windows.Forms.Label labelCelda_05_01;
        private System.Windows.Forms.Panel panelCelda_05_00;
        private System.Windows.Forms.Label labelCelda_05_00;
        private System.Windows.Forms.Panel panelCelda_04_14;
        private System.Windows.Forms.Label labelCelda_04_14;
        private System.Windows.Forms.Panel panelCelda_04_13;
        private System.Windows.Forms.Label labelCelda_04_13;
        private System.Windows.Forms.Panel panelCelda_04_12;
        private System.Windows.Forms.Label labelCelda_04_12;
        private System.Windows.Forms.Panel panelCelda_04_11;
        private System.Windows.Forms.Label labelCelda_04_11;
        private System.Windows.Forms.Panel panelCelda_04_10;
        private System.Windows.Forms.Label labelCelda_04_10;
        private System.Windows.Forms.Panel panelCelda_04_09;
        private System.Windows.Forms.Label labelCelda_04_09;
        private System.Windows.Forms.Panel panelCelda_04_08;
        private System.Windows.Forms.Label labelCelda_04_08;
        private System.Windows.Forms.Panel panelCelda_04_07;
        private System.Windows.Forms.Label labelCelda_04_07;
        private System.Windows.Forms.Panel panelCelda_04_06;
        private System.Windows.Forms.Label labelCelda_04_06;
        private System.Windows.Forms.Panel panelCelda_04_05;
        private System.Windows.Forms.Label labelCelda_04_05;
        private System.Windows.Forms.Panel panelCelda_04_04;
        private System.Windows.Forms.Label labelCelda_04_04;
        private System.Windows.Forms.Panel panelCelda_04_03;
        private System.Windows.Forms.Label labelCelda_04_03;
        private System.Windows.Forms.Panel panelCelda_04_02;
        private System.Windows.Forms.Label labelCelda_04_02;
        private System.Windows.Forms.Panel panelCelda_04_01;
        private System.Windows.Forms.Label labelCelda_04_01;
        private System.Windows.Forms.Panel panelCelda_04_00;
        private System.Windows.Forms.Label labelCelda_04_00;
        private System.Windows.Forms.Panel panelCelda_03_14;
        private System.Windows.Forms.Label labelCelda_03_14;
        private System.Windows.Forms.Panel panelCelda_03_13;
        private System.Windows.Forms.Label labelCelda_03_13;
        private System.Windows.Forms.Panel panelCelda_03_12;
        private System.Windows.Forms.Label labelCelda_03_12;
        private System.Windows.Forms.Panel panelCelda_03_11;
        private System.Windows.Forms.Label labelCelda_03_11;
        private System.Windows.Forms.Panel panelCelda_03_10;
        private System.Windows.Forms.Label labelCelda_03_10;
        private System.Windows.Forms.Panel panelCelda_03_09;
        private System.Windows.Forms.Label labelCelda_03_09;
        private System.Windows.Forms.Panel panelCelda_03_08;
        private System.Windows.Forms.Label labelCelda_03_08;
        private System.Windows.Forms.Panel panelCelda_03_07;
        private System.Windows.Forms.Label labelCelda_03_07;
        private System.Windows.Forms.Panel panelCelda_03_06;
        private System.Windows.Forms.Label labelCelda_03_06;
        private System.Windows.Forms.Panel panelCelda_03_05;
        private System.Windows.Forms.Label labelCelda_03_05;
        private System.Windows.Forms.Panel panelCelda_03_04;
        private System.Windows.Forms.Label labelCelda_03_04;
        private System.Windows.Forms.Panel panelCelda_03_03;
        private System.Windows.Forms.Label labelCelda_03_03;
        private System.Windows.Forms.Panel panelCelda_03_02;
        private System.Windows.Forms.Label labelCelda_03_02;
        private System.Windows.Forms.Panel panelCelda_03_01;
        private System.Windows.Forms.Label labelCelda_03_01;
        private System.Windows.Forms.Panel panelCelda_03_00;
        private System.Windows.Forms.Label labelCelda_03_00;
        private System.Windows.Forms.Panel panelCelda_02_14;
        private System.Windows.Forms.Label labelCelda_02_14;
        private System.Windows.Forms.Panel panelCelda_02_13;
        private System.Windows.Forms.Label labelCelda_02_13;
        private System.Windows.Forms.Panel panelCelda_02_12;
        private System.Windows.Forms.Label labelCelda_02_12;
        private System.Windows.Forms.Panel panelCelda_02_11;
        private System.Windows.Forms.Label labelCelda_02_11;
        private System.Windows.Forms.Panel panelCelda_02_10;
        private System.Windows.Forms.Label labelCelda_02_10;
        private System.Windows.Forms.Panel panelCelda_02_09;
        private System.Windows.Forms.Label labelCelda_02_09;
        private System.Windows.Forms.Panel panelCelda_02_08;
        private System.Windows.Forms.Label labelCelda_02_08;
        private System.Windows.Forms.Panel panelCelda_02_07;
        private System.Windows.Forms.Label labelCelda_02_07;
        private System.Windows.Forms.Panel panelCelda_02_06;
        private System.Windows.Forms.Label labelCelda_02_06;
        private System.Windows.Forms.Panel panelCelda_02_05;
        private System.Windows.Forms.Label labelCelda_02_05;
        private System.Windows.Forms.Panel panelCelda_02_04;
        private System.Windows.Forms.Label labelCelda_02_04;
        private System.Windows.Forms.Panel panelCelda_02_03;
        private System.Windows.Forms.Label labelCelda_02_03;
        private System.Windows.Forms.Panel panelCelda_02_02;
        private System.Windows.Forms.Label labelCelda_02_02;
        private System.Windows.Forms.Panel panelCelda_02_01;
        private System.Windows.Forms.Label labelCelda_02_01;
        private System.Windows.Forms.Panel panelCelda_02_00;
        private System.Windows.Forms.Label labelCelda_02_00;
        private System.Windows.Forms.Panel panelCelda_01_14;
        private System.Windows.Forms.Label labelCelda_01_14;
        private System.Windows.Forms.Panel panelCelda_01_13;
        private System.Windows.Forms.Label labelCelda_01_13;
        private System.Windows.Forms.Panel panelCelda_01_12;
        private System.Windows.Forms.Label labelCelda_01_12;
        private System.Windows.Forms.Panel panelCelda_01_11;
        private System.Windows.Forms.Label labelCelda_01_11;
        private System.Windows.Forms.Panel panelCelda_01_10;
        private System.Windows.Forms.Label labelCelda_01_10;
        private System.Windows.Forms.Panel panelCelda_01_09;
        private System.Windows.Forms.Label labelCelda_01_09;
        private System.Windows.Forms.Panel panelCelda_01_08;
        private System.Windows.Forms.Label labelCelda_01_08;
        private System.Windows.Forms.Panel panelCelda_01_07;
        private System.Windows.Forms.Label labelCelda_01_07;
        private System.Windows.Forms.Panel panelCelda_01_06;
        private System.Windows.Forms.Label labelCelda_01_06;
        private System.Windows.Forms.Panel panelCelda_01_05;
        private System.Windows.Forms.Label labelCelda_01_05;
        private System.Windows.Forms.Panel panelCelda_01_04;
        private System.Windows.Forms.Label labelCelda_01_04;
        private System.Windows.Forms.Panel panelCelda_01_03;
        private System.Windows.Forms.Label labelCelda_01_03;
        private System.Windows.Forms.Panel panelCelda_01_02;
        private System.Windows.Forms.Label labelCelda_01_02;
        private System.Windows.Forms.Panel panelCelda_01_01;
        private System.Windows.Forms.Label labelCelda_01_01;
        private System.Windows.Forms.Panel panelCelda_01_00;
        private System.Windows.Forms.Label labelCelda_01_00;
        private System.Windows.Forms.Label label98;
        private System.Windows.Forms.Label label105;
        private System.Windows.Forms.Label label106;
        private System.Windows.Forms.Label label107;
        private System.Windows.Forms.Label label108;
        private System.Windows.Forms.Label label109;
        private System.Windows.Forms.Label label116;
        private System.Windows.Forms.Label label117;
        private System.Windows.Forms.Label label118;
        private System.Windows.Forms.Label label119;
        private System.Windows.Forms.Label label120;
        private System.Windows.Forms.Label label121;
        private System.Windows.Forms.Label label122;
        private System.Windows.Forms.Label label123;
        private System.Windows.Forms.Label label124;
        private System.Windows.Forms.DateTimePicker dateTimePickerFechaReferenciaCaptura;
        private System.Windows.Forms.TextBox textBoxLunes;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.TextBox textBoxSabado;
        private System.Windows.Forms.TextBox textBoxViernes;
        private System.Windows.Forms.TextBox textBoxJueves;
        private System.Windows.Forms.TextBox textBoxMiercoles;
        private System.Windows.Forms.TextBox textBoxMartes;
        private System.Windows.Forms.TextBox textBoxProfesor;
        private System.Windows.Forms.PictureBox pictureBoxPROFESOR;
        private System.Windows.Forms.Panel panelModo;
        private System.Windows.Forms.PictureBox pictureBoxSIN_FOTO;
        private System.Windows.Forms.BindingSource fotografiaBindingSource;
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.FotografiaTableAdapter fotografiaTableAdapter;
        private escolarDataSet escolarDataSet1;
        private System.Windows.Forms.BindingSource inasistenciasBindingSource;
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.InasistenciasTableAdapter inasistenciasTableAdapter;
        private System.Windows.Forms.Button buttonBuscaProfesor;
        private System.Windows.Forms.LinkLabel linkLabelBuscaProfesor;
        /// <summary>
        /// Hidden together with panelJUSTIFICANDO_FALTAS by timerCargando_Tick when GRUPO_USUARIO
        /// contains neither the supervisor group name nor the attendance-control group name.
        /// </summary>
        private System.Windows.Forms.Panel panelCAPTURANDO_FALTAS;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.RadioButton radioButtonFALTA_ENTRADA_SALIDA;
        private System.Windows.Forms.RadioButton radioButtonFALTA_SALIDA;
        private System.Windows.Forms.RadioButton radioButtonFALTA_ENTRADA;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Button buttonTIPO_FUNCIONALIDAD_CAP;
        private System.Windows.Forms.Panel panelJUSTIFICANDO_FALTAS;
        private System.Windows.Forms.Button buttonTIPO_FUNCIONALIDAD_JUS;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.Button button1;
        private System.Windows.Forms.RadioButton radioButton1;
        private System.Windows.Forms.RadioButton radioButton2;
        private System.Windows.Forms.RadioButton radioButton3;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.TextBox textBoxJustificaciones;
        private System.Windows.Forms.ComboBox comboBoxJustificaciones;
        private System.Windows.Forms.BindingSource justificacionesInasistenciasProfesoresBindingSource;
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.JustificacionesInasistenciasProfesoresTableAdapter justificacionesInasistenciasProfesoresTableAdapter;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.Panel panelDias;
        private System.Windows.Forms.Panel panelSabado;
        private System.Windows.Forms.Panel panelViernes;
        private System.Windows.Forms.Panel panelJueves;
        private System.Windows.Forms.Panel panelMiercoles;
        private System.Windows.Forms.Panel panelMartes;
        private System.Windows.Forms.Panel panelLunes;
        private System.Windows.Forms.Panel panelConfirmacion;
        private System.Windows.Forms.Button buttonConfirmar;
        private System.Windows.Forms.Button buttonCancelar;
        private System.Windows.Forms.Label labelAvisoRenglon1;
        private System.Windows.Forms.Label labelAvisoRenglon2;
        private System.Windows.Forms.Timer timerRemarcaAviso;
        private System.Windows.Forms.BindingSource profesoresInasistenciasBindingSource;
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.Profesores_InasistenciasTableAdapter profesores_InasistenciasTableAdapter;
        private System.Windows.Forms.TabPage tabPage3;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.DateTimePicker dateTimePickerFechaReferenciaReportes;
        private System.Windows.Forms.BindingSource datosBaseEnvioInasistenciasBindingSource;
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.DatosBase_EnvioInasistenciasTableAdapter datosBase_EnvioInasistenciasTableAdapter;
        private System.Windows.Forms.BindingSource diasReferenciaDelHorarioDondeOcurrioLaFaltaMatBindingSource;
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.DiasReferenciaDelHorarioDondeOcurrioLaFalta_MatTableAdapter diasReferenciaDelHorarioDondeOcurrioLaFalta_MatTableAdapter;
        private System.Windows.Forms.BindingSource diasReferenciaDelHorarioDondeOcurrioLaFaltaActBindingSource;
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.DiasReferenciaDelHorarioDondeOcurrioLaFalta_ActTableAdapter diasReferenciaDelHorarioDondeOcurrioLaFalta_ActTableAdapter;
        private System.Windows.Forms.DataGridView dataGridViewTablaFaltas;
        private System.Windows.Forms.Button buttonVerReporteInasistencias;
        private System.Windows.Forms.Button buttonGenerarArchivoExcel;
        private System.Windows.Forms.BindingSource profesoresImpresionReporteRevisionFaltasBindingSource;
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.Profesores_Impresion_ReporteRevisionFaltasTableAdapter profesores_Impresion_ReporteRevisionFaltasTableAdapter;
        private System.Windows.Forms.Label label15;
        private System.Windows.Forms.Label label16;
        private System.Windows.Forms.TextBox textBoxModImpresion;
        private System.Windows.Forms.ComboBox comboBoxModImpresion;
        private System.Windows.Forms.BindingSource edificiosBindingSource;
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.EdificiosTableAdapter edificiosTableAdapter;
        private System.Windows.Forms.BindingSource edificiosxPisoBindingSource;
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.EdificiosxPisoTableAdapter edificiosxPisoTableAdapter;
        private System.Windows.Forms.Button buttonRevisionImpresa;
        private System.Windows.Forms.Panel panelRevisionPrevia;
        private Microsoft.Reporting.WinForms.ReportViewer reportViewerRevisionPrevia;
        private System.Windows.Forms.BindingSource DatosBase_EnvioInasistenciasBindingSource;
        private System.Windows.Forms.Button buttonCerrarRevision;
        private System.Windows.Forms.Button buttonAtencion;
        private System.Windows.Forms.BindingSource fechaActualBindingSource;
        private ListasAsistenciaProfesores.escolarDataSetTableAdapters.FechaActualTableAdapter fechaActualTableAdapter;
        private System.Windows.Forms.TextBox textBoxFecha;
        private System.Windows.Forms.TextBox textBoxFechaReferenciaCaptura;
        private System.Windows.Forms.TextBox textBoxFechaReferenciaReportes;
        private Microsoft.Reporting.WinForms.ReportViewer reportViewerListasAsistenciaProfesoresES;
        /// <summary>
        /// Started by the Load handler and stopped on its first tick, so it serves as a one-shot
        /// deferral of the startup work.
        /// </summary>
        private System.Windows.Forms.Timer timerCargando;
        private System.Windows.Forms.DataGridViewTextBoxColumn DEP;
        private System.Windows.Forms.DataGridViewTextBoxColumn RPE;
        private System.Windows.Forms.DataGridViewTextBoxColumn NOMBRE;
        private System.Windows.Forms.DataGridViewTextBoxColumn MATERIA;
        private System.Windows.Forms.DataGridViewTextBoxColumn INI;
        private System.Windows.Forms.DataGridViewTextBoxColumn FIN;
        private System.Windows.Forms.DataGridViewTextBoxColumn DIAS;
        private System.Windows.Forms.DataGridViewTextBoxColumn NOM;
        private System.Windows.Forms.DataGridViewTextBoxColumn PER;
        private System.Windows.Forms.DataGridViewTextBoxColumn TIPO;
        private System.Windows.Forms.DataGridViewTextBoxColumn FECHA;
        private System.ComponentModel.IContainer components = null;

        #endregion

        #region VARIABLES DE LA FORMA

        /// <summary>
        /// Grid of cell controls indexed [row, column], 6 rows by 15 columns. Only the array is
        /// allocated here, so every element is null until something assigns it.
        /// </summary>
        CtrlCelda[,] CELDAS = new CtrlCelda[6, 15];
        /// <summary>
        /// String grid with the same [6, 15] shape as CELDAS, so any index pair that is valid for
        /// one array is valid for the other.
        /// </summary>
        string[,] INFO_CELDAS = new string[6, 15];
        /// <summary>
        /// Empty until the constructor stores the caller's connection string.
        /// cambiaCadenasDeConexion then copies this value into every adapter.
        /// </summary>
        string CADENA_CONEXION = "";
        //Parametros
        enum ModalidadFirmas { PorFacultad, PorJornada } ModalidadFirmas MODALIDAD_FIRMAS = ModalidadFirmas.PorJornada;
        /// <summary>
        /// Print mode starts as Todas. The enum field on the line above starts as PorJornada in the
        /// same way.
        /// </summary>
        enum ModalidadImpresion { Todas, BuscarProfesor, Individual } ModalidadImpresion MODALIDAD_IMPRESION = ModalidadImpresion.Todas;
        /// <summary>
        /// List type starts as EntradaSalida until something changes it.
        /// </summary>
        enum TiposListas { Entrada, Salida, EntradaSalida, SalidaEntrada } TiposListas TIPOS_LISTAS = TiposListas.EntradaSalida;
        String CLAVE_CICLO_ESCOLAR = "";
        String PERIODO = "";
        /// <summary>
        /// Untyped ArrayList, so its items come back as object and must be cast when they are read.
        /// </summary>
        ArrayList PROFESORES = new ArrayList();
        /// <summary>
        /// Default hour range as decimals. 22 minus 7 gives 15, which equals the column count of
        /// CELDAS and INFO_CELDAS.
        /// </summary>
        decimal HORA_INICIO = 7;
        decimal HORA_FINAL = 22;
        /// <summary>
        /// Filled from the first row of the facultad table in revisaSubEntidadProfesores. If that
        /// table has no rows, it stays empty and the "015" branch does not run.
        /// </summary>
        String ID_DEPENDENCIA = "";
        String DIA = "";
        string DESCRIPCION_FECHA = "";
        /// <summary>
        /// Replaced with the result of ciclosEscolaresTableAdapter.GetData in cargaParametros. The
        /// empty table created here only covers the time before that call.
        /// </summary>
        System.Data.DataTable CICLOS = new System.Data.DataTable();
        decimal RPE_PROFESOR = -1;       //Utilizado para la busqueda previa de un profesor
        string NOMBRE_PROFESOR = "";     //Utilizado para la busqueda previa de un profesor
        /// <summary>
        /// Set from the constructor argument after trimming and upper-casing, then possibly
        /// overwritten by revisaGrupoUsuario. timerCargando_Tick tests it with Contains, so any
        /// value that includes either group name keeps the absence panels visible.
        /// </summary>
        string GRUPO_USUARIO = "";
        int FICHA_ACTUAL = 0;
        /// <summary>
        /// Comes from the "nombre" column of the same first facultad row as ID_DEPENDENCIA, so the
        /// two fields always come from one row.
        /// </summary>
        string NOMBRE_FACULTAD = "";
        System.Data.DataTable EDIFICIOS = new System.Data.DataTable();
        string TIPO_ENTRADA = "E";
        string CLAVE_ENTIDAD = "%";
        /// <summary>
        /// Both keys start as "%". Only CLAVE_SUBENTIDAD is replaced, from the dialog's answer, and
        /// only when ID_DEPENDENCIA is "015".
        /// </summary>
        string CLAVE_SUBENTIDAD = "%";
        /// <summary>
        /// Read back from FormDefineSubEntidad. A value of 1 adds JORNADA MIXTA to the window
        /// title, and any other value adds JORNADA NORMAL.
        /// </summary>
        int JORNADA_LIBRE = 0;
        /// <summary>
        /// new DateTime() yields DateTime.MinValue, so both week bounds hold that value until
        /// something assigns real dates.
        /// </summary>
        DateTime INICIO_SEMANA = new DateTime();
        DateTime TERMINO_SEMANA = new DateTime();
        System.Data.DataTable JUSTIFICACIONES = new System.Data.DataTable();
        string JUSTIFICACION = "";
        string TIPO_FALTA = "";
        int HORAS_INASISTENCIA = 0;
        System.Data.DataTable INASISTENCIAS = new System.Data.DataTable();
        bool CELDAS_ENLAZADAS = false;
        string TIPO_ACCION = "";                        //CAPTURANDO_FALTAS O JUSTIFICANDO_FALTAS
        bool REMARCA_AVISO = true;                      //Determina si el aviso oscila
        string DESC_FECHAS_REPORTE = "";                //Determina la fecha del reporte de ausencias
        string BUSCA_ESPACIOS_BLANCOS = "";
        bool PERMITIR_AJUSTES = false;
        string MSG_PERMITIR_AJUSTES_CLAVES = "";
        string MSG_PERMITIR_AJUSTES = "";
        ArrayList MSG_AJUSTES_REALIZADOS = new ArrayList();

        #endregion

        /// <summary>
        /// grupo must not be null, because Trim is called on it directly. cambiaCadenasDeConexion
        /// dereferences each adapter's Connection, so it runs after InitializeComponent has built
        /// the components. No database or directory call happens here; those wait until after Load.
        /// </summary>
        public FormListasAsistenciaProfesores(string cadena_conexion, string grupo)
        {
            InitializeComponent();
            CADENA_CONEXION = cadena_conexion;
            GRUPO_USUARIO = grupo.Trim().ToUpper();           //SUPERVISORESESCOLARVISUAL, JEFESCYC, FACULTAD, ETC
            cambiaCadenasDeConexion();
        }

        /// <summary>
        /// Replaces GRUPO_USUARIO when the current Windows account belongs to a directory group
        /// whose text contains SUPERVISORESESCOLARVISUAL or CONTROLASISTENCIAS. The names are
        /// checked in that order, so the supervisor group wins when both match. If the search
        /// throws, finds no account or returns no memberships, GRUPO_USUARIO keeps the
        /// constructor's value.
        /// </summary>
        private void revisaGrupoUsuario()
        {
            //Primero identifiquemos si es Supervisor o Control de Asistencias
            //************************************************************************
            String objName = System.Security.Principal.WindowsIdentity.GetCurrent().Name;
            objName = objName.Substring(objName.IndexOf('\\') + 1);
            // The search root is the "directorio" application setting. The account name is escaped
            // before it goes into the filter, so characters such as '*' or '(' match literally.
            DirectorySearcher dsSearcher = new DirectorySearcher(new DirectoryEntry(Properties.Settings.Default.directorio));
            //Buscamos con el nombre de Usuario
            dsSearcher.Filter = String.Format("sAMAccountName={0}", escapaFiltroLdap(objName));
            // Only memberOf is requested, and it is the only property read from the result below.
            dsSearcher.PropertiesToLoad.Add("memberOf");
            StringBuilder membresiasbuilder = new StringBuilder();
            SearchResult sResult = null;
            try
            {
                // FindOne returns null when no account matches. Any exception is caught below and
                // handled the same way, leaving GRUPO_USUARIO unchanged.
                sResult = dsSearcher.FindOne();
            }
            catch
            {
                sResult = null;
            }
            if (sResult != null)
            {
                // Counts the group entries returned for the account. With zero entries the builder
                // stays empty and neither group check runs.
                int properyCount = sResult.Properties["memberOf"].Count;
                if (properyCount > 0)
                {
                    for (int p = 0; p < properyCount; p++)
                    {
                        // Each memberOf value is a group distinguished name. The values are joined
                        // with newlines so that one upper-cased Contains check searches all of
                        // them. A match can therefore come from any part of any entry, not only
                        // from a whole group name.
                        membresiasbuilder.Append((String)sResult.Properties["memberOf"][p]);
                        membresiasbuilder.Append("\n");
                    }
                    // Both the joined text and the literals are upper case, so the comparison
                    // ignores the case used in the directory.
                    if (membresiasbuilder.ToString().ToUpper().Contains("SUPERVISORESESCOLARVISUAL"))
                        GRUPO_USUARIO = "SUPERVISORESESCOLARVISUAL";
                    else if (membresiasbuilder.ToString().ToUpper().Contains("CONTROLASISTENCIAS"))
                        GRUPO_USUARIO = "CONTROLASISTENCIAS";
                }
            }

        }

        //Escapa los caracteres especiales de un valor para un filtro LDAP
        private static string escapaFiltroLdap(string valor)
        {
            // Replaces backslash, asterisk, both parentheses and the null character with a
            // backslash followed by the character's two-digit hex code, and appends every other
            // character unchanged. For example, "a*(b)" becomes "a\2a\28b\29". Each input
            // character is handled exactly once, so an inserted backslash is never escaped again.
            // Empty input gives an empty string, and null input throws on the foreach.
            StringBuilder resultado = new StringBuilder();
            foreach (char c in valor)
            {
                switch (c)
                {
                    case '\\': resultado.Append("\\5c"); break;
                    case '*': resultado.Append("\\2a"); break;
                    case '(': resultado.Append("\\28"); break;
                    case ')': resultado.Append("\\29"); break;
                    case '\0': resultado.Append("\\00"); break;
                    default: resultado.Append(c); break;
                }
            }
            return resultado.ToString();
        }

        private void revisaSubEntidadProfesores()
        {
            //Primero recuperamos la dependencia
            //******************************
            System.Data.DataTable ENTIDAD = facultadTableAdapter.GetData();
            // Only the first row is used. With no rows, ID_DEPENDENCIA and NOMBRE_FACULTAD keep
            // their earlier values, which are empty at startup.
            if (ENTIDAD.Rows.Count > 0)
            {
                ID_DEPENDENCIA = ENTIDAD.Rows[0]["id_dependencia"].ToString();
                NOMBRE_FACULTAD = ENTIDAD.Rows[0]["nombre"].ToString();
            }

            //Preguntemos al usuario si es de JORNADA LIBRE
            //*********************************************
            if (ID_DEPENDENCIA == "015")
            {
                // ID_DEPENDENCIA is already known to be "015" here, so this call removes tabPage2
                // before the dialog appears.
                aplicaVisibilidadHorarioHabitat();
                FormDefineSubEntidad form = new FormDefineSubEntidad();
                // ShowDialog blocks until the dialog closes, so the two values below are read only
                // after the user has finished with it.
                form.ShowDialog();
                CLAVE_SUBENTIDAD = form.CLAVE_SUBENTIDAD;
                JORNADA_LIBRE = form.JORNADA_LIBRE;
                string tipo_jornada = JORNADA_LIBRE == 1 ? "JORNADA MIXTA" : "JORNADA NORMAL";     
                // Appends to the current title, giving for example "<title> (JORNADA NORMAL)" when
                // JORNADA_LIBRE is 0.
                this.Text += " (" + tipo_jornada + ")";
            }

        }

        /// <summary>
        /// Keeps tabPage2 out of the tab control for dependency "015" and puts it back for any
        /// other dependency. The Contains checks mean repeated calls leave the tabs unchanged.
        /// </summary>
        private void aplicaVisibilidadHorarioHabitat()
        {
            if (ID_DEPENDENCIA == "015")
            {
                if (tabControlListasAsistenciasProfesores.TabPages.Contains(tabPage2))
                    tabControlListasAsistenciasProfesores.TabPages.Remove(tabPage2);
            }
            else
            {
                if (!tabControlListasAsistenciasProfesores.TabPages.Contains(tabPage2))
                {
                    int TOTAL_TABS = tabControlListasAsistenciasProfesores.TabPages.Count;
                    // Reinserts at index 1 when at least one tab exists, or at index 0 when the
                    // control is empty, so Insert never receives an index past the end.
                    int POSICION = Math.Min(1, TOTAL_TABS);
                    tabControlListasAsistenciasProfesores.TabPages.Insert(POSICION, tabPage2);
                }
            }
        }

        //Establece todas las cadenas de conexión
        private void cambiaCadenasDeConexion()
        {
            // Covers every table adapter field declared above. This must finish before any GetData
            // call, and the first of those runs in revisaSubEntidadProfesores during the startup
            // tick.
            ciclosEscolaresTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            datosBase_EnvioInasistenciasTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            diasReferenciaDelHorarioDondeOcurrioLaFalta_ActTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            diasReferenciaDelHorarioDondeOcurrioLaFalta_MatTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            facultadTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            fotografiaTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            Impresion_ListasAsistenciaProfesoresTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            inasistenciasTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            justificacionesInasistenciasProfesoresTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            profesores_InasistenciasTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            profesores_Impresion_ReporteRevisionFaltasTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            edificiosTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            edificiosxPisoTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
            fechaActualTableAdapter.Connection.ConnectionString = CADENA_CONEXION;
        }

        private void FormListasAsistenciaProfesores_Load(object sender, EventArgs e)
        {
            // Load only starts the timer. The directory search, the database reads and the
            // possible modal dialog run on a later tick, after Load has returned.
            timerCargando.Start();
        }

        // Colgador temporal 
        private void timerCargando_Tick(object sender, EventArgs e)
        {
            // Stopped first because ShowDialog in revisaSubEntidadProfesores runs its own message
            // loop, and a timer still running could tick again inside it and repeat the startup.
            timerCargando.Stop();
            //Decidimos si visualizamos o no el panel de Control de Faltas
            revisaGrupoUsuario();
            // Runs after revisaGrupoUsuario so that the group check below sees the final
            // GRUPO_USUARIO. It also sets ID_DEPENDENCIA and the sub-entity before cargaParametros
            // runs.
            revisaSubEntidadProfesores();
            // For example, a constructor group of "JEFESCYC" with no matching directory membership
            // hides both panels, while "CONTROLASISTENCIAS" keeps them visible.
            if (!GRUPO_USUARIO.Contains("SUPERVISORESESCOLARVISUAL") && !GRUPO_USUARIO.Contains("CONTROLASISTENCIAS"))
            {
                panelCAPTURANDO_FALTAS.Visible = false;
                panelJUSTIFICANDO_FALTAS.Visible = false;
            }
            //*****************************************************

            cargaParametros();
            // Started only after cargaParametros has set the combos, the date picker and CICLOS.
            timerCargaYConfigura.Start();
        }

        //Carga parámetros de inicio
        private void cargaParametros()
        {
            //*********************
            //PARAMETROS PREDEFINIDOS
            //*********************
            comboBoxModalidad.SelectedIndex = 0;
            // Setting SelectedIndex to 0 requires each combo to hold at least one item, otherwise
            // ArgumentOutOfRangeException is thrown. If the index actually changes,
            // SelectedIndexChanged is raised for any attached handler.
            comboBoxModImpresion.SelectedIndex = 0;
            comboBoxTipo.SelectedIndex = 0;
            // Reads the fecha_actual column of the first row as text, converts it with
            // convierteCadenaAFecha and reads Value from the result. Both a returned row and a
            // converted value are needed before the picker is set.
            dateTimePickerFecha.Value = convierteCadenaAFecha(fechaActualTableAdapter.GetData().Rows[0]["fecha_actual"].ToString()).Value;

            //CARGA CICLOS
            CICLOS = ciclosEscolaresTableAdapter.GetData();
            // CICLOS, loaded just above, stays in a field for later steps. The start-hour combo is
            // then reset to its first entry in the same way as the other combos.
            comboBoxHoraInicio.SelectedIndex = 0;
        }

    }
}
