namespace Menu_Grupos02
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
            this.buttonSIIA_ListadoParaCapturas = new System.Windows.Forms.Button();
            this.buttonSIIA_CargarActividades = new System.Windows.Forms.Button();
            this.buttonSIIA_CargarSinodales = new System.Windows.Forms.Button();
            this.label2 = new System.Windows.Forms.Label();
            this.buttonDUI_ImportarExportarInscripciones = new System.Windows.Forms.Button();
            this.buttonDUI_ImportarExportarGrupos = new System.Windows.Forms.Button();
            this.buttonDUI_ActualizarDatos = new System.Windows.Forms.Button();
            this.buttonDUI_ActualizarGrupos = new System.Windows.Forms.Button();
            this.buttonDUI_ConfigurarServicioDUI = new System.Windows.Forms.Button();
            this.buttonDUI_ExportarAlumnosParaExamenDeUbicacion = new System.Windows.Forms.Button();
            this.label3 = new System.Windows.Forms.Label();
            this.buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio = new System.Windows.Forms.Button();
            this.buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion = new System.Windows.Forms.Button();
            this.label4 = new System.Windows.Forms.Label();
            this.buttonPreinscripciones_AnalisisGruposPreinscripciones = new System.Windows.Forms.Button();
            this.buttonPreinscripciones_AutorizarPreinscripcionesEnBloque = new System.Windows.Forms.Button();
            this.label5 = new System.Windows.Forms.Label();
            this.buttonEstructuraCarpetasTalleres = new System.Windows.Forms.Button();
            this.buttonEstructuraCarpetasEvidencias = new System.Windows.Forms.Button();
            this.label6 = new System.Windows.Forms.Label();
            this.buttonGruposSaturados = new System.Windows.Forms.Button();
            this.buttonBuscaHorarioParaMateriaEnListaDeEspera = new System.Windows.Forms.Button();
            this.buttonExportarDatosParaCHAMILO = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(13, 13);
            this.label1.Name = "label1";
            this.label1.TabIndex = 0;
            this.label1.Text = "SIIA";
            // 
            // buttonSIIA_ListadoParaCapturas
            // 
            this.buttonSIIA_ListadoParaCapturas.Location = new System.Drawing.Point(40, 31);
            this.buttonSIIA_ListadoParaCapturas.Name = "buttonSIIA_ListadoParaCapturas";
            this.buttonSIIA_ListadoParaCapturas.Size = new System.Drawing.Size(240, 23);
            this.buttonSIIA_ListadoParaCapturas.TabIndex = 1;
            this.buttonSIIA_ListadoParaCapturas.Text = "Listado para Capturas";
            this.buttonSIIA_ListadoParaCapturas.UseVisualStyleBackColor = true;
            this.buttonSIIA_ListadoParaCapturas.Click += new System.EventHandler(this.buttonSIIA_ListadoParaCapturas_Click);
            // 
            // buttonSIIA_CargarActividades
            // 
            this.buttonSIIA_CargarActividades.Location = new System.Drawing.Point(40, 60);
            this.buttonSIIA_CargarActividades.Name = "buttonSIIA_CargarActividades";
            this.buttonSIIA_CargarActividades.Size = new System.Drawing.Size(240, 23);
            this.buttonSIIA_CargarActividades.TabIndex = 2;
            this.buttonSIIA_CargarActividades.Text = "Cargar Actividades";
            this.buttonSIIA_CargarActividades.UseVisualStyleBackColor = true;
            this.buttonSIIA_CargarActividades.Click += new System.EventHandler(this.buttonSIIA_CargarActividades_Click);
            // 
            // buttonSIIA_CargarSinodales
            // 
            this.buttonSIIA_CargarSinodales.Location = new System.Drawing.Point(40, 89);
            this.buttonSIIA_CargarSinodales.Name = "buttonSIIA_CargarSinodales";
            this.buttonSIIA_CargarSinodales.Size = new System.Drawing.Size(240, 23);
            this.buttonSIIA_CargarSinodales.TabIndex = 3;
            this.buttonSIIA_CargarSinodales.Text = "Cargar Sinodales";
            this.buttonSIIA_CargarSinodales.UseVisualStyleBackColor = true;
            this.buttonSIIA_CargarSinodales.Click += new System.EventHandler(this.buttonSIIA_CargarSinodales_Click);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(13, 126);
            this.label2.Name = "label2";
            this.label2.TabIndex = 4;
            this.label2.Text = "DUI";
            // 
            // buttonDUI_ImportarExportarInscripciones
            // 
            this.buttonDUI_ImportarExportarInscripciones.Location = new System.Drawing.Point(40, 144);
            this.buttonDUI_ImportarExportarInscripciones.Name = "buttonDUI_ImportarExportarInscripciones";
            this.buttonDUI_ImportarExportarInscripciones.Size = new System.Drawing.Size(240, 23);
            this.buttonDUI_ImportarExportarInscripciones.TabIndex = 5;
            this.buttonDUI_ImportarExportarInscripciones.Text = "Importar / Exportar Inscripciones";
            this.buttonDUI_ImportarExportarInscripciones.UseVisualStyleBackColor = true;
            this.buttonDUI_ImportarExportarInscripciones.Click += new System.EventHandler(this.buttonDUI_ImportarExportarInscripciones_Click);
            // 
            // buttonDUI_ImportarExportarGrupos
            // 
            this.buttonDUI_ImportarExportarGrupos.Location = new System.Drawing.Point(40, 173);
            this.buttonDUI_ImportarExportarGrupos.Name = "buttonDUI_ImportarExportarGrupos";
            this.buttonDUI_ImportarExportarGrupos.Size = new System.Drawing.Size(240, 23);
            this.buttonDUI_ImportarExportarGrupos.TabIndex = 6;
            this.buttonDUI_ImportarExportarGrupos.Text = "Importar / Exportar Grupos";
            this.buttonDUI_ImportarExportarGrupos.UseVisualStyleBackColor = true;
            this.buttonDUI_ImportarExportarGrupos.Click += new System.EventHandler(this.buttonDUI_ImportarExportarGrupos_Click);
            // 
            // buttonDUI_ActualizarDatos
            // 
            this.buttonDUI_ActualizarDatos.Location = new System.Drawing.Point(40, 202);
            this.buttonDUI_ActualizarDatos.Name = "buttonDUI_ActualizarDatos";
            this.buttonDUI_ActualizarDatos.Size = new System.Drawing.Size(240, 23);
            this.buttonDUI_ActualizarDatos.TabIndex = 7;
            this.buttonDUI_ActualizarDatos.Text = "Actualizar Datos";
            this.buttonDUI_ActualizarDatos.UseVisualStyleBackColor = true;
            this.buttonDUI_ActualizarDatos.Click += new System.EventHandler(this.buttonDUI_ActualizarDatos_Click);
            // 
            // buttonDUI_ActualizarGrupos
            // 
            this.buttonDUI_ActualizarGrupos.Location = new System.Drawing.Point(40, 231);
            this.buttonDUI_ActualizarGrupos.Name = "buttonDUI_ActualizarGrupos";
            this.buttonDUI_ActualizarGrupos.Size = new System.Drawing.Size(240, 23);
            this.buttonDUI_ActualizarGrupos.TabIndex = 8;
            this.buttonDUI_ActualizarGrupos.Text = "Actualizar Grupos";
            this.buttonDUI_ActualizarGrupos.UseVisualStyleBackColor = true;
            this.buttonDUI_ActualizarGrupos.Click += new System.EventHandler(this.buttonDUI_ActualizarGrupos_Click);
            // 
            // buttonDUI_ConfigurarServicioDUI
            // 
            this.buttonDUI_ConfigurarServicioDUI.Location = new System.Drawing.Point(40, 260);
            this.buttonDUI_ConfigurarServicioDUI.Name = "buttonDUI_ConfigurarServicioDUI";
            this.buttonDUI_ConfigurarServicioDUI.Size = new System.Drawing.Size(240, 23);
            this.buttonDUI_ConfigurarServicioDUI.TabIndex = 9;
            this.buttonDUI_ConfigurarServicioDUI.Text = "Configurar Servicio DUI";
            this.buttonDUI_ConfigurarServicioDUI.UseVisualStyleBackColor = true;
            this.buttonDUI_ConfigurarServicioDUI.Click += new System.EventHandler(this.buttonDUI_ConfigurarServicioDUI_Click);
            // 
            // buttonDUI_ExportarAlumnosParaExamenDeUbicacion
            // 
            this.buttonDUI_ExportarAlumnosParaExamenDeUbicacion.Location = new System.Drawing.Point(40, 289);
            this.buttonDUI_ExportarAlumnosParaExamenDeUbicacion.Name = "buttonDUI_ExportarAlumnosParaExamenDeUbicacion";
            this.buttonDUI_ExportarAlumnosParaExamenDeUbicacion.Size = new System.Drawing.Size(240, 23);
            this.buttonDUI_ExportarAlumnosParaExamenDeUbicacion.TabIndex = 10;
            this.buttonDUI_ExportarAlumnosParaExamenDeUbicacion.Text = "Exportar Alumnos para Examen de Ubicación";
            this.buttonDUI_ExportarAlumnosParaExamenDeUbicacion.UseVisualStyleBackColor = true;
            this.buttonDUI_ExportarAlumnosParaExamenDeUbicacion.Click += new System.EventHandler(this.buttonDUI_ExportarAlumnosParaExamenDeUbicacion_Click);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(300, 13);
            this.label3.Name = "label3";
            this.label3.TabIndex = 11;
            this.label3.Text = "Evaluación Docente";
            // 
            // buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio
            // 
            this.buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio.Location = new System.Drawing.Point(327, 31);
            this.buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio.Name = "buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio";
            this.buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio.Size = new System.Drawing.Size(240, 23);
            this.buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio.TabIndex = 12;
            this.buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio.Text = "Generar Archivo Excel para Envío";
            this.buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio.UseVisualStyleBackColor = true;
            this.buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio.Click += new System.EventHandler(this.buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio_Click);
            // 
            // buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion
            // 
            this.buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion.Location = new System.Drawing.Point(327, 60);
            this.buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion.Name = "buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion";
            this.buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion.Size = new System.Drawing.Size(240, 23);
            this.buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion.TabIndex = 13;
            this.buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion.Text = "Actualizar Datos de la Evaluación";
            this.buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion.UseVisualStyleBackColor = true;
            this.buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion.Click += new System.EventHandler(this.buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion_Click);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(300, 97);
            this.label4.Name = "label4";
            this.label4.TabIndex = 14;
            this.label4.Text = "Preinscripciones";
            // 
            // buttonPreinscripciones_AnalisisGruposPreinscripciones
            // 
            this.buttonPreinscripciones_AnalisisGruposPreinscripciones.Location = new System.Drawing.Point(327, 115);
            this.buttonPreinscripciones_AnalisisGruposPreinscripciones.Name = "buttonPreinscripciones_AnalisisGruposPreinscripciones";
            this.buttonPreinscripciones_AnalisisGruposPreinscripciones.Size = new System.Drawing.Size(240, 23);
            this.buttonPreinscripciones_AnalisisGruposPreinscripciones.TabIndex = 15;
            this.buttonPreinscripciones_AnalisisGruposPreinscripciones.Text = "Análisis de Grupos de Preinscripciones";
            this.buttonPreinscripciones_AnalisisGruposPreinscripciones.UseVisualStyleBackColor = true;
            this.buttonPreinscripciones_AnalisisGruposPreinscripciones.Click += new System.EventHandler(this.buttonPreinscripciones_AnalisisGruposPreinscripciones_Click);
            // 
            // buttonPreinscripciones_AutorizarPreinscripcionesEnBloque
            // 
            this.buttonPreinscripciones_AutorizarPreinscripcionesEnBloque.Location = new System.Drawing.Point(327, 144);
            this.buttonPreinscripciones_AutorizarPreinscripcionesEnBloque.Name = "buttonPreinscripciones_AutorizarPreinscripcionesEnBloque";
            this.buttonPreinscripciones_AutorizarPreinscripcionesEnBloque.Size = new System.Drawing.Size(240, 23);
            this.buttonPreinscripciones_AutorizarPreinscripcionesEnBloque.TabIndex = 16;
            this.buttonPreinscripciones_AutorizarPreinscripcionesEnBloque.Text = "Autorizar Preinscripciones en Bloque";
            this.buttonPreinscripciones_AutorizarPreinscripcionesEnBloque.UseVisualStyleBackColor = true;
            this.buttonPreinscripciones_AutorizarPreinscripcionesEnBloque.Click += new System.EventHandler(this.buttonPreinscripciones_AutorizarPreinscripcionesEnBloque_Click);
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(300, 181);
            this.label5.Name = "label5";
            this.label5.TabIndex = 17;
            this.label5.Text = "Estructura de Carpetas";
            // 
            // buttonEstructuraCarpetasTalleres
            // 
            this.buttonEstructuraCarpetasTalleres.Location = new System.Drawing.Point(327, 199);
            this.buttonEstructuraCarpetasTalleres.Name = "buttonEstructuraCarpetasTalleres";
            this.buttonEstructuraCarpetasTalleres.Size = new System.Drawing.Size(240, 23);
            this.buttonEstructuraCarpetasTalleres.TabIndex = 18;
            this.buttonEstructuraCarpetasTalleres.Text = "Talleres";
            this.buttonEstructuraCarpetasTalleres.UseVisualStyleBackColor = true;
            this.buttonEstructuraCarpetasTalleres.Click += new System.EventHandler(this.buttonEstructuraCarpetasTalleres_Click);
            // 
            // buttonEstructuraCarpetasEvidencias
            // 
            this.buttonEstructuraCarpetasEvidencias.Location = new System.Drawing.Point(327, 228);
            this.buttonEstructuraCarpetasEvidencias.Name = "buttonEstructuraCarpetasEvidencias";
            this.buttonEstructuraCarpetasEvidencias.Size = new System.Drawing.Size(240, 23);
            this.buttonEstructuraCarpetasEvidencias.TabIndex = 19;
            this.buttonEstructuraCarpetasEvidencias.Text = "Evidencias";
            this.buttonEstructuraCarpetasEvidencias.UseVisualStyleBackColor = true;
            this.buttonEstructuraCarpetasEvidencias.Click += new System.EventHandler(this.buttonEstructuraCarpetasEvidencias_Click);
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.Location = new System.Drawing.Point(300, 265);
            this.label6.Name = "label6";
            this.label6.TabIndex = 20;
            this.label6.Text = "Grupos";
            // 
            // buttonGruposSaturados
            // 
            this.buttonGruposSaturados.Location = new System.Drawing.Point(327, 283);
            this.buttonGruposSaturados.Name = "buttonGruposSaturados";
            this.buttonGruposSaturados.Size = new System.Drawing.Size(240, 23);
            this.buttonGruposSaturados.TabIndex = 21;
            this.buttonGruposSaturados.Text = "Grupos Saturados";
            this.buttonGruposSaturados.UseVisualStyleBackColor = true;
            this.buttonGruposSaturados.Click += new System.EventHandler(this.buttonGruposSaturados_Click);
            // 
            // buttonBuscaHorarioParaMateriaEnListaDeEspera
            // 
            this.buttonBuscaHorarioParaMateriaEnListaDeEspera.Location = new System.Drawing.Point(327, 312);
            this.buttonBuscaHorarioParaMateriaEnListaDeEspera.Name = "buttonBuscaHorarioParaMateriaEnListaDeEspera";
            this.buttonBuscaHorarioParaMateriaEnListaDeEspera.Size = new System.Drawing.Size(240, 23);
            this.buttonBuscaHorarioParaMateriaEnListaDeEspera.TabIndex = 22;
            this.buttonBuscaHorarioParaMateriaEnListaDeEspera.Text = "Busca Horario para Materia en Lista de Espera";
            this.buttonBuscaHorarioParaMateriaEnListaDeEspera.UseVisualStyleBackColor = true;
            this.buttonBuscaHorarioParaMateriaEnListaDeEspera.Click += new System.EventHandler(this.buttonBuscaHorarioParaMateriaEnListaDeEspera_Click);
            // 
            // buttonExportarDatosParaCHAMILO
            // 
            this.buttonExportarDatosParaCHAMILO.Location = new System.Drawing.Point(327, 341);
            this.buttonExportarDatosParaCHAMILO.Name = "buttonExportarDatosParaCHAMILO";
            this.buttonExportarDatosParaCHAMILO.Size = new System.Drawing.Size(240, 23);
            this.buttonExportarDatosParaCHAMILO.TabIndex = 23;
            this.buttonExportarDatosParaCHAMILO.Text = "Exportar Datos para CHAMILO";
            this.buttonExportarDatosParaCHAMILO.UseVisualStyleBackColor = true;
            this.buttonExportarDatosParaCHAMILO.Click += new System.EventHandler(this.buttonExportarDatosParaCHAMILO_Click);
            // 
            // FormPrueba
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(590, 383);
            this.Controls.Add(this.buttonExportarDatosParaCHAMILO);
            this.Controls.Add(this.buttonBuscaHorarioParaMateriaEnListaDeEspera);
            this.Controls.Add(this.buttonGruposSaturados);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.buttonEstructuraCarpetasEvidencias);
            this.Controls.Add(this.buttonEstructuraCarpetasTalleres);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.buttonPreinscripciones_AutorizarPreinscripcionesEnBloque);
            this.Controls.Add(this.buttonPreinscripciones_AnalisisGruposPreinscripciones);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion);
            this.Controls.Add(this.buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.buttonDUI_ExportarAlumnosParaExamenDeUbicacion);
            this.Controls.Add(this.buttonDUI_ConfigurarServicioDUI);
            this.Controls.Add(this.buttonDUI_ActualizarGrupos);
            this.Controls.Add(this.buttonDUI_ActualizarDatos);
            this.Controls.Add(this.buttonDUI_ImportarExportarGrupos);
            this.Controls.Add(this.buttonDUI_ImportarExportarInscripciones);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.buttonSIIA_CargarSinodales);
            this.Controls.Add(this.buttonSIIA_CargarActividades);
            this.Controls.Add(this.buttonSIIA_ListadoParaCapturas);
            this.Controls.Add(this.label1);
            this.Name = "FormPrueba";
            this.Text = "FormPrueba";
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Button buttonSIIA_ListadoParaCapturas;
        private System.Windows.Forms.Button buttonSIIA_CargarActividades;
        private System.Windows.Forms.Button buttonSIIA_CargarSinodales;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Button buttonDUI_ImportarExportarInscripciones;
        private System.Windows.Forms.Button buttonDUI_ImportarExportarGrupos;
        private System.Windows.Forms.Button buttonDUI_ActualizarDatos;
        private System.Windows.Forms.Button buttonDUI_ActualizarGrupos;
        private System.Windows.Forms.Button buttonDUI_ConfigurarServicioDUI;
        private System.Windows.Forms.Button buttonDUI_ExportarAlumnosParaExamenDeUbicacion;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Button buttonEvaluacionDocente_GenerarArchivoExcelParaEnvio;
        private System.Windows.Forms.Button buttonEvaluacionDocente_ActualizarDatosDeLaEvaluacion;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Button buttonPreinscripciones_AnalisisGruposPreinscripciones;
        private System.Windows.Forms.Button buttonPreinscripciones_AutorizarPreinscripcionesEnBloque;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Button buttonEstructuraCarpetasTalleres;
        private System.Windows.Forms.Button buttonEstructuraCarpetasEvidencias;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Button buttonGruposSaturados;
        private System.Windows.Forms.Button buttonBuscaHorarioParaMateriaEnListaDeEspera;
        private System.Windows.Forms.Button buttonExportarDatosParaCHAMILO;
    }
}
