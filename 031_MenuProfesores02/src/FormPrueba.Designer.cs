namespace Menu_Profesores02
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
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.buttonHistorialDeHoras_PorPeriodoPromediosYActividades = new System.Windows.Forms.Button();
            this.buttonHistorialDeHoras_MateriasPredominantesQueImparte = new System.Windows.Forms.Button();
            this.buttonActualizacionDeClaveSIIADeActividades = new System.Windows.Forms.Button();
            this.buttonCargarArchivoConJustificacionesSIIA = new System.Windows.Forms.Button();
            this.buttonPreguntas = new System.Windows.Forms.Button();
            this.buttonProgramaEducativoAsignado = new System.Windows.Forms.Button();
            this.buttonCuerposAcademicos = new System.Windows.Forms.Button();
            this.buttonEnviarCorreoAProfesores_ConCalificacionesPendientes = new System.Windows.Forms.Button();
            this.buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos = new System.Windows.Forms.Button();
            this.buttonAutoridades = new System.Windows.Forms.Button();
            this.buttonCopiaParaVarios = new System.Windows.Forms.Button();
            this.buttonMaterias_HistorialDeMateriaPorProfesor = new System.Windows.Forms.Button();
            this.label3 = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(13, 27);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(90, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "Historial de Horas";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(12, 250);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(137, 13);
            this.label2.TabIndex = 1;
            this.label2.Text = "Enviar correos a Profesores";
            // 
            // buttonHistorialDeHoras_PorPeriodoPromediosYActividades
            // 
            this.buttonHistorialDeHoras_PorPeriodoPromediosYActividades.Location = new System.Drawing.Point(74, 43);
            this.buttonHistorialDeHoras_PorPeriodoPromediosYActividades.Name = "buttonHistorialDeHoras_PorPeriodoPromediosYActividades";
            this.buttonHistorialDeHoras_PorPeriodoPromediosYActividades.Size = new System.Drawing.Size(206, 23);
            this.buttonHistorialDeHoras_PorPeriodoPromediosYActividades.TabIndex = 2;
            this.buttonHistorialDeHoras_PorPeriodoPromediosYActividades.Text = "Por Periodo, Promedios y Actividades";
            this.buttonHistorialDeHoras_PorPeriodoPromediosYActividades.UseVisualStyleBackColor = true;
            this.buttonHistorialDeHoras_PorPeriodoPromediosYActividades.Click += new System.EventHandler(this.buttonHistorialDeHoras_PorPeriodoPromediosYActividades_Click);
            // 
            // buttonHistorialDeHoras_MateriasPredominantesQueImparte
            // 
            this.buttonHistorialDeHoras_MateriasPredominantesQueImparte.BackColor = System.Drawing.SystemColors.Control;
            this.buttonHistorialDeHoras_MateriasPredominantesQueImparte.Location = new System.Drawing.Point(74, 72);
            this.buttonHistorialDeHoras_MateriasPredominantesQueImparte.Name = "buttonHistorialDeHoras_MateriasPredominantesQueImparte";
            this.buttonHistorialDeHoras_MateriasPredominantesQueImparte.Size = new System.Drawing.Size(206, 23);
            this.buttonHistorialDeHoras_MateriasPredominantesQueImparte.TabIndex = 3;
            this.buttonHistorialDeHoras_MateriasPredominantesQueImparte.Text = "Materias predominantes que Imparte";
            this.buttonHistorialDeHoras_MateriasPredominantesQueImparte.UseVisualStyleBackColor = false;
            this.buttonHistorialDeHoras_MateriasPredominantesQueImparte.Click += new System.EventHandler(this.buttonHistorialDeHoras_MateriasPredominantesQueImparte_Click);
            // 
            // buttonActualizacionDeClaveSIIADeActividades
            // 
            this.buttonActualizacionDeClaveSIIADeActividades.Location = new System.Drawing.Point(28, 217);
            this.buttonActualizacionDeClaveSIIADeActividades.Name = "buttonActualizacionDeClaveSIIADeActividades";
            this.buttonActualizacionDeClaveSIIADeActividades.Size = new System.Drawing.Size(231, 23);
            this.buttonActualizacionDeClaveSIIADeActividades.TabIndex = 4;
            this.buttonActualizacionDeClaveSIIADeActividades.Text = "Actualización de Clave SIIA de Actividades";
            this.buttonActualizacionDeClaveSIIADeActividades.UseVisualStyleBackColor = true;
            this.buttonActualizacionDeClaveSIIADeActividades.Click += new System.EventHandler(this.buttonActualizacionDeClaveSIIADeActividades_Click);
            // 
            // buttonCargarArchivoConJustificacionesSIIA
            // 
            this.buttonCargarArchivoConJustificacionesSIIA.Location = new System.Drawing.Point(28, 188);
            this.buttonCargarArchivoConJustificacionesSIIA.Name = "buttonCargarArchivoConJustificacionesSIIA";
            this.buttonCargarArchivoConJustificacionesSIIA.Size = new System.Drawing.Size(213, 23);
            this.buttonCargarArchivoConJustificacionesSIIA.TabIndex = 5;
            this.buttonCargarArchivoConJustificacionesSIIA.Text = "Cargar Archivo con Justificaciones SIIA";
            this.buttonCargarArchivoConJustificacionesSIIA.UseVisualStyleBackColor = true;
            this.buttonCargarArchivoConJustificacionesSIIA.Click += new System.EventHandler(this.buttonCargarArchivoConJustificacionesSIIA_Click);
            // 
            // buttonPreguntas
            // 
            this.buttonPreguntas.Location = new System.Drawing.Point(28, 159);
            this.buttonPreguntas.Name = "buttonPreguntas";
            this.buttonPreguntas.Size = new System.Drawing.Size(90, 23);
            this.buttonPreguntas.TabIndex = 6;
            this.buttonPreguntas.Text = "Preguntas";
            this.buttonPreguntas.UseVisualStyleBackColor = true;
            this.buttonPreguntas.Click += new System.EventHandler(this.buttonPreguntas_Click);
            // 
            // buttonProgramaEducativoAsignado
            // 
            this.buttonProgramaEducativoAsignado.Location = new System.Drawing.Point(28, 130);
            this.buttonProgramaEducativoAsignado.Name = "buttonProgramaEducativoAsignado";
            this.buttonProgramaEducativoAsignado.Size = new System.Drawing.Size(166, 23);
            this.buttonProgramaEducativoAsignado.TabIndex = 7;
            this.buttonProgramaEducativoAsignado.Text = "Programa Educativo Asignado";
            this.buttonProgramaEducativoAsignado.UseVisualStyleBackColor = false;
            this.buttonProgramaEducativoAsignado.Click += new System.EventHandler(this.buttonProgramaEducativoAsignado_Click);
            // 
            // buttonCuerposAcademicos
            // 
            this.buttonCuerposAcademicos.Location = new System.Drawing.Point(28, 101);
            this.buttonCuerposAcademicos.Name = "buttonCuerposAcademicos";
            this.buttonCuerposAcademicos.Size = new System.Drawing.Size(135, 23);
            this.buttonCuerposAcademicos.TabIndex = 8;
            this.buttonCuerposAcademicos.Text = "Cuerpos Academicos";
            this.buttonCuerposAcademicos.UseVisualStyleBackColor = true;
            this.buttonCuerposAcademicos.Click += new System.EventHandler(this.buttonCuerposAcademicos_Click);
            // 
            // buttonEnviarCorreoAProfesores_ConCalificacionesPendientes
            // 
            this.buttonEnviarCorreoAProfesores_ConCalificacionesPendientes.Location = new System.Drawing.Point(74, 270);
            this.buttonEnviarCorreoAProfesores_ConCalificacionesPendientes.Name = "buttonEnviarCorreoAProfesores_ConCalificacionesPendientes";
            this.buttonEnviarCorreoAProfesores_ConCalificacionesPendientes.Size = new System.Drawing.Size(167, 23);
            this.buttonEnviarCorreoAProfesores_ConCalificacionesPendientes.TabIndex = 9;
            this.buttonEnviarCorreoAProfesores_ConCalificacionesPendientes.Text = "Con calificaciones Pendientes";
            this.buttonEnviarCorreoAProfesores_ConCalificacionesPendientes.UseVisualStyleBackColor = true;
            this.buttonEnviarCorreoAProfesores_ConCalificacionesPendientes.Click += new System.EventHandler(this.buttonEnviarCorreoAProfesores_ConCalificacionesPendientes_Click);
            // 
            // buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos
            // 
            this.buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos.Location = new System.Drawing.Point(74, 299);
            this.buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos.Name = "buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos";
            this.buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos.Size = new System.Drawing.Size(206, 23);
            this.buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos.TabIndex = 10;
            this.buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos.Text = "Actualizaciones en Listas de Grupos";
            this.buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos.UseVisualStyleBackColor = true;
            this.buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos.Click += new System.EventHandler(this.buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos_Click);
            // 
            // buttonAutoridades
            // 
            this.buttonAutoridades.Location = new System.Drawing.Point(28, 364);
            this.buttonAutoridades.Name = "buttonAutoridades";
            this.buttonAutoridades.Size = new System.Drawing.Size(75, 23);
            this.buttonAutoridades.TabIndex = 11;
            this.buttonAutoridades.Text = "Autoridades";
            this.buttonAutoridades.UseVisualStyleBackColor = true;
            this.buttonAutoridades.Click += new System.EventHandler(this.buttonAutoridades_Click);
            // 
            // buttonCopiaParaVarios
            // 
            this.buttonCopiaParaVarios.Location = new System.Drawing.Point(74, 328);
            this.buttonCopiaParaVarios.Name = "buttonCopiaParaVarios";
            this.buttonCopiaParaVarios.Size = new System.Drawing.Size(206, 23);
            this.buttonCopiaParaVarios.TabIndex = 12;
            this.buttonCopiaParaVarios.Text = "Copia para varios (personalizado)";
            this.buttonCopiaParaVarios.UseVisualStyleBackColor = true;
            this.buttonCopiaParaVarios.Click += new System.EventHandler(this.buttonCopiaParaVarios_Click);
            // 
            // buttonMaterias_HistorialDeMateriaPorProfesor
            // 
            this.buttonMaterias_HistorialDeMateriaPorProfesor.Location = new System.Drawing.Point(74, 406);
            this.buttonMaterias_HistorialDeMateriaPorProfesor.Name = "buttonMaterias_HistorialDeMateriaPorProfesor";
            this.buttonMaterias_HistorialDeMateriaPorProfesor.Size = new System.Drawing.Size(225, 23);
            this.buttonMaterias_HistorialDeMateriaPorProfesor.TabIndex = 13;
            this.buttonMaterias_HistorialDeMateriaPorProfesor.Text = "Historial de Materia por Profesor";
            this.buttonMaterias_HistorialDeMateriaPorProfesor.UseVisualStyleBackColor = true;
            this.buttonMaterias_HistorialDeMateriaPorProfesor.Click += new System.EventHandler(this.buttonMaterias_HistorialDeMateriaPorProfesor_Click);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(26, 390);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(55, 13);
            this.label3.TabIndex = 14;
            this.label3.Text = "Materias";
            // 
            // FormPrueba
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(499, 450);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.buttonMaterias_HistorialDeMateriaPorProfesor);
            this.Controls.Add(this.buttonCopiaParaVarios);
            this.Controls.Add(this.buttonAutoridades);
            this.Controls.Add(this.buttonEnviarCorreoAProfesores_ActualizacionesEnListasDeGrupos);
            this.Controls.Add(this.buttonEnviarCorreoAProfesores_ConCalificacionesPendientes);
            this.Controls.Add(this.buttonCuerposAcademicos);
            this.Controls.Add(this.buttonProgramaEducativoAsignado);
            this.Controls.Add(this.buttonPreguntas);
            this.Controls.Add(this.buttonCargarArchivoConJustificacionesSIIA);
            this.Controls.Add(this.buttonActualizacionDeClaveSIIADeActividades);
            this.Controls.Add(this.buttonHistorialDeHoras_MateriasPredominantesQueImparte);
            this.Controls.Add(this.buttonHistorialDeHoras_PorPeriodoPromediosYActividades);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Name = "FormPrueba";
            this.Text = "FormPrueba";
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
