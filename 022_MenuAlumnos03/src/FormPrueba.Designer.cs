namespace Menu_Alumnos03
{
    partial class FormPrueba
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.buttonSSSS_CapturaPlazas = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.buttonSS_CapturaDeHistorialDePlazasAsignadas = new System.Windows.Forms.Button();
            this.buttonSS_ReporteDePlazas = new System.Windows.Forms.Button();
            this.buttonSS_ReportesDeAlumnos = new System.Windows.Forms.Button();
            this.buttonSS_Est_Porcentajes = new System.Windows.Forms.Button();
            this.label2 = new System.Windows.Forms.Label();
            this.buttonSS_Est_AsignacionesYLiberaciones = new System.Windows.Forms.Button();
            this.buttonSS_Enc_EncuestaDeSatisfaccion = new System.Windows.Forms.Button();
            this.buttonSS_Est_EncuestaDeCalidad = new System.Windows.Forms.Button();
            this.buttonExportar_Reingreso = new System.Windows.Forms.Button();
            this.label3 = new System.Windows.Forms.Label();
            this.buttonCorreoDeLaUniversidad_ActualizacionDeCorreos = new System.Windows.Forms.Button();
            this.buttonCorreoDeLaUniversidad_SolicitudDeReactivacion = new System.Windows.Forms.Button();
            this.buttonDatosParaPRONABE = new System.Windows.Forms.Button();
            this.buttonRevisaKardex = new System.Windows.Forms.Button();
            this.buttonSeguroFacultativo = new System.Windows.Forms.Button();
            this.buttonTutorias = new System.Windows.Forms.Button();
            this.buttonAvisosPortalWeb = new System.Windows.Forms.Button();
            this.buttonSS_CondicionesParaCursar = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // buttonSSSS_CapturaPlazas
            // 
            this.buttonSSSS_CapturaPlazas.Location = new System.Drawing.Point(84, 25);
            this.buttonSSSS_CapturaPlazas.Name = "buttonSSSS_CapturaPlazas";
            this.buttonSSSS_CapturaPlazas.Size = new System.Drawing.Size(150, 23);
            this.buttonSSSS_CapturaPlazas.TabIndex = 0;
            this.buttonSSSS_CapturaPlazas.Text = "Captura Plazas";
            this.buttonSSSS_CapturaPlazas.UseVisualStyleBackColor = true;
            this.buttonSSSS_CapturaPlazas.Click += new System.EventHandler(this.buttonSSSS_CapturaPlazas_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(38, 9);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(77, 13);
            this.label1.TabIndex = 1;
            this.label1.Text = "Servicio Social";
            // 
            // buttonSS_CapturaDeHistorialDePlazasAsignadas
            // 
            this.buttonSS_CapturaDeHistorialDePlazasAsignadas.Location = new System.Drawing.Point(84, 81);
            this.buttonSS_CapturaDeHistorialDePlazasAsignadas.Name = "buttonSS_CapturaDeHistorialDePlazasAsignadas";
            this.buttonSS_CapturaDeHistorialDePlazasAsignadas.Size = new System.Drawing.Size(150, 23);
            this.buttonSS_CapturaDeHistorialDePlazasAsignadas.TabIndex = 2;
            this.buttonSS_CapturaDeHistorialDePlazasAsignadas.Text = "Captura de Historial de Plazas Asignadas";
            this.buttonSS_CapturaDeHistorialDePlazasAsignadas.UseVisualStyleBackColor = true;
            this.buttonSS_CapturaDeHistorialDePlazasAsignadas.Click += new System.EventHandler(this.buttonSS_CapturaDeHistorialDePlazasAsignadas_Click);
            // 
            // buttonSS_ReporteDePlazas
            // 
            this.buttonSS_ReporteDePlazas.Location = new System.Drawing.Point(84, 110);
            this.buttonSS_ReporteDePlazas.Name = "buttonSS_ReporteDePlazas";
            this.buttonSS_ReporteDePlazas.Size = new System.Drawing.Size(150, 23);
            this.buttonSS_ReporteDePlazas.TabIndex = 3;
            this.buttonSS_ReporteDePlazas.Text = "Reporte de Plazas";
            this.buttonSS_ReporteDePlazas.UseVisualStyleBackColor = true;
            this.buttonSS_ReporteDePlazas.Click += new System.EventHandler(this.buttonSS_ReporteDePlazas_Click);
            // 
            // buttonSS_ReportesDeAlumnos
            // 
            this.buttonSS_ReportesDeAlumnos.Location = new System.Drawing.Point(84, 139);
            this.buttonSS_ReportesDeAlumnos.Name = "buttonSS_ReportesDeAlumnos";
            this.buttonSS_ReportesDeAlumnos.Size = new System.Drawing.Size(150, 23);
            this.buttonSS_ReportesDeAlumnos.TabIndex = 4;
            this.buttonSS_ReportesDeAlumnos.Text = "Reportes de Alumnos";
            this.buttonSS_ReportesDeAlumnos.UseVisualStyleBackColor = true;
            this.buttonSS_ReportesDeAlumnos.Click += new System.EventHandler(this.buttonSS_ReportesDeAlumnos_Click);
            // 
            // buttonSS_Est_Porcentajes
            // 
            this.buttonSS_Est_Porcentajes.Location = new System.Drawing.Point(121, 210);
            this.buttonSS_Est_Porcentajes.Name = "buttonSS_Est_Porcentajes";
            this.buttonSS_Est_Porcentajes.Size = new System.Drawing.Size(150, 23);
            this.buttonSS_Est_Porcentajes.TabIndex = 7;
            this.buttonSS_Est_Porcentajes.Text = "Porcentajes";
            this.buttonSS_Est_Porcentajes.UseVisualStyleBackColor = true;
            this.buttonSS_Est_Porcentajes.Click += new System.EventHandler(this.buttonSS_Est_Porcentajes_Click);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(81, 165);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(103, 13);
            this.label2.TabIndex = 6;
            this.label2.Text = "Estadisticas Básicas";
            // 
            // buttonSS_Est_AsignacionesYLiberaciones
            // 
            this.buttonSS_Est_AsignacionesYLiberaciones.Location = new System.Drawing.Point(121, 181);
            this.buttonSS_Est_AsignacionesYLiberaciones.Name = "buttonSS_Est_AsignacionesYLiberaciones";
            this.buttonSS_Est_AsignacionesYLiberaciones.Size = new System.Drawing.Size(150, 23);
            this.buttonSS_Est_AsignacionesYLiberaciones.TabIndex = 5;
            this.buttonSS_Est_AsignacionesYLiberaciones.Text = "Asignaciones y Liberaciones";
            this.buttonSS_Est_AsignacionesYLiberaciones.UseVisualStyleBackColor = true;
            this.buttonSS_Est_AsignacionesYLiberaciones.Click += new System.EventHandler(this.buttonSS_Est_AsignacionesYLiberaciones_Click);
            // 
            // buttonSS_Enc_EncuestaDeSatisfaccion
            // 
            this.buttonSS_Enc_EncuestaDeSatisfaccion.Location = new System.Drawing.Point(121, 268);
            this.buttonSS_Enc_EncuestaDeSatisfaccion.Name = "buttonSS_Enc_EncuestaDeSatisfaccion";
            this.buttonSS_Enc_EncuestaDeSatisfaccion.Size = new System.Drawing.Size(150, 23);
            this.buttonSS_Enc_EncuestaDeSatisfaccion.TabIndex = 9;
            this.buttonSS_Enc_EncuestaDeSatisfaccion.Text = "Encuesta de Satisfacción";
            this.buttonSS_Enc_EncuestaDeSatisfaccion.UseVisualStyleBackColor = true;
            this.buttonSS_Enc_EncuestaDeSatisfaccion.Click += new System.EventHandler(this.buttonSS_Enc_EncuestaDeSatisfaccion_Click);
            // 
            // buttonSS_Est_EncuestaDeCalidad
            // 
            this.buttonSS_Est_EncuestaDeCalidad.Location = new System.Drawing.Point(121, 239);
            this.buttonSS_Est_EncuestaDeCalidad.Name = "buttonSS_Est_EncuestaDeCalidad";
            this.buttonSS_Est_EncuestaDeCalidad.Size = new System.Drawing.Size(150, 23);
            this.buttonSS_Est_EncuestaDeCalidad.TabIndex = 8;
            this.buttonSS_Est_EncuestaDeCalidad.Text = "Encuesta de Calidad";
            this.buttonSS_Est_EncuestaDeCalidad.UseVisualStyleBackColor = true;
            this.buttonSS_Est_EncuestaDeCalidad.Click += new System.EventHandler(this.buttonSS_Est_EncuestaDeCalidad_Click);
            // 
            // buttonExportar_Reingreso
            // 
            this.buttonExportar_Reingreso.Location = new System.Drawing.Point(41, 297);
            this.buttonExportar_Reingreso.Name = "buttonExportar_Reingreso";
            this.buttonExportar_Reingreso.Size = new System.Drawing.Size(205, 23);
            this.buttonExportar_Reingreso.TabIndex = 10;
            this.buttonExportar_Reingreso.Text = "Alumnos con derecho a reinscripción";
            this.buttonExportar_Reingreso.UseVisualStyleBackColor = true;
            this.buttonExportar_Reingreso.Click += new System.EventHandler(this.buttonExportar_Reingreso_Click);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(38, 323);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(123, 13);
            this.label3.TabIndex = 11;
            this.label3.Text = "Correo de la Universidad";
            // 
            // buttonCorreoDeLaUniversidad_ActualizacionDeCorreos
            // 
            this.buttonCorreoDeLaUniversidad_ActualizacionDeCorreos.Location = new System.Drawing.Point(121, 368);
            this.buttonCorreoDeLaUniversidad_ActualizacionDeCorreos.Name = "buttonCorreoDeLaUniversidad_ActualizacionDeCorreos";
            this.buttonCorreoDeLaUniversidad_ActualizacionDeCorreos.Size = new System.Drawing.Size(150, 23);
            this.buttonCorreoDeLaUniversidad_ActualizacionDeCorreos.TabIndex = 13;
            this.buttonCorreoDeLaUniversidad_ActualizacionDeCorreos.Text = "Actualización de Correos";
            this.buttonCorreoDeLaUniversidad_ActualizacionDeCorreos.UseVisualStyleBackColor = true;
            this.buttonCorreoDeLaUniversidad_ActualizacionDeCorreos.Click += new System.EventHandler(this.buttonCorreoDeLaUniversidad_ActualizacionDeCorreos_Click);
            // 
            // buttonCorreoDeLaUniversidad_SolicitudDeReactivacion
            // 
            this.buttonCorreoDeLaUniversidad_SolicitudDeReactivacion.Location = new System.Drawing.Point(121, 339);
            this.buttonCorreoDeLaUniversidad_SolicitudDeReactivacion.Name = "buttonCorreoDeLaUniversidad_SolicitudDeReactivacion";
            this.buttonCorreoDeLaUniversidad_SolicitudDeReactivacion.Size = new System.Drawing.Size(150, 23);
            this.buttonCorreoDeLaUniversidad_SolicitudDeReactivacion.TabIndex = 12;
            this.buttonCorreoDeLaUniversidad_SolicitudDeReactivacion.Text = "Solicitudes de Reactivación de Correo";
            this.buttonCorreoDeLaUniversidad_SolicitudDeReactivacion.UseVisualStyleBackColor = true;
            this.buttonCorreoDeLaUniversidad_SolicitudDeReactivacion.Click += new System.EventHandler(this.buttonCorreoDeLaUniversidad_SolicitudDeReactivacion_Click);
            // 
            // buttonDatosParaPRONABE
            // 
            this.buttonDatosParaPRONABE.Location = new System.Drawing.Point(41, 397);
            this.buttonDatosParaPRONABE.Name = "buttonDatosParaPRONABE";
            this.buttonDatosParaPRONABE.Size = new System.Drawing.Size(120, 23);
            this.buttonDatosParaPRONABE.TabIndex = 14;
            this.buttonDatosParaPRONABE.Text = "Datos PRONABE";
            this.buttonDatosParaPRONABE.UseVisualStyleBackColor = true;
            this.buttonDatosParaPRONABE.Click += new System.EventHandler(this.buttonDatosParaPRONABE_Click);
            // 
            // buttonRevisaKardex
            // 
            this.buttonRevisaKardex.Location = new System.Drawing.Point(41, 427);
            this.buttonRevisaKardex.Name = "buttonRevisaKardex";
            this.buttonRevisaKardex.Size = new System.Drawing.Size(120, 23);
            this.buttonRevisaKardex.TabIndex = 15;
            this.buttonRevisaKardex.Text = "Revisa Kardex";
            this.buttonRevisaKardex.UseVisualStyleBackColor = true;
            this.buttonRevisaKardex.Click += new System.EventHandler(this.buttonRevisaKardex_Click);
            // 
            // buttonSeguroFacultativo
            // 
            this.buttonSeguroFacultativo.Location = new System.Drawing.Point(41, 457);
            this.buttonSeguroFacultativo.Name = "buttonSeguroFacultativo";
            this.buttonSeguroFacultativo.Size = new System.Drawing.Size(120, 23);
            this.buttonSeguroFacultativo.TabIndex = 16;
            this.buttonSeguroFacultativo.Text = "Seguro Facultativo";
            this.buttonSeguroFacultativo.UseVisualStyleBackColor = true;
            this.buttonSeguroFacultativo.Click += new System.EventHandler(this.buttonSeguroFacultativo_Click);
            // 
            // buttonTutorias
            // 
            this.buttonTutorias.Location = new System.Drawing.Point(41, 487);
            this.buttonTutorias.Name = "buttonTutorias";
            this.buttonTutorias.Size = new System.Drawing.Size(74, 23);
            this.buttonTutorias.TabIndex = 17;
            this.buttonTutorias.Text = "Tutorias";
            this.buttonTutorias.UseVisualStyleBackColor = true;
            this.buttonTutorias.Click += new System.EventHandler(this.buttonTutorias_Click);
            // 
            // buttonAvisosPortalWeb
            // 
            this.buttonAvisosPortalWeb.Location = new System.Drawing.Point(41, 517);
            this.buttonAvisosPortalWeb.Name = "buttonAvisosPortalWeb";
            this.buttonAvisosPortalWeb.Size = new System.Drawing.Size(120, 23);
            this.buttonAvisosPortalWeb.TabIndex = 18;
            this.buttonAvisosPortalWeb.Text = "Avisos Portal Web";
            this.buttonAvisosPortalWeb.UseVisualStyleBackColor = true;
            this.buttonAvisosPortalWeb.Click += new System.EventHandler(this.buttonAvisosPortalWeb_Click);
            // 
            // buttonSS_CondicionesParaCursar
            // 
            this.buttonSS_CondicionesParaCursar.Location = new System.Drawing.Point(84, 54);
            this.buttonSS_CondicionesParaCursar.Name = "buttonSS_CondicionesParaCursar";
            this.buttonSS_CondicionesParaCursar.Size = new System.Drawing.Size(150, 23);
            this.buttonSS_CondicionesParaCursar.TabIndex = 19;
            this.buttonSS_CondicionesParaCursar.Text = "Condiciones para cursar";
            this.buttonSS_CondicionesParaCursar.UseVisualStyleBackColor = true;
            this.buttonSS_CondicionesParaCursar.Click += new System.EventHandler(this.buttonSS_CondicionesParaCursar_Click);
            // 
            // FormPrueba
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(412, 569);
            this.Controls.Add(this.buttonSS_CondicionesParaCursar);
            this.Controls.Add(this.buttonAvisosPortalWeb);
            this.Controls.Add(this.buttonTutorias);
            this.Controls.Add(this.buttonSeguroFacultativo);
            this.Controls.Add(this.buttonRevisaKardex);
            this.Controls.Add(this.buttonDatosParaPRONABE);
            this.Controls.Add(this.buttonCorreoDeLaUniversidad_ActualizacionDeCorreos);
            this.Controls.Add(this.buttonCorreoDeLaUniversidad_SolicitudDeReactivacion);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.buttonExportar_Reingreso);
            this.Controls.Add(this.buttonSS_Enc_EncuestaDeSatisfaccion);
            this.Controls.Add(this.buttonSS_Est_EncuestaDeCalidad);
            this.Controls.Add(this.buttonSS_Est_Porcentajes);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.buttonSS_Est_AsignacionesYLiberaciones);
            this.Controls.Add(this.buttonSS_ReportesDeAlumnos);
            this.Controls.Add(this.buttonSS_ReporteDePlazas);
            this.Controls.Add(this.buttonSS_CapturaDeHistorialDePlazasAsignadas);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.buttonSSSS_CapturaPlazas);
            this.Name = "FormPrueba";
            this.Text = "FormPrueba";
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Button buttonSSSS_CapturaPlazas;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Button buttonSS_CapturaDeHistorialDePlazasAsignadas;
        private System.Windows.Forms.Button buttonSS_ReporteDePlazas;
        private System.Windows.Forms.Button buttonSS_ReportesDeAlumnos;
        private System.Windows.Forms.Button buttonSS_Est_Porcentajes;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Button buttonSS_Est_AsignacionesYLiberaciones;
        private System.Windows.Forms.Button buttonSS_Enc_EncuestaDeSatisfaccion;
        private System.Windows.Forms.Button buttonSS_Est_EncuestaDeCalidad;
        private System.Windows.Forms.Button buttonExportar_Reingreso;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Button buttonCorreoDeLaUniversidad_ActualizacionDeCorreos;
        private System.Windows.Forms.Button buttonCorreoDeLaUniversidad_SolicitudDeReactivacion;
        private System.Windows.Forms.Button buttonDatosParaPRONABE;
        private System.Windows.Forms.Button buttonRevisaKardex;
        private System.Windows.Forms.Button buttonSeguroFacultativo;
        private System.Windows.Forms.Button buttonTutorias;
        private System.Windows.Forms.Button buttonAvisosPortalWeb;
        private System.Windows.Forms.Button buttonSS_CondicionesParaCursar;
    }
}
