namespace Menu_Profesores01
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
            this.buttonDatos = new System.Windows.Forms.Button();
            this.buttonListasDeProfesores = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.buttonHorarioDetalle = new System.Windows.Forms.Button();
            this.buttonImpresion_Horario = new System.Windows.Forms.Button();
            this.buttonCompletoAmbasCaras = new System.Windows.Forms.Button();
            this.buttonListasDeAsistencia = new System.Windows.Forms.Button();
            this.buttonPropuestasDeNombramiento = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // buttonDatos
            // 
            this.buttonDatos.Location = new System.Drawing.Point(52, 13);
            this.buttonDatos.Name = "buttonDatos";
            this.buttonDatos.Size = new System.Drawing.Size(75, 23);
            this.buttonDatos.TabIndex = 0;
            this.buttonDatos.Text = "Datos";
            this.buttonDatos.UseVisualStyleBackColor = true;
            this.buttonDatos.Click += new System.EventHandler(this.buttonDatos_Click);
            // 
            // buttonListasDeProfesores
            // 
            this.buttonListasDeProfesores.Location = new System.Drawing.Point(52, 42);
            this.buttonListasDeProfesores.Name = "buttonListasDeProfesores";
            this.buttonListasDeProfesores.Size = new System.Drawing.Size(113, 23);
            this.buttonListasDeProfesores.TabIndex = 1;
            this.buttonListasDeProfesores.Text = "Listas de Profesores";
            this.buttonListasDeProfesores.UseVisualStyleBackColor = true;
            this.buttonListasDeProfesores.Click += new System.EventHandler(this.buttonListasDeProfesores_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(49, 68);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(52, 13);
            this.label1.TabIndex = 2;
            this.label1.Text = "Impresión";
            // 
            // buttonHorarioDetalle
            // 
            this.buttonHorarioDetalle.Location = new System.Drawing.Point(82, 113);
            this.buttonHorarioDetalle.Name = "buttonHorarioDetalle";
            this.buttonHorarioDetalle.Size = new System.Drawing.Size(98, 23);
            this.buttonHorarioDetalle.TabIndex = 4;
            this.buttonHorarioDetalle.Text = "Horario a Detalle";
            this.buttonHorarioDetalle.UseVisualStyleBackColor = true;
            this.buttonHorarioDetalle.Click += new System.EventHandler(this.buttonHorarioDetalle_Click);
            // 
            // buttonImpresion_Horario
            // 
            this.buttonImpresion_Horario.Location = new System.Drawing.Point(82, 84);
            this.buttonImpresion_Horario.Name = "buttonImpresion_Horario";
            this.buttonImpresion_Horario.Size = new System.Drawing.Size(75, 23);
            this.buttonImpresion_Horario.TabIndex = 3;
            this.buttonImpresion_Horario.Text = "Horario";
            this.buttonImpresion_Horario.UseVisualStyleBackColor = true;
            this.buttonImpresion_Horario.Click += new System.EventHandler(this.buttonImpresion_Horario_Click);
            // 
            // buttonCompletoAmbasCaras
            // 
            this.buttonCompletoAmbasCaras.Location = new System.Drawing.Point(82, 142);
            this.buttonCompletoAmbasCaras.Name = "buttonCompletoAmbasCaras";
            this.buttonCompletoAmbasCaras.Size = new System.Drawing.Size(131, 23);
            this.buttonCompletoAmbasCaras.TabIndex = 5;
            this.buttonCompletoAmbasCaras.Text = "Completo (ambas caras)";
            this.buttonCompletoAmbasCaras.UseVisualStyleBackColor = true;
            this.buttonCompletoAmbasCaras.Click += new System.EventHandler(this.buttonCompletoAmbasCaras_Click);
            // 
            // buttonListasDeAsistencia
            // 
            this.buttonListasDeAsistencia.Location = new System.Drawing.Point(52, 200);
            this.buttonListasDeAsistencia.Name = "buttonListasDeAsistencia";
            this.buttonListasDeAsistencia.Size = new System.Drawing.Size(128, 23);
            this.buttonListasDeAsistencia.TabIndex = 7;
            this.buttonListasDeAsistencia.Text = "Listas de Asistencia";
            this.buttonListasDeAsistencia.UseVisualStyleBackColor = true;
            this.buttonListasDeAsistencia.Click += new System.EventHandler(this.buttonListasDeAsistencia_Click);
            // 
            // buttonPropuestasDeNombramiento
            // 
            this.buttonPropuestasDeNombramiento.Location = new System.Drawing.Point(52, 171);
            this.buttonPropuestasDeNombramiento.Name = "buttonPropuestasDeNombramiento";
            this.buttonPropuestasDeNombramiento.Size = new System.Drawing.Size(161, 23);
            this.buttonPropuestasDeNombramiento.TabIndex = 6;
            this.buttonPropuestasDeNombramiento.Text = "Propuestas de Nombramiento";
            this.buttonPropuestasDeNombramiento.UseVisualStyleBackColor = true;
            this.buttonPropuestasDeNombramiento.Click += new System.EventHandler(this.buttonPropuestasDeNombramiento_Click);
            // 
            // FormPrueba
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(270, 302);
            this.Controls.Add(this.buttonListasDeAsistencia);
            this.Controls.Add(this.buttonPropuestasDeNombramiento);
            this.Controls.Add(this.buttonCompletoAmbasCaras);
            this.Controls.Add(this.buttonHorarioDetalle);
            this.Controls.Add(this.buttonImpresion_Horario);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.buttonListasDeProfesores);
            this.Controls.Add(this.buttonDatos);
            this.Name = "FormPrueba";
            this.Text = "FormPrueba";
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Button buttonDatos;
        private System.Windows.Forms.Button buttonListasDeProfesores;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Button buttonHorarioDetalle;
        private System.Windows.Forms.Button buttonImpresion_Horario;
        private System.Windows.Forms.Button buttonCompletoAmbasCaras;
        private System.Windows.Forms.Button buttonListasDeAsistencia;
        private System.Windows.Forms.Button buttonPropuestasDeNombramiento;
    }
}
