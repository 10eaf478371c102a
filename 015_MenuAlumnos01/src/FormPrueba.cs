/*
 * Test window that builds one Alumnos01 from the five session values and wires each button click
 * to one of its public entry points. The handlers hold no logic of their own, so any rule about
 * groups or coordinated programmes lives in Alumnos01. InitializeComponent lays out the buttons
 * under three captions: student lists, averages, and programme or plan changes.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Menu_Alumnos01
{
	public class FormPrueba : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Button buttonDatos;
		private System.Windows.Forms.Button buttonAutoridadesQueFirmanLasConstancias;
		private System.Windows.Forms.Button buttonSolicitudesDeAlumnos;
		private System.Windows.Forms.Button buttonListadosDeAlumnos;
		private System.Windows.Forms.Button buttonListaConMateriasPendientes;
		private System.Windows.Forms.Button buttonDocumentosAlumnos;
		private System.Windows.Forms.Button buttonCalculaPromedios_Normal;
		private System.Windows.Forms.Button buttonCalculaPromedios_Ceneval;
		/// <summary>
		/// Captions only, with no handlers; they head the groups of buttons placed below them.
		/// </summary>
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Button buttonCalculoDeMejoresPromedios;
		private System.Windows.Forms.Button buttonCalculoOrdenDeInscripcion;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.Button buttonCarrera;
		private System.Windows.Forms.Button buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Button buttonConsultasAlumnosViewer;
		
		/// <summary>
		/// Copies of the constructor arguments; they are used here only to build ALUMNO.
		/// </summary>
		private string CADENA_CONEXION = "";
		private string ID_DEPENDENCIA = "";
		private string GRUPO = "";
		private string USUARIO = "";
		private string CARRERA_COORD = "";
		/// <summary>
		/// Single instance shared by all handlers, so every window opened from this form sees the
		/// same session values.
		/// </summary>
		private Alumnos01 ALUMNO = null;

		/// <summary>
		/// InitializeComponent never assigns it, so it stays null unless other code sets it;
		/// Dispose checks for that.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		//	*************************************************

		public FormPrueba( string cadena_conexion, string id_dependencia, string grupo, string usuario, string carrera_coord )
		{
			this.CADENA_CONEXION = cadena_conexion;
			this.ID_DEPENDENCIA = id_dependencia;
			this.GRUPO = grupo;
			this.USUARIO = usuario;

			this.CARRERA_COORD = carrera_coord;

			// Created before InitializeComponent, so it already exists when the form is shown and
			// the first Click can arrive.
			this.ALUMNO = new Alumnos01( CADENA_CONEXION, ID_DEPENDENCIA, GRUPO, USUARIO, CARRERA_COORD );

			InitializeComponent();
		}

		//	*************************************************

		private void buttonDatos_Click(object sender, EventArgs e)
		{
			this.ALUMNO.Datos();
		}

		//	*************************************************

		private void buttonAutoridadesQueFirmanLasConstancias_Click(object sender, EventArgs e)
		{
			this.ALUMNO.AutoridadesQueFirmanLasConstancias();
		}

		//	*************************************************

		private void buttonSolicitudesDeAlumnos_Click(object sender, EventArgs e)
		{
			// If the group does not qualify, the click opens nothing and shows no message.
			this.ALUMNO.SolicitudesDeAlumnos();
		}

		//	*************************************************

		private void buttonListadosDeAlumnos_Click(object sender, EventArgs e)
		{
			this.ALUMNO.ListadosDeAlumnos();
		}

		//	*************************************************

		private void buttonConsultasAlumnosViewer_Click(object sender, EventArgs e)
		{
			this.ALUMNO.ConsultasAlumnosViewer();
		}

		//	*************************************************

		private void buttonListaConMateriasPendientes_Click(object sender, EventArgs e)
		{
			this.ALUMNO.ListaConMateriasPendientes();
		}

		//	*************************************************

		private void buttonDocumentosAlumnos_Click(object sender, EventArgs e)
		{
			this.ALUMNO.DocumentosAlumnos();
		}

		//	*************************************************

		private void buttonCalculaPromedios_Normal_Click(object sender, EventArgs e)
		{
			// Both averages buttons open the same form type and differ only in the calculation
			// kind Alumnos01 passes.
			this.ALUMNO.CalculaPromedios_Normal();
		}

		//	*************************************************

		private void buttonCalculaPromedios_Ceneval_Click(object sender, EventArgs e)
		{
			this.ALUMNO.CalculaPromedios_Ceneval();
		}

		//	*************************************************
		
		private void buttonCalculoDeMejoresPromedios_Click(object sender, EventArgs e)
		{
			this.ALUMNO.CalculoDeMejoresPromedios();
		}

		//	*************************************************

		private void buttonCalculoOrdenDeInscripcion_Click(object sender, EventArgs e)
		{
			this.ALUMNO.Alumnos_OrdenDeInscripcion_CalculoOrdenDeInscripcion();
		}
		
		//	*************************************************

		private void buttonCarrera_Click(object sender, EventArgs e)
		{
			// Both change buttons go through the same group and programme rewriting in Alumnos01
			// and differ only in the change kind.
			this.ALUMNO.CambiosCarrerasYPlanEstudios_Carrera();
		}

		//	*************************************************

		private void buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios_Click(object sender, EventArgs e)
		{
			this.ALUMNO.CambiosCarrerasYPlanEstudios_PlanDeEstudios();
		}

		//	<summary> 
		//	Clean up any resources being used.
		//	</summary>
		protected override void Dispose(bool disposing)
		{
			// Managed resources are released only on an explicit dispose, and the null check
			// covers the case where the container was never created.
			if( disposing )
				if (components != null)
					components.Dispose();

			// The base call always runs, so the form's handle and child controls are released
			// whichever path was taken.
			base.Dispose(disposing);
		}

		//	<summary>
		//	Required method for Designer support - do not modify
		//	the contents of this method with the code editor.
		//	</summary>
		private void InitializeComponent()
		{
            this.buttonDatos = new System.Windows.Forms.Button();
            this.buttonAutoridadesQueFirmanLasConstancias = new System.Windows.Forms.Button();
            this.buttonSolicitudesDeAlumnos = new System.Windows.Forms.Button();
            this.buttonListadosDeAlumnos = new System.Windows.Forms.Button();
            this.buttonListaConMateriasPendientes = new System.Windows.Forms.Button();
            this.buttonDocumentosAlumnos = new System.Windows.Forms.Button();
            this.buttonCalculaPromedios_Normal = new System.Windows.Forms.Button();
            this.buttonCalculaPromedios_Ceneval = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.buttonCalculoDeMejoresPromedios = new System.Windows.Forms.Button();
            this.buttonCalculoOrdenDeInscripcion = new System.Windows.Forms.Button();
            this.label2 = new System.Windows.Forms.Label();
            this.buttonCarrera = new System.Windows.Forms.Button();
			this.buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios= new System.Windows.Forms.Button();
            this.label3 = new System.Windows.Forms.Label();
            this.buttonConsultasAlumnosViewer = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // buttonDatos
            // 
            this.buttonDatos.Location = new System.Drawing.Point(58, 26);
            this.buttonDatos.Name = "buttonDatos";
            this.buttonDatos.Size = new System.Drawing.Size(61, 23);
            this.buttonDatos.TabIndex = 0;
            this.buttonDatos.Text = "Datos";
            this.buttonDatos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.buttonDatos.UseVisualStyleBackColor = true;
            this.buttonDatos.Click += new System.EventHandler(this.buttonDatos_Click);
            // 
            // buttonAutoridadesQueFirmanLasConstancias
            // 
            this.buttonAutoridadesQueFirmanLasConstancias.Location = new System.Drawing.Point(58, 55);
            this.buttonAutoridadesQueFirmanLasConstancias.Name = "buttonAutoridadesQueFirmanLasConstancias";
            this.buttonAutoridadesQueFirmanLasConstancias.Size = new System.Drawing.Size(214, 23);
            this.buttonAutoridadesQueFirmanLasConstancias.TabIndex = 1;
            this.buttonAutoridadesQueFirmanLasConstancias.Text = "Autoridades que firman las Constancias";
            this.buttonAutoridadesQueFirmanLasConstancias.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.buttonAutoridadesQueFirmanLasConstancias.UseVisualStyleBackColor = true;
            this.buttonAutoridadesQueFirmanLasConstancias.Click += new System.EventHandler(this.buttonAutoridadesQueFirmanLasConstancias_Click);
            // 
            // buttonSolicitudesDeAlumnos
            // 
            this.buttonSolicitudesDeAlumnos.Location = new System.Drawing.Point(58, 84);
            this.buttonSolicitudesDeAlumnos.Name = "buttonSolicitudesDeAlumnos";
            this.buttonSolicitudesDeAlumnos.Size = new System.Drawing.Size(136, 23);
            this.buttonSolicitudesDeAlumnos.TabIndex = 2;
            this.buttonSolicitudesDeAlumnos.Text = "Solicitudes de Alumnos";
            this.buttonSolicitudesDeAlumnos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.buttonSolicitudesDeAlumnos.UseVisualStyleBackColor = true;
            this.buttonSolicitudesDeAlumnos.Click += new System.EventHandler(this.buttonSolicitudesDeAlumnos_Click);
            // 
            // buttonListadosDeAlumnos
            // 
            this.buttonListadosDeAlumnos.Location = new System.Drawing.Point(120, 126);
            this.buttonListadosDeAlumnos.Name = "buttonListadosDeAlumnos";
            this.buttonListadosDeAlumnos.Size = new System.Drawing.Size(117, 23);
            this.buttonListadosDeAlumnos.TabIndex = 3;
            this.buttonListadosDeAlumnos.Text = "Impresión";
            this.buttonListadosDeAlumnos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.buttonListadosDeAlumnos.UseVisualStyleBackColor = true;
            this.buttonListadosDeAlumnos.Click += new System.EventHandler(this.buttonListadosDeAlumnos_Click);
            // 
            // buttonListaConMateriasPendientes
            // 
            this.buttonListaConMateriasPendientes.Location = new System.Drawing.Point(58, 185);
            this.buttonListaConMateriasPendientes.Name = "buttonListaConMateriasPendientes";
            this.buttonListaConMateriasPendientes.Size = new System.Drawing.Size(166, 23);
            this.buttonListaConMateriasPendientes.TabIndex = 4;
            this.buttonListaConMateriasPendientes.Text = "Lista con Materias Pendientes";
            this.buttonListaConMateriasPendientes.UseVisualStyleBackColor = true;
            this.buttonListaConMateriasPendientes.Click += new System.EventHandler(this.buttonListaConMateriasPendientes_Click);
            // 
            // buttonDocumentosAlumnos
            // 
            this.buttonDocumentosAlumnos.Location = new System.Drawing.Point(58, 215);
            this.buttonDocumentosAlumnos.Name = "buttonDocumentosAlumnos";
            this.buttonDocumentosAlumnos.Size = new System.Drawing.Size(136, 23);
            this.buttonDocumentosAlumnos.TabIndex = 5;
            this.buttonDocumentosAlumnos.Text = "DocumentosAlumnos";
            this.buttonDocumentosAlumnos.UseVisualStyleBackColor = true;
            this.buttonDocumentosAlumnos.Click += new System.EventHandler(this.buttonDocumentosAlumnos_Click);
            // 
            // buttonCalculaPromedios_Normal
            // 
            this.buttonCalculaPromedios_Normal.Location = new System.Drawing.Point(90, 266);
            this.buttonCalculaPromedios_Normal.Name = "buttonCalculaPromedios_Normal";
            this.buttonCalculaPromedios_Normal.Size = new System.Drawing.Size(147, 23);
            this.buttonCalculaPromedios_Normal.TabIndex = 6;
            this.buttonCalculaPromedios_Normal.Text = "Calcula Promedios Normal";
            this.buttonCalculaPromedios_Normal.UseVisualStyleBackColor = true;
            this.buttonCalculaPromedios_Normal.Click += new System.EventHandler(this.buttonCalculaPromedios_Normal_Click);
            // 
            // buttonCalculaPromedios_Ceneval
            // 
            this.buttonCalculaPromedios_Ceneval.Location = new System.Drawing.Point(90, 296);
            this.buttonCalculaPromedios_Ceneval.Name = "buttonCalculaPromedios_Ceneval";
            this.buttonCalculaPromedios_Ceneval.Size = new System.Drawing.Size(147, 23);
            this.buttonCalculaPromedios_Ceneval.TabIndex = 7;
            this.buttonCalculaPromedios_Ceneval.Text = "Calcula Promedios Ceneval";
            this.buttonCalculaPromedios_Ceneval.UseVisualStyleBackColor = true;
            this.buttonCalculaPromedios_Ceneval.Click += new System.EventHandler(this.buttonCalculaPromedios_Ceneval_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(55, 241);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(94, 13);
            this.label1.TabIndex = 8;
            this.label1.Text = "Calcula Promedios";
            // 
			// buttonCalculoDeMejoresPromedios
			// 
			this.buttonCalculoDeMejoresPromedios.Location = new System.Drawing.Point(58, 325);
			this.buttonCalculoDeMejoresPromedios.Name = "buttonCalculoDeMejoresPromedios";
			this.buttonCalculoDeMejoresPromedios.Size = new System.Drawing.Size(166, 23);
			this.buttonCalculoDeMejoresPromedios.TabIndex = 9;
			this.buttonCalculoDeMejoresPromedios.Text = "Calculo de Mejores Promedios";
			this.buttonCalculoDeMejoresPromedios.UseVisualStyleBackColor = true;
			this.buttonCalculoDeMejoresPromedios.Click += new System.EventHandler(this.buttonCalculoDeMejoresPromedios_Click);
			// 
			// buttonCalculoOrdenDeInscripcion
			// 
			this.buttonCalculoOrdenDeInscripcion.Location = new System.Drawing.Point(58, 355);
			this.buttonCalculoOrdenDeInscripcion.Name = "buttonCalculoOrdenDeInscripcion";
			this.buttonCalculoOrdenDeInscripcion.Size = new System.Drawing.Size(166, 23);
			this.buttonCalculoOrdenDeInscripcion.TabIndex = 10;
			this.buttonCalculoOrdenDeInscripcion.Text = "Calculo Orden de Inscripción";
			this.buttonCalculoOrdenDeInscripcion.UseVisualStyleBackColor = true;
			this.buttonCalculoOrdenDeInscripcion.Click += new System.EventHandler(this.buttonCalculoOrdenDeInscripcion_Click);
			// 
			// label2
			// 
			this.label2.AutoSize = true;
			this.label2.Location = new System.Drawing.Point(58, 385);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(159, 13);
			this.label2.TabIndex = 11;
			this.label2.Text = "Cambios Carrera y Plan Estudios";
			// 
			// buttonCarrera
			// 
			this.buttonCarrera.Location = new System.Drawing.Point(90, 411);
			this.buttonCarrera.Name = "buttonCarrera";
			this.buttonCarrera.Size = new System.Drawing.Size(75, 23);
			this.buttonCarrera.TabIndex = 12;
			this.buttonCarrera.Text = "Carrera";
			this.buttonCarrera.UseVisualStyleBackColor = true;
			this.buttonCarrera.Click += new System.EventHandler(this.buttonCarrera_Click);
			// 
			// buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios
			// 
			this.buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios.Location = new System.Drawing.Point(90, 441);
			this.buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios.Name = "buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios";
			this.buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios.Size = new System.Drawing.Size(104, 23);
			this.buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios.TabIndex = 13;
			this.buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios.Text = "Plan de Estudios";
			this.buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios.UseVisualStyleBackColor = true;
			this.buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios.Click += new System.EventHandler(this.buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios_Click);
			// 
			// label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(58, 110);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(92, 13);
            this.label3.TabIndex = 14;
            this.label3.Text = "Listas de Alumnos";
            // 
            // buttonConsultasAlumnosViewer
            // 
            this.buttonConsultasAlumnosViewer.Location = new System.Drawing.Point(120, 155);
            this.buttonConsultasAlumnosViewer.Name = "buttonConsultasAlumnosViewer";
            this.buttonConsultasAlumnosViewer.Size = new System.Drawing.Size(131, 23);
            this.buttonConsultasAlumnosViewer.TabIndex = 15;
            this.buttonConsultasAlumnosViewer.Text = "Consultas";            
            this.buttonConsultasAlumnosViewer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.buttonConsultasAlumnosViewer.UseVisualStyleBackColor = true;
            this.buttonConsultasAlumnosViewer.Click += new System.EventHandler(this.buttonConsultasAlumnosViewer_Click);
            // 
            // FormPrueba
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(392, 493);
            this.Controls.Add(this.buttonConsultasAlumnosViewer);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.buttonCambiosCarrerasYPlanEstudios_PlanDeEstudios);
            this.Controls.Add(this.buttonCarrera);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.buttonCalculoOrdenDeInscripcion);
            this.Controls.Add(this.buttonCalculoDeMejoresPromedios);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.buttonCalculaPromedios_Ceneval);
            this.Controls.Add(this.buttonCalculaPromedios_Normal);
            this.Controls.Add(this.buttonDocumentosAlumnos);
            this.Controls.Add(this.buttonListaConMateriasPendientes);
            this.Controls.Add(this.buttonListadosDeAlumnos);
            this.Controls.Add(this.buttonSolicitudesDeAlumnos);
            this.Controls.Add(this.buttonAutoridadesQueFirmanLasConstancias);
            this.Controls.Add(this.buttonDatos);
            this.Name = "FormPrueba";
            this.Text = "FormPrueba";
            this.ResumeLayout(false);
            this.PerformLayout();
        }
	}
}
