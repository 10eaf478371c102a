namespace Menu_Grupos01
{
    partial class FormPrueba
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        ///<summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null)) {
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
            this.buttonGrupos_Captura = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.buttonMapaDeAulas_PorEdificio = new System.Windows.Forms.Button();
            this.buttonMapaDeAulas_Horario = new System.Windows.Forms.Button();
            this.buttonImpresionDeHorarioDePaquetes = new System.Windows.Forms.Button();
            this.label2 = new System.Windows.Forms.Label();
            this.buttonGruposPorPeriodoEscolar_ConsultarEnPantalla = new System.Windows.Forms.Button();
            this.buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos = new System.Windows.Forms.Button();
            this.buttonListasDeAsistenciasCalificacionesYActasFinales = new System.Windows.Forms.Button();
            this.buttonRevisarHorariosDeMaterias = new System.Windows.Forms.Button();
            this.buttonListasEtRegPas_Examenes = new System.Windows.Forms.Button();
            this.label3 = new System.Windows.Forms.Label();
            this.buttonListasEtRegPas_CargaArchivoDePagos = new System.Windows.Forms.Button();
            this.buttonListasEtRegPas_SolicitarExamenesAutomaticamente = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // buttonGrupos_Captura
            // 
            this.buttonGrupos_Captura.Location = new System.Drawing.Point(32, 13);
            this.buttonGrupos_Captura.Name = "buttonGrupos_Captura";
            this.buttonGrupos_Captura.Size = new System.Drawing.Size(107, 23);
            this.buttonGrupos_Captura.TabIndex = 0;
            this.buttonGrupos_Captura.Text = "Grupos Captura";
            this.buttonGrupos_Captura.UseVisualStyleBackColor = true;
            this.buttonGrupos_Captura.Click += new System.EventHandler(this.buttonGrupos_Captura_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(32, 43);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(78, 13);
            this.label1.TabIndex = 1;
            this.label1.Text = "Mapa de Aulas";
            // 
            // buttonMapaDeAulas_PorEdificio
            // 
            this.buttonMapaDeAulas_PorEdificio.Location = new System.Drawing.Point(70, 60);
            this.buttonMapaDeAulas_PorEdificio.Name = "buttonMapaDeAulas_PorEdificio";
            this.buttonMapaDeAulas_PorEdificio.Size = new System.Drawing.Size(75, 23);
            this.buttonMapaDeAulas_PorEdificio.TabIndex = 2;
            this.buttonMapaDeAulas_PorEdificio.Text = "Por Edificio";
            this.buttonMapaDeAulas_PorEdificio.UseVisualStyleBackColor = true;
            this.buttonMapaDeAulas_PorEdificio.Click += new System.EventHandler(this.buttonMapaDeAulas_PorEdificio_Click);
            // 
            // buttonMapaDeAulas_Horario
            // 
            this.buttonMapaDeAulas_Horario.Location = new System.Drawing.Point(70, 90);
            this.buttonMapaDeAulas_Horario.Name = "buttonMapaDeAulas_Horario";
            this.buttonMapaDeAulas_Horario.Size = new System.Drawing.Size(75, 23);
            this.buttonMapaDeAulas_Horario.TabIndex = 3;
            this.buttonMapaDeAulas_Horario.Text = "Horario";
            this.buttonMapaDeAulas_Horario.UseVisualStyleBackColor = true;
            this.buttonMapaDeAulas_Horario.Click += new System.EventHandler(this.buttonMapaDeAulas_Horario_Click);
            // 
            // buttonImpresionDeHorarioDePaquetes
            // 
            this.buttonImpresionDeHorarioDePaquetes.Location = new System.Drawing.Point(35, 119);
            this.buttonImpresionDeHorarioDePaquetes.Name = "buttonImpresionDeHorarioDePaquetes";
            this.buttonImpresionDeHorarioDePaquetes.Size = new System.Drawing.Size(188, 23);
            this.buttonImpresionDeHorarioDePaquetes.TabIndex = 4;
            this.buttonImpresionDeHorarioDePaquetes.Text = "Impresión de Horario de Paquetes";
            this.buttonImpresionDeHorarioDePaquetes.UseVisualStyleBackColor = true;
            this.buttonImpresionDeHorarioDePaquetes.Click += new System.EventHandler(this.buttonImpresionDeHorarioDePaquetes_Click);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(35, 149);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(136, 13);
            this.label2.TabIndex = 5;
            this.label2.Text = "Grupos por Periodo Escolar";
            // 
            // buttonGruposPorPeriodoEscolar_ConsultarEnPantalla
            // 
            this.buttonGruposPorPeriodoEscolar_ConsultarEnPantalla.Location = new System.Drawing.Point(70, 166);
            this.buttonGruposPorPeriodoEscolar_ConsultarEnPantalla.Name = "buttonGruposPorPeriodoEscolar_ConsultarEnPantalla";
            this.buttonGruposPorPeriodoEscolar_ConsultarEnPantalla.Size = new System.Drawing.Size(130, 23);
            this.buttonGruposPorPeriodoEscolar_ConsultarEnPantalla.TabIndex = 6;
            this.buttonGruposPorPeriodoEscolar_ConsultarEnPantalla.Text = "Consultar en Pantalla";
            this.buttonGruposPorPeriodoEscolar_ConsultarEnPantalla.UseVisualStyleBackColor = true;
            this.buttonGruposPorPeriodoEscolar_ConsultarEnPantalla.Click += new System.EventHandler(this.buttonGruposPorPeriodoEscolar_ConsultarEnPantalla_Click);
            // 
            // buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos
            // 
            this.buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos.Location = new System.Drawing.Point(70, 195);
            this.buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos.Name = "buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos";
            this.buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos.Size = new System.Drawing.Size(153, 23);
            this.buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos.TabIndex = 7;
            this.buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos.Text = "Imprimir Reporte de Grupos";
            this.buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos.UseVisualStyleBackColor = true;
            this.buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos.Click += new System.EventHandler(this.buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos_Click);
            // 
            // buttonListasDeAsistenciasCalificacionesYActasFinales
            // 
            this.buttonListasDeAsistenciasCalificacionesYActasFinales.Location = new System.Drawing.Point(70, 225);
            this.buttonListasDeAsistenciasCalificacionesYActasFinales.Name = "buttonListasDeAsistenciasCalificacionesYActasFinales";
            this.buttonListasDeAsistenciasCalificacionesYActasFinales.Size = new System.Drawing.Size(259, 23);
            this.buttonListasDeAsistenciasCalificacionesYActasFinales.TabIndex = 8;
            this.buttonListasDeAsistenciasCalificacionesYActasFinales.Text = "Listas de Asistencias, Calificaciones y Actas Finales";
            this.buttonListasDeAsistenciasCalificacionesYActasFinales.UseVisualStyleBackColor = true;
            this.buttonListasDeAsistenciasCalificacionesYActasFinales.Click += new System.EventHandler(this.buttonListasDeAsistenciasCalificacionesYActasFinales_Click);
            // 
            // buttonRevisarHorariosDeMaterias
            // 
            this.buttonRevisarHorariosDeMaterias.Location = new System.Drawing.Point(335, 225);
            this.buttonRevisarHorariosDeMaterias.Name = "buttonRevisarHorariosDeMaterias";
            this.buttonRevisarHorariosDeMaterias.Size = new System.Drawing.Size(167, 23);
            this.buttonRevisarHorariosDeMaterias.TabIndex = 9;
            this.buttonRevisarHorariosDeMaterias.Text = "Revisar Horarios de Materias";
            this.buttonRevisarHorariosDeMaterias.UseVisualStyleBackColor = true;
            this.buttonRevisarHorariosDeMaterias.Click += new System.EventHandler(this.buttonRevisarHorariosDeMaterias_Click);
            // 
            // buttonListasEtRegPas_Examenes
            // 
            this.buttonListasEtRegPas_Examenes.Location = new System.Drawing.Point(70, 273);
            this.buttonListasEtRegPas_Examenes.Name = "buttonListasEtRegPas_Examenes";
            this.buttonListasEtRegPas_Examenes.Size = new System.Drawing.Size(101, 23);
            this.buttonListasEtRegPas_Examenes.TabIndex = 11;
            this.buttonListasEtRegPas_Examenes.Text = "Examenes";
            this.buttonListasEtRegPas_Examenes.UseVisualStyleBackColor = true;
            this.buttonListasEtRegPas_Examenes.Click += new System.EventHandler(this.buttonListasEtRegPas_Examenes_Click);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(35, 257);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(335, 13);
            this.label3.TabIndex = 12;
            this.label3.Text = "Listas de Examenes a Título, Regularizacion y Derechos de Pasantía";
            // 
            // buttonListasEtRegPas_CargaArchivoDePagos
            // 
            this.buttonListasEtRegPas_CargaArchivoDePagos.Location = new System.Drawing.Point(70, 303);
            this.buttonListasEtRegPas_CargaArchivoDePagos.Name = "buttonListasEtRegPas_CargaArchivoDePagos";
            this.buttonListasEtRegPas_CargaArchivoDePagos.Size = new System.Drawing.Size(153, 23);
            this.buttonListasEtRegPas_CargaArchivoDePagos.TabIndex = 13;
            this.buttonListasEtRegPas_CargaArchivoDePagos.Text = "Cargar Archivo de Pagos";
            this.buttonListasEtRegPas_CargaArchivoDePagos.UseVisualStyleBackColor = true;
            this.buttonListasEtRegPas_CargaArchivoDePagos.Click += new System.EventHandler(this.buttonListasEtRegPas_CargaArchivoDePagos_Click);
            // 
            // buttonListasEtRegPas_SolicitarExamenesAutomaticamente
            // 
            this.buttonListasEtRegPas_SolicitarExamenesAutomaticamente.Location = new System.Drawing.Point(70, 333);
            this.buttonListasEtRegPas_SolicitarExamenesAutomaticamente.Name = "buttonListasEtRegPas_SolicitarExamenesAutomaticamente";
            this.buttonListasEtRegPas_SolicitarExamenesAutomaticamente.Size = new System.Drawing.Size(205, 23);
            this.buttonListasEtRegPas_SolicitarExamenesAutomaticamente.TabIndex = 14;
            this.buttonListasEtRegPas_SolicitarExamenesAutomaticamente.Text = "Solicitar Exámenes Automaticamente";
            this.buttonListasEtRegPas_SolicitarExamenesAutomaticamente.UseVisualStyleBackColor = true;
            this.buttonListasEtRegPas_SolicitarExamenesAutomaticamente.Click += new System.EventHandler(this.buttonListasEtRegPas_SolicitarExamenesAutomaticamente_Click);
            // 
            // FormPrueba
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(605, 400);
            this.Controls.Add(this.buttonListasEtRegPas_SolicitarExamenesAutomaticamente);
            this.Controls.Add(this.buttonListasEtRegPas_CargaArchivoDePagos);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.buttonListasEtRegPas_Examenes);
            this.Controls.Add(this.buttonRevisarHorariosDeMaterias);
            this.Controls.Add(this.buttonListasDeAsistenciasCalificacionesYActasFinales);
            this.Controls.Add(this.buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos);
            this.Controls.Add(this.buttonGruposPorPeriodoEscolar_ConsultarEnPantalla);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.buttonImpresionDeHorarioDePaquetes);
            this.Controls.Add(this.buttonMapaDeAulas_Horario);
            this.Controls.Add(this.buttonMapaDeAulas_PorEdificio);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.buttonGrupos_Captura);
            this.Name = "FormPrueba";
            this.Text = "FormPrueba";
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Button buttonGrupos_Captura;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Button buttonMapaDeAulas_PorEdificio;
        private System.Windows.Forms.Button buttonMapaDeAulas_Horario;
        private System.Windows.Forms.Button buttonImpresionDeHorarioDePaquetes;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Button buttonGruposPorPeriodoEscolar_ConsultarEnPantalla;
        private System.Windows.Forms.Button buttonGruposPorPeriodoEscolar_ImprimirReporteDeGrupos;
        private System.Windows.Forms.Button buttonListasDeAsistenciasCalificacionesYActasFinales;
        private System.Windows.Forms.Button buttonRevisarHorariosDeMaterias;
        private System.Windows.Forms.Button buttonListasEtRegPas_Examenes;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Button buttonListasEtRegPas_CargaArchivoDePagos;
        private System.Windows.Forms.Button buttonListasEtRegPas_SolicitarExamenesAutomaticamente;
    }
}
