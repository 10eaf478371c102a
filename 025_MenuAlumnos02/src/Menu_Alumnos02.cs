/*
 * A Windows Forms menu that opens student-administration windows. Alumnos02 receives four session
 * strings (connection string, dependency id, group, user) at construction. Each of its public
 * methods builds a new form from some of those strings and shows it without blocking. FormPrueba
 * takes the same four strings, creates one Alumnos02, and wires each button's Click to exactly one
 * of its methods. Every click creates a new window, so several copies of the same window can be
 * open at once.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Menu_Alumnos02
{
    public class Alumnos02
    {
        /// <summary>
        /// These four values are set only by the constructor and are never changed afterwards.
        /// Every form opened by this class receives some subset of them.
        /// </summary>
        private string CADENA_CONEXION = "";
        private string ID_DEPENDENCIA = "";
        private string GRUPO = "";
        private string USUARIO = "";

        /// <summary>
        /// Each call to the matching method reassigns its field, so the field refers only to the
        /// most recently opened window. Earlier windows stay open because Show returns immediately
        /// and does not wait for the user.
        /// </summary>
        private Pre_Registro.FormRegistra FormPre_Registro = null;
        private IncorporarAlumnosDeNuevoIngreso.FormIncorporarAlumnosDeNuevoIngreso FormIncorpora = null;    
        private ListadoAlumnos_ExamenMedico.FormListadoAlumnosExamenMedico FormListadoAlumnosExamenMedico = null;
        private EnvioCorreo_NuevoIngreso.CorreoConFichaDePago _CorreoConFichaDePago = null;
        private AsignaFotosAlumnos.FormAsignaFotosAlumnos _FormAsignaFotosAlumnos = null;
        private Actualiza_Inscritos.FActualizar formActualizar = null;
        private ActualizaPagosAlumnosPorArchivo.FormActualizaPagos _ActualizaPagosAlumnosPorArchivo = null;
        private AlumnosPagos_CapturaRevision.FormCapturaRevision _AlumnosPagos_CapturaRevision = null;
        private Importacion_DUI.FSeleccionaIndividual_Todos _FSeleccionaIndividual_Todos = null;
        private ListasDeExamenesProfesionalesYDeGrado.FormExamenesProfesionales_Grado _FormExamenesProfesionales_Grado = null;
        private AlumnosPosgrado_TerminaronEstudios.FormListadoAlumnosTerminaron _FormListadoAlumnosTerminaron = null;        
        private EnviarCorreo_CopiaParaVarios.FormEnvio _FormEnvio = null;

        /// <summary>
        /// The values are stored as given, with no checks. A null or empty string reaches every
        /// form that is later opened with it.
        /// </summary>
        public Alumnos02(string cadena_conexion, string id_dependencia, string grupo, string usuario)
        {
            CADENA_CONEXION = cadena_conexion;
            ID_DEPENDENCIA = id_dependencia;
            GRUPO = grupo;
            USUARIO = usuario;
        }

        public void RegistroDeHuellas()
        {
            FormPre_Registro = new Pre_Registro.FormRegistra( CADENA_CONEXION );
            FormPre_Registro.Show();
        }

        public void AlumnosDeNuevoIngreso_IncorporarAlumnos()
        {
            FormIncorpora = new IncorporarAlumnosDeNuevoIngreso.FormIncorporarAlumnosDeNuevoIngreso( CADENA_CONEXION );
            FormIncorpora.Show();
        }

        public void AlumnosDeNuevoIngreso_AsignarHorario()
        {
            // This form is held in a local variable rather than a field. It takes user before
            // dependency id, which is not the order of this class's constructor, so take care when
            // editing the arguments.
            Asigna_Grupos_Curso_Basico.FAsignarGrupos a = new Asigna_Grupos_Curso_Basico.FAsignarGrupos( CADENA_CONEXION, USUARIO, ID_DEPENDENCIA );
            a.Show();
        }

        public void AlumnosDeNuevoIngreso_GenerarPaquetes()
        {
            Asigna_Grupos_Curso_Basico.FGeneraPaquetes a = new Asigna_Grupos_Curso_Basico.FGeneraPaquetes( CADENA_CONEXION );
            a.Show();
        }

        public void AlumnosDeNuevoIngreso_ExamenMedico()
        {            
            FormListadoAlumnosExamenMedico = new ListadoAlumnos_ExamenMedico.FormListadoAlumnosExamenMedico( CADENA_CONEXION );
            FormListadoAlumnosExamenMedico.Show();
        }

        public void EnviarCorreosAAlumnos_AAlumnosDeNuevoIngreso()
        {
            _CorreoConFichaDePago = new EnvioCorreo_NuevoIngreso.CorreoConFichaDePago( CADENA_CONEXION );
            _CorreoConFichaDePago.Show();
        }
        public void EnviarCorreosAAlumnos_EnviarCopiaParaVarios()
        {
            // Besides the connection string, this window receives the fixed text "Alumnos". The
            // group, user and dependency values are not passed to it.
            _FormEnvio = new EnviarCorreo_CopiaParaVarios.FormEnvio(CADENA_CONEXION, "Alumnos");
            _FormEnvio.Show();
        }

        public void ActualizaFotos()
        {            
            _FormAsignaFotosAlumnos = new AsignaFotosAlumnos.FormAsignaFotosAlumnos( CADENA_CONEXION );
            _FormAsignaFotosAlumnos.Show();
        }

        public void VerificacionDeEstatus_Actual()
        {
            // Of the status and payment windows, only this one also receives the dependency id.
            formActualizar = new Actualiza_Inscritos.FActualizar(CADENA_CONEXION, ID_DEPENDENCIA);
            formActualizar.Show();
        }

        public void VerificacionDeEstatus_ActualYPagos()
        {
            _ActualizaPagosAlumnosPorArchivo = new ActualizaPagosAlumnosPorArchivo.FormActualizaPagos(CADENA_CONEXION);
            _ActualizaPagosAlumnosPorArchivo.Show();
        }

        public void VerificacionDeEstatus_RevisionDePagos()
        {
            _AlumnosPagos_CapturaRevision = new AlumnosPagos_CapturaRevision.FormCapturaRevision( CADENA_CONEXION );            
            _AlumnosPagos_CapturaRevision.Show();
        }

        public void IncorporarCalificacionesDeInglesDUI()
        {
            // The arguments go in the order connection, user, dependency, then a constant false.
            // That order matches the schedule form above, not this class's constructor.
            _FSeleccionaIndividual_Todos = new Importacion_DUI.FSeleccionaIndividual_Todos( CADENA_CONEXION, USUARIO, ID_DEPENDENCIA, false);
            _FSeleccionaIndividual_Todos.Show();
        }

        public void AlumnosTitulados_CapturarDatos()
        {
            // The titled-students window gets a modified group name. string.Replace is ordinal and
            // case-sensitive and changes every occurrence. For example, "X_AdministradoresAlumnos"
            // becomes "X_SupervisoresEscolarVisual", while a group without that exact text passes
            // through unchanged. A null GRUPO throws here, before any form is created.
            string grupo_super = GRUPO.Replace("AdministradoresAlumnos", "SupervisoresEscolarVisual");
            _FormExamenesProfesionales_Grado = new ListasDeExamenesProfesionalesYDeGrado.FormExamenesProfesionales_Grado( CADENA_CONEXION, grupo_super );
            _FormExamenesProfesionales_Grado.Show();
        }

        public void AlumnosTitulados_ListadoPosgrado()
        {
            _FormListadoAlumnosTerminaron = new AlumnosPosgrado_TerminaronEstudios.FormListadoAlumnosTerminaron( CADENA_CONEXION );
            _FormListadoAlumnosTerminaron.Show();
        }
    }

    public class FormPrueba : Form
    {
        private Button buttonRegistroDeHuellas;
        private Label label1;
        private Button buttonAlumnosDeNuevoIngreso_IncorporarAlumnos;
        private Button buttonAlumnosDeNuevoIngreso_AsignarHorario;
        private Button buttonAlumnosDeNuevoIngreso_ExamenMedico;
        private Button buttonAlumnosDeNuevoIngreso_EnviarCorreo;
        private Button buttonActualizaFotos;
        private Label label2;
        private Button buttonVerificacionDeEstatus_Actual;
        private Button buttonVerificacionDeEstatus_ActualYPagos;
        private Button buttonIncorporarCalificacionesDeInglesDUI;
        private Label label3;
        private Button buttonAlumnosTitulados_CapturarDatos;
        private Button buttonAlumnosTitulados_ListadoPosgrado;
        private Button buttonRevisionDePagos;
        private Label label4;
        private Button buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios;

        private string CADENA_CONEXION = "";
        private string ID_DEPENDENCIA = "";
        private string GRUPO = "";
        private string USUARIO = "";
        private Alumnos02 ALUMNO = null;

        /// <summary>
        /// ALUMNO is built before InitializeComponent wires the Click handlers, so it already
        /// exists when any button can fire. The four strings are kept here as well, but the
        /// handlers use only ALUMNO.
        /// </summary>
        public FormPrueba( string cadena_conexion, string id_dependencia, string grupo, string usuario )
        {
            CADENA_CONEXION = cadena_conexion;
            ID_DEPENDENCIA = id_dependencia;
            GRUPO = grupo;
            USUARIO = usuario;
            ALUMNO = new Alumnos02( CADENA_CONEXION, ID_DEPENDENCIA, GRUPO, USUARIO );
            InitializeComponent();
        }

        /// <summary>
        /// Each handler below holds no logic of its own and just forwards to one Alumnos02 method.
        /// To change what a button opens, edit that Alumnos02 method instead.
        /// </summary>
        private void buttonRegistroDeHuellas_Click(object sender, EventArgs e)
        {
            ALUMNO.RegistroDeHuellas();
        }
                
        private void buttonAlumnosDeNuevoIngreso_IncorporarAlumnos_Click(object sender, EventArgs e)
        {
            ALUMNO.AlumnosDeNuevoIngreso_IncorporarAlumnos();            
        }

        private void buttonAlumnosDeNuevoIngreso_AsignarHorario_Click(object sender, EventArgs e)
        {
            ALUMNO.AlumnosDeNuevoIngreso_AsignarHorario();
        }

        private void buttonAlumnosDeNuevoIngreso_ExamenMedico_Click(object sender, EventArgs e)
        {
           ALUMNO.AlumnosDeNuevoIngreso_ExamenMedico();
        }

        /// <summary>
        /// This handler is attached to buttonAlumnosDeNuevoIngreso_EnviarCorreo in
        /// InitializeComponent, even though the two names differ. If either one is renamed, the
        /// Click wiring must be changed to match.
        /// </summary>
        private void buttonEnviarCorreosAAlumnos_AAlumnosDeNuevoIngreso_Click(object sender, EventArgs e)
        {
            ALUMNO.EnviarCorreosAAlumnos_AAlumnosDeNuevoIngreso();
        }

        private void buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios_Click(object sender, EventArgs e)
        {
            ALUMNO.EnviarCorreosAAlumnos_EnviarCopiaParaVarios();
        }
        
        private void buttonActualizaFotos_Click(object sender, EventArgs e)
        {
            ALUMNO.ActualizaFotos();
        }

        private void buttonVerificacionDeEstatus_Actual_Click(object sender, EventArgs e)
        {
            ALUMNO.VerificacionDeEstatus_Actual();
        }

        private void buttonVerificacionDeEstatus_ActualYPagos_Click(object sender, EventArgs e)
        {
            ALUMNO.VerificacionDeEstatus_ActualYPagos();
        }

        /// <summary>
        /// This handler is bound to buttonRevisionDePagos and calls the method from the status
        /// group whose name ends in RevisionDePagos.
        /// </summary>
        private void buttonRevisionDePagos_Click(object sender, EventArgs e)
        {
            ALUMNO.VerificacionDeEstatus_RevisionDePagos();
        }

        private void buttonIncorporarCalificacionesDeInglesDUI_Click(object sender, EventArgs e)
        {
            ALUMNO.IncorporarCalificacionesDeInglesDUI();
        }

        private void buttonAlumnosTitulados_CapturarDatos_Click(object sender, EventArgs e)
        {
            ALUMNO.AlumnosTitulados_CapturarDatos();
        }

        private void buttonAlumnosTitulados_ListadoPosgrado_Click(object sender, EventArgs e)
        {
            ALUMNO.AlumnosTitulados_ListadoPosgrado();
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// InitializeComponent never assigns components, so Dispose skips it and only reaches
        /// base.Dispose. Controls added to Controls are disposed by the base Form.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The controls sit in one column: labels at x 56, top-level buttons at x 59, grouped
        /// buttons indented to x 96, and each group starts below its label. Tab order follows
        /// TabIndex, not screen position. The buttons at y 315 (TabIndex 14) and y 185 (TabIndex
        /// 16) come last, although on screen they sit within the status and email groups.
        /// </summary>
        private void InitializeComponent()
        {
            this.buttonRegistroDeHuellas = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.buttonAlumnosDeNuevoIngreso_IncorporarAlumnos = new System.Windows.Forms.Button();
            this.buttonAlumnosDeNuevoIngreso_AsignarHorario = new System.Windows.Forms.Button();
            this.buttonAlumnosDeNuevoIngreso_ExamenMedico = new System.Windows.Forms.Button();
            this.buttonAlumnosDeNuevoIngreso_EnviarCorreo = new System.Windows.Forms.Button();
            this.buttonActualizaFotos = new System.Windows.Forms.Button();
            this.label2 = new System.Windows.Forms.Label();
            this.buttonVerificacionDeEstatus_Actual = new System.Windows.Forms.Button();
            this.buttonVerificacionDeEstatus_ActualYPagos = new System.Windows.Forms.Button();
            this.buttonIncorporarCalificacionesDeInglesDUI = new System.Windows.Forms.Button();
            this.label3 = new System.Windows.Forms.Label();
            this.buttonAlumnosTitulados_CapturarDatos = new System.Windows.Forms.Button();
            this.buttonAlumnosTitulados_ListadoPosgrado = new System.Windows.Forms.Button();
            this.buttonRevisionDePagos = new System.Windows.Forms.Button();
            this.label4 = new System.Windows.Forms.Label();
            this.buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // buttonRegistroDeHuellas
            // 
            this.buttonRegistroDeHuellas.Location = new System.Drawing.Point(59, 12);
            this.buttonRegistroDeHuellas.Name = "buttonRegistroDeHuellas";
            this.buttonRegistroDeHuellas.Size = new System.Drawing.Size(121, 23);
            this.buttonRegistroDeHuellas.TabIndex = 0;
            this.buttonRegistroDeHuellas.Text = "Registro de Huellas";
            this.buttonRegistroDeHuellas.UseVisualStyleBackColor = true;
            this.buttonRegistroDeHuellas.Click += new System.EventHandler(this.buttonRegistroDeHuellas_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(56, 38);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(135, 13);
            this.label1.TabIndex = 1;
            this.label1.Text = "Alumnos de Nuevo Ingreso";
            // 
            // buttonAlumnosDeNuevoIngreso_IncorporarAlumnos
            // 
            this.buttonAlumnosDeNuevoIngreso_IncorporarAlumnos.Location = new System.Drawing.Point(96, 54);
            this.buttonAlumnosDeNuevoIngreso_IncorporarAlumnos.Name = "buttonAlumnosDeNuevoIngreso_IncorporarAlumnos";
            this.buttonAlumnosDeNuevoIngreso_IncorporarAlumnos.Size = new System.Drawing.Size(130, 23);
            this.buttonAlumnosDeNuevoIngreso_IncorporarAlumnos.TabIndex = 2;
            this.buttonAlumnosDeNuevoIngreso_IncorporarAlumnos.Text = "Incorporar Alumnos";
            this.buttonAlumnosDeNuevoIngreso_IncorporarAlumnos.UseVisualStyleBackColor = true;
            this.buttonAlumnosDeNuevoIngreso_IncorporarAlumnos.Click += new System.EventHandler(this.buttonAlumnosDeNuevoIngreso_IncorporarAlumnos_Click);
            // 
            // buttonAlumnosDeNuevoIngreso_AsignarHorario
            // 
            this.buttonAlumnosDeNuevoIngreso_AsignarHorario.Location = new System.Drawing.Point(96, 84);
            this.buttonAlumnosDeNuevoIngreso_AsignarHorario.Name = "buttonAlumnosDeNuevoIngreso_AsignarHorario";
            this.buttonAlumnosDeNuevoIngreso_AsignarHorario.Size = new System.Drawing.Size(130, 23);
            this.buttonAlumnosDeNuevoIngreso_AsignarHorario.TabIndex = 3;
            this.buttonAlumnosDeNuevoIngreso_AsignarHorario.Text = "Asignar Horario";
            this.buttonAlumnosDeNuevoIngreso_AsignarHorario.UseVisualStyleBackColor = true;
            this.buttonAlumnosDeNuevoIngreso_AsignarHorario.Click += new System.EventHandler(this.buttonAlumnosDeNuevoIngreso_AsignarHorario_Click);
            // 
            // buttonAlumnosDeNuevoIngreso_ExamenMedico
            // 
            this.buttonAlumnosDeNuevoIngreso_ExamenMedico.Location = new System.Drawing.Point(96, 114);
            this.buttonAlumnosDeNuevoIngreso_ExamenMedico.Name = "buttonAlumnosDeNuevoIngreso_ExamenMedico";
            this.buttonAlumnosDeNuevoIngreso_ExamenMedico.Size = new System.Drawing.Size(164, 23);
            this.buttonAlumnosDeNuevoIngreso_ExamenMedico.TabIndex = 4;
            this.buttonAlumnosDeNuevoIngreso_ExamenMedico.Text = "Listado para Examen Médico";
            this.buttonAlumnosDeNuevoIngreso_ExamenMedico.UseVisualStyleBackColor = true;
            this.buttonAlumnosDeNuevoIngreso_ExamenMedico.Click += new System.EventHandler(this.buttonAlumnosDeNuevoIngreso_ExamenMedico_Click);
            // 
            // buttonAlumnosDeNuevoIngreso_EnviarCorreo
            // 
            this.buttonAlumnosDeNuevoIngreso_EnviarCorreo.Location = new System.Drawing.Point(96, 156);
            this.buttonAlumnosDeNuevoIngreso_EnviarCorreo.Name = "buttonAlumnosDeNuevoIngreso_EnviarCorreo";
            this.buttonAlumnosDeNuevoIngreso_EnviarCorreo.Size = new System.Drawing.Size(164, 23);
            this.buttonAlumnosDeNuevoIngreso_EnviarCorreo.TabIndex = 5;
            this.buttonAlumnosDeNuevoIngreso_EnviarCorreo.Text = "A Alumnos de Nuevo Ingreso";
            this.buttonAlumnosDeNuevoIngreso_EnviarCorreo.UseVisualStyleBackColor = true;
            this.buttonAlumnosDeNuevoIngreso_EnviarCorreo.Click += new System.EventHandler(this.buttonEnviarCorreosAAlumnos_AAlumnosDeNuevoIngreso_Click);
            // 
            // buttonActualizaFotos
            // 
            this.buttonActualizaFotos.Location = new System.Drawing.Point(59, 214);
            this.buttonActualizaFotos.Name = "buttonActualizaFotos";
            this.buttonActualizaFotos.Size = new System.Drawing.Size(121, 23);
            this.buttonActualizaFotos.TabIndex = 6;
            this.buttonActualizaFotos.Text = "Actualiza Fotos";
            this.buttonActualizaFotos.UseVisualStyleBackColor = true;
            this.buttonActualizaFotos.Click += new System.EventHandler(this.buttonActualizaFotos_Click);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(56, 240);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(115, 13);
            this.label2.TabIndex = 7;
            this.label2.Text = "Verificación de Estatus";
            // 
            // buttonVerificacionDeEstatus_Actual
            // 
            this.buttonVerificacionDeEstatus_Actual.Location = new System.Drawing.Point(96, 257);
            this.buttonVerificacionDeEstatus_Actual.Name = "buttonVerificacionDeEstatus_Actual";
            this.buttonVerificacionDeEstatus_Actual.Size = new System.Drawing.Size(139, 23);
            this.buttonVerificacionDeEstatus_Actual.TabIndex = 8;
            this.buttonVerificacionDeEstatus_Actual.Text = "Verificacion de Estatus Actual";
            this.buttonVerificacionDeEstatus_Actual.UseVisualStyleBackColor = true;
            this.buttonVerificacionDeEstatus_Actual.Click += new System.EventHandler(this.buttonVerificacionDeEstatus_Actual_Click);
            // 
            // buttonVerificacionDeEstatus_ActualYPagos
            // 
            this.buttonVerificacionDeEstatus_ActualYPagos.Location = new System.Drawing.Point(96, 286);
            this.buttonVerificacionDeEstatus_ActualYPagos.Name = "buttonVerificacionDeEstatus_ActualYPagos";
            this.buttonVerificacionDeEstatus_ActualYPagos.Size = new System.Drawing.Size(218, 23);
            this.buttonVerificacionDeEstatus_ActualYPagos.TabIndex = 9;
            this.buttonVerificacionDeEstatus_ActualYPagos.Text = "Verificación de Estatus Actual y Pagos";
            this.buttonVerificacionDeEstatus_ActualYPagos.UseVisualStyleBackColor = true;
            this.buttonVerificacionDeEstatus_ActualYPagos.Click += new System.EventHandler(this.buttonVerificacionDeEstatus_ActualYPagos_Click);
            // 
            // buttonIncorporarCalificacionesDeInglesDUI
            // 
            this.buttonIncorporarCalificacionesDeInglesDUI.Location = new System.Drawing.Point(59, 345);
            this.buttonIncorporarCalificacionesDeInglesDUI.Name = "buttonIncorporarCalificacionesDeInglesDUI";
            this.buttonIncorporarCalificacionesDeInglesDUI.Size = new System.Drawing.Size(235, 23);
            this.buttonIncorporarCalificacionesDeInglesDUI.TabIndex = 10;
            this.buttonIncorporarCalificacionesDeInglesDUI.Text = "Incorporar Calificaciones de Inglés (DUI)";
            this.buttonIncorporarCalificacionesDeInglesDUI.UseVisualStyleBackColor = true;
            this.buttonIncorporarCalificacionesDeInglesDUI.Click += new System.EventHandler(this.buttonIncorporarCalificacionesDeInglesDUI_Click);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(56, 371);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(93, 13);
            this.label3.TabIndex = 11;
            this.label3.Text = "Alumnos Titulados";
            // 
            // buttonAlumnosTitulados_CapturarDatos
            // 
            this.buttonAlumnosTitulados_CapturarDatos.Location = new System.Drawing.Point(96, 388);
            this.buttonAlumnosTitulados_CapturarDatos.Name = "buttonAlumnosTitulados_CapturarDatos";
            this.buttonAlumnosTitulados_CapturarDatos.Size = new System.Drawing.Size(139, 23);
            this.buttonAlumnosTitulados_CapturarDatos.TabIndex = 12;
            this.buttonAlumnosTitulados_CapturarDatos.Text = "Capturar Datos";
            this.buttonAlumnosTitulados_CapturarDatos.UseVisualStyleBackColor = true;
            this.buttonAlumnosTitulados_CapturarDatos.Click += new System.EventHandler(this.buttonAlumnosTitulados_CapturarDatos_Click);
            // 
            // buttonAlumnosTitulados_ListadoPosgrado
            // 
            this.buttonAlumnosTitulados_ListadoPosgrado.Location = new System.Drawing.Point(96, 418);
            this.buttonAlumnosTitulados_ListadoPosgrado.Name = "buttonAlumnosTitulados_ListadoPosgrado";
            this.buttonAlumnosTitulados_ListadoPosgrado.Size = new System.Drawing.Size(139, 23);
            this.buttonAlumnosTitulados_ListadoPosgrado.TabIndex = 13;
            this.buttonAlumnosTitulados_ListadoPosgrado.Text = "Listado Posgrado";
            this.buttonAlumnosTitulados_ListadoPosgrado.UseVisualStyleBackColor = true;
            this.buttonAlumnosTitulados_ListadoPosgrado.Click += new System.EventHandler(this.buttonAlumnosTitulados_ListadoPosgrado_Click);
            // 
            // buttonRevisionDePagos
            // 
            this.buttonRevisionDePagos.Location = new System.Drawing.Point(96, 315);
            this.buttonRevisionDePagos.Name = "buttonRevisionDePagos";
            this.buttonRevisionDePagos.Size = new System.Drawing.Size(218, 23);
            this.buttonRevisionDePagos.TabIndex = 14;
            this.buttonRevisionDePagos.Text = "Revisión de Pagos";
            this.buttonRevisionDePagos.UseVisualStyleBackColor = true;
            this.buttonRevisionDePagos.Click += new System.EventHandler(this.buttonRevisionDePagos_Click);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(56, 140);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(127, 13);
            this.label4.TabIndex = 15;
            this.label4.Text = "Enviar correos a Alumnos";
            // 
            // buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios
            // 
            this.buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios.Location = new System.Drawing.Point(96, 185);
            this.buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios.Name = "buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios";
            this.buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios.Size = new System.Drawing.Size(164, 23);
            this.buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios.TabIndex = 16;
            this.buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios.Text = "Enviar copia para varios";
            this.buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios.UseVisualStyleBackColor = true;
            this.buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios.Click += new System.EventHandler(this.buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios_Click);
            // 
            // FormPrueba
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(682, 470);
            this.Controls.Add(this.buttonEnviarCorreosAAlumnos_EnviarCopiaParaVarios);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.buttonRevisionDePagos);
            this.Controls.Add(this.buttonAlumnosTitulados_ListadoPosgrado);
            this.Controls.Add(this.buttonAlumnosTitulados_CapturarDatos);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.buttonIncorporarCalificacionesDeInglesDUI);
            this.Controls.Add(this.buttonVerificacionDeEstatus_ActualYPagos);
            this.Controls.Add(this.buttonVerificacionDeEstatus_Actual);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.buttonActualizaFotos);
            this.Controls.Add(this.buttonAlumnosDeNuevoIngreso_EnviarCorreo);
            this.Controls.Add(this.buttonAlumnosDeNuevoIngreso_ExamenMedico);
            this.Controls.Add(this.buttonAlumnosDeNuevoIngreso_AsignarHorario);
            this.Controls.Add(this.buttonAlumnosDeNuevoIngreso_IncorporarAlumnos);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.buttonRegistroDeHuellas);
            this.Name = "FormPrueba";
            this.Text = "FormPrueba";
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
