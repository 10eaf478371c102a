<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSolicitudAutorizaciones
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.skinChbPreinscripcionAlta = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.skinChbAltaMateria = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.skinChbBajaMateria = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.skinChbCambioGrupo = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.skinChbQuitarSD = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.skinChbAltaMateria2 = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.skinChbCambioElectiva = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.skinChbPreinscripcionBaja = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.skinChbFaltaCalificacion = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.skinChbOlvido = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.skinChbSolicitudSociedadConserjeria = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.skinChbTieneCorte = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.skinChbRegularizarse = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.skinChbCasoEspecial = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.skinChbContinuarEstudios = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.skinChbMovilidad = New DotNetSkin.SkinControls.SkinCheckBox()
        Me.tbObservaciones = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lbCaracteres = New System.Windows.Forms.Label()
        Me.dgvAutorizaciones = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.bAgregar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbMateria = New System.Windows.Forms.Label()
        Me.lbEstatus = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.bSalir = New System.Windows.Forms.Button()
        Me.lbMateriaTextRevalida = New System.Windows.Forms.Label()
        Me.lbMateriaRevalidada = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvAutorizaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'skinChbPreinscripcionAlta
        '
        Me.skinChbPreinscripcionAlta.AutoSize = True
        Me.skinChbPreinscripcionAlta.BackColor = System.Drawing.Color.Transparent
        Me.skinChbPreinscripcionAlta.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbPreinscripcionAlta.ForeColor = System.Drawing.Color.Black
        Me.skinChbPreinscripcionAlta.Location = New System.Drawing.Point(285, 78)
        Me.skinChbPreinscripcionAlta.Name = "skinChbPreinscripcionAlta"
        Me.skinChbPreinscripcionAlta.Size = New System.Drawing.Size(149, 22)
        Me.skinChbPreinscripcionAlta.TabIndex = 2
        Me.skinChbPreinscripcionAlta.Text = "Alta Preinscripción"
        Me.skinChbPreinscripcionAlta.UseVisualStyleBackColor = True
        '
        'skinChbAltaMateria
        '
        Me.skinChbAltaMateria.AutoSize = True
        Me.skinChbAltaMateria.BackColor = System.Drawing.Color.Transparent
        Me.skinChbAltaMateria.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbAltaMateria.ForeColor = System.Drawing.Color.Black
        Me.skinChbAltaMateria.Location = New System.Drawing.Point(49, 39)
        Me.skinChbAltaMateria.Name = "skinChbAltaMateria"
        Me.skinChbAltaMateria.Size = New System.Drawing.Size(124, 22)
        Me.skinChbAltaMateria.TabIndex = 2
        Me.skinChbAltaMateria.Text = "Alta de Materia"
        Me.skinChbAltaMateria.UseVisualStyleBackColor = True
        '
        'skinChbBajaMateria
        '
        Me.skinChbBajaMateria.AutoSize = True
        Me.skinChbBajaMateria.BackColor = System.Drawing.Color.Transparent
        Me.skinChbBajaMateria.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbBajaMateria.ForeColor = System.Drawing.Color.Black
        Me.skinChbBajaMateria.Location = New System.Drawing.Point(49, 78)
        Me.skinChbBajaMateria.Name = "skinChbBajaMateria"
        Me.skinChbBajaMateria.Size = New System.Drawing.Size(129, 22)
        Me.skinChbBajaMateria.TabIndex = 2
        Me.skinChbBajaMateria.Text = "Baja de Materia"
        Me.skinChbBajaMateria.UseVisualStyleBackColor = True
        '
        'skinChbCambioGrupo
        '
        Me.skinChbCambioGrupo.AutoSize = True
        Me.skinChbCambioGrupo.BackColor = System.Drawing.Color.Transparent
        Me.skinChbCambioGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbCambioGrupo.ForeColor = System.Drawing.Color.Black
        Me.skinChbCambioGrupo.Location = New System.Drawing.Point(285, 39)
        Me.skinChbCambioGrupo.Name = "skinChbCambioGrupo"
        Me.skinChbCambioGrupo.Size = New System.Drawing.Size(145, 22)
        Me.skinChbCambioGrupo.TabIndex = 2
        Me.skinChbCambioGrupo.Text = "Cambio de Grupo"
        Me.skinChbCambioGrupo.UseVisualStyleBackColor = True
        '
        'skinChbQuitarSD
        '
        Me.skinChbQuitarSD.AutoSize = True
        Me.skinChbQuitarSD.BackColor = System.Drawing.Color.Transparent
        Me.skinChbQuitarSD.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbQuitarSD.ForeColor = System.Drawing.Color.Black
        Me.skinChbQuitarSD.Location = New System.Drawing.Point(733, 78)
        Me.skinChbQuitarSD.Name = "skinChbQuitarSD"
        Me.skinChbQuitarSD.Size = New System.Drawing.Size(92, 22)
        Me.skinChbQuitarSD.TabIndex = 2
        Me.skinChbQuitarSD.Text = "Quitar SD"
        Me.skinChbQuitarSD.UseVisualStyleBackColor = True
        Me.skinChbQuitarSD.Visible = False
        '
        'skinChbAltaMateria2
        '
        Me.skinChbAltaMateria2.AutoSize = True
        Me.skinChbAltaMateria2.BackColor = System.Drawing.Color.Transparent
        Me.skinChbAltaMateria2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbAltaMateria2.ForeColor = System.Drawing.Color.Black
        Me.skinChbAltaMateria2.Location = New System.Drawing.Point(211, 562)
        Me.skinChbAltaMateria2.Name = "skinChbAltaMateria2"
        Me.skinChbAltaMateria2.Size = New System.Drawing.Size(268, 22)
        Me.skinChbAltaMateria2.TabIndex = 2
        Me.skinChbAltaMateria2.Text = "Alta de Materia (Cambiar Capacidad)"
        Me.skinChbAltaMateria2.UseVisualStyleBackColor = True
        Me.skinChbAltaMateria2.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.skinChbCambioElectiva)
        Me.GroupBox1.Controls.Add(Me.skinChbAltaMateria)
        Me.GroupBox1.Controls.Add(Me.skinChbPreinscripcionBaja)
        Me.GroupBox1.Controls.Add(Me.skinChbPreinscripcionAlta)
        Me.GroupBox1.Controls.Add(Me.skinChbBajaMateria)
        Me.GroupBox1.Controls.Add(Me.skinChbQuitarSD)
        Me.GroupBox1.Controls.Add(Me.skinChbCambioGrupo)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(32, 99)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(828, 114)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ASUNTO ..."
        '
        'skinChbCambioElectiva
        '
        Me.skinChbCambioElectiva.AutoSize = True
        Me.skinChbCambioElectiva.BackColor = System.Drawing.Color.Transparent
        Me.skinChbCambioElectiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbCambioElectiva.ForeColor = System.Drawing.Color.Black
        Me.skinChbCambioElectiva.Location = New System.Drawing.Point(516, 39)
        Me.skinChbCambioElectiva.Name = "skinChbCambioElectiva"
        Me.skinChbCambioElectiva.Size = New System.Drawing.Size(186, 22)
        Me.skinChbCambioElectiva.TabIndex = 3
        Me.skinChbCambioElectiva.Text = "Cambio Opción Electiva"
        Me.skinChbCambioElectiva.UseVisualStyleBackColor = True
        Me.skinChbCambioElectiva.Visible = False
        '
        'skinChbPreinscripcionBaja
        '
        Me.skinChbPreinscripcionBaja.AutoSize = True
        Me.skinChbPreinscripcionBaja.BackColor = System.Drawing.Color.Transparent
        Me.skinChbPreinscripcionBaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbPreinscripcionBaja.ForeColor = System.Drawing.Color.Black
        Me.skinChbPreinscripcionBaja.Location = New System.Drawing.Point(516, 78)
        Me.skinChbPreinscripcionBaja.Name = "skinChbPreinscripcionBaja"
        Me.skinChbPreinscripcionBaja.Size = New System.Drawing.Size(154, 22)
        Me.skinChbPreinscripcionBaja.TabIndex = 2
        Me.skinChbPreinscripcionBaja.Text = "Baja Preinscripción"
        Me.skinChbPreinscripcionBaja.UseVisualStyleBackColor = True
        '
        'skinChbFaltaCalificacion
        '
        Me.skinChbFaltaCalificacion.AutoSize = True
        Me.skinChbFaltaCalificacion.BackColor = System.Drawing.Color.Transparent
        Me.skinChbFaltaCalificacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbFaltaCalificacion.ForeColor = System.Drawing.Color.Black
        Me.skinChbFaltaCalificacion.Location = New System.Drawing.Point(14, 43)
        Me.skinChbFaltaCalificacion.Name = "skinChbFaltaCalificacion"
        Me.skinChbFaltaCalificacion.Size = New System.Drawing.Size(330, 22)
        Me.skinChbFaltaCalificacion.TabIndex = 2
        Me.skinChbFaltaCalificacion.Text = "Falta de una calificación de la materia anterior."
        Me.skinChbFaltaCalificacion.UseVisualStyleBackColor = True
        '
        'skinChbOlvido
        '
        Me.skinChbOlvido.AutoSize = True
        Me.skinChbOlvido.BackColor = System.Drawing.Color.Transparent
        Me.skinChbOlvido.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbOlvido.ForeColor = System.Drawing.Color.Black
        Me.skinChbOlvido.Location = New System.Drawing.Point(14, 97)
        Me.skinChbOlvido.Name = "skinChbOlvido"
        Me.skinChbOlvido.Size = New System.Drawing.Size(298, 22)
        Me.skinChbOlvido.TabIndex = 2
        Me.skinChbOlvido.Text = "No lo realizó en las fechas programadas."
        Me.skinChbOlvido.UseVisualStyleBackColor = True
        '
        'skinChbSolicitudSociedadConserjeria
        '
        Me.skinChbSolicitudSociedadConserjeria.AutoSize = True
        Me.skinChbSolicitudSociedadConserjeria.BackColor = System.Drawing.Color.Transparent
        Me.skinChbSolicitudSociedadConserjeria.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbSolicitudSociedadConserjeria.ForeColor = System.Drawing.Color.Black
        Me.skinChbSolicitudSociedadConserjeria.Location = New System.Drawing.Point(14, 286)
        Me.skinChbSolicitudSociedadConserjeria.Name = "skinChbSolicitudSociedadConserjeria"
        Me.skinChbSolicitudSociedadConserjeria.Size = New System.Drawing.Size(438, 22)
        Me.skinChbSolicitudSociedadConserjeria.TabIndex = 2
        Me.skinChbSolicitudSociedadConserjeria.Text = "Petición de Conserjería de Alumnos y/o Sociedad de Alumnos."
        Me.skinChbSolicitudSociedadConserjeria.UseVisualStyleBackColor = True
        Me.skinChbSolicitudSociedadConserjeria.Visible = False
        '
        'skinChbTieneCorte
        '
        Me.skinChbTieneCorte.AutoSize = True
        Me.skinChbTieneCorte.BackColor = System.Drawing.Color.Transparent
        Me.skinChbTieneCorte.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbTieneCorte.ForeColor = System.Drawing.Color.Black
        Me.skinChbTieneCorte.Location = New System.Drawing.Point(14, 206)
        Me.skinChbTieneCorte.Name = "skinChbTieneCorte"
        Me.skinChbTieneCorte.Size = New System.Drawing.Size(332, 22)
        Me.skinChbTieneCorte.TabIndex = 2
        Me.skinChbTieneCorte.Text = "Tiene corte académico en el Plan de Estudios."
        Me.skinChbTieneCorte.UseVisualStyleBackColor = True
        '
        'skinChbRegularizarse
        '
        Me.skinChbRegularizarse.AutoSize = True
        Me.skinChbRegularizarse.BackColor = System.Drawing.Color.Transparent
        Me.skinChbRegularizarse.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbRegularizarse.ForeColor = System.Drawing.Color.Black
        Me.skinChbRegularizarse.Location = New System.Drawing.Point(14, 153)
        Me.skinChbRegularizarse.Name = "skinChbRegularizarse"
        Me.skinChbRegularizarse.Size = New System.Drawing.Size(270, 22)
        Me.skinChbRegularizarse.TabIndex = 2
        Me.skinChbRegularizarse.Text = "Regularizar su condición académica."
        Me.skinChbRegularizarse.UseVisualStyleBackColor = True
        '
        'skinChbCasoEspecial
        '
        Me.skinChbCasoEspecial.AutoSize = True
        Me.skinChbCasoEspecial.BackColor = System.Drawing.Color.Transparent
        Me.skinChbCasoEspecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbCasoEspecial.ForeColor = System.Drawing.Color.Black
        Me.skinChbCasoEspecial.Location = New System.Drawing.Point(32, 541)
        Me.skinChbCasoEspecial.Name = "skinChbCasoEspecial"
        Me.skinChbCasoEspecial.Size = New System.Drawing.Size(164, 22)
        Me.skinChbCasoEspecial.TabIndex = 2
        Me.skinChbCasoEspecial.Text = "Es un caso especial."
        Me.skinChbCasoEspecial.UseVisualStyleBackColor = True
        Me.skinChbCasoEspecial.Visible = False
        '
        'skinChbContinuarEstudios
        '
        Me.skinChbContinuarEstudios.AutoSize = True
        Me.skinChbContinuarEstudios.BackColor = System.Drawing.Color.Transparent
        Me.skinChbContinuarEstudios.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbContinuarEstudios.ForeColor = System.Drawing.Color.Black
        Me.skinChbContinuarEstudios.Location = New System.Drawing.Point(211, 541)
        Me.skinChbContinuarEstudios.Name = "skinChbContinuarEstudios"
        Me.skinChbContinuarEstudios.Size = New System.Drawing.Size(420, 22)
        Me.skinChbContinuarEstudios.TabIndex = 2
        Me.skinChbContinuarEstudios.Text = "Permitir continuar con sus estudios. (solo para eliminar SD)"
        Me.skinChbContinuarEstudios.UseVisualStyleBackColor = True
        Me.skinChbContinuarEstudios.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.skinChbMovilidad)
        Me.GroupBox2.Controls.Add(Me.skinChbSolicitudSociedadConserjeria)
        Me.GroupBox2.Controls.Add(Me.skinChbFaltaCalificacion)
        Me.GroupBox2.Controls.Add(Me.skinChbOlvido)
        Me.GroupBox2.Controls.Add(Me.skinChbRegularizarse)
        Me.GroupBox2.Controls.Add(Me.skinChbTieneCorte)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(32, 223)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(455, 312)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "MOTIVO POR EL QUE SE SOLICITA..."
        '
        'skinChbMovilidad
        '
        Me.skinChbMovilidad.AutoSize = True
        Me.skinChbMovilidad.BackColor = System.Drawing.Color.Transparent
        Me.skinChbMovilidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.skinChbMovilidad.ForeColor = System.Drawing.Color.Black
        Me.skinChbMovilidad.Location = New System.Drawing.Point(14, 258)
        Me.skinChbMovilidad.Name = "skinChbMovilidad"
        Me.skinChbMovilidad.Size = New System.Drawing.Size(446, 21)
        Me.skinChbMovilidad.TabIndex = 3
        Me.skinChbMovilidad.Text = "El Alumno estuvo de movilidad y no han llegado sus calificaciones."
        Me.skinChbMovilidad.UseVisualStyleBackColor = True
        '
        'tbObservaciones
        '
        Me.tbObservaciones.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbObservaciones.ForeColor = System.Drawing.Color.Blue
        Me.tbObservaciones.Location = New System.Drawing.Point(23, 37)
        Me.tbObservaciones.MaxLength = 300
        Me.tbObservaciones.Multiline = True
        Me.tbObservaciones.Name = "tbObservaciones"
        Me.tbObservaciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbObservaciones.Size = New System.Drawing.Size(313, 235)
        Me.tbObservaciones.TabIndex = 5
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lbCaracteres)
        Me.GroupBox3.Controls.Add(Me.tbObservaciones)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(502, 226)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(358, 308)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "OBSERVACIONES..."
        '
        'lbCaracteres
        '
        Me.lbCaracteres.AutoSize = True
        Me.lbCaracteres.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCaracteres.ForeColor = System.Drawing.Color.Blue
        Me.lbCaracteres.Location = New System.Drawing.Point(301, 279)
        Me.lbCaracteres.Name = "lbCaracteres"
        Me.lbCaracteres.Size = New System.Drawing.Size(28, 15)
        Me.lbCaracteres.TabIndex = 0
        Me.lbCaracteres.Text = "300"
        '
        'dgvAutorizaciones
        '
        Me.dgvAutorizaciones.BackgroundColor = System.Drawing.Color.White
        Me.dgvAutorizaciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAutorizaciones.GridColor = System.Drawing.Color.Gray
        Me.dgvAutorizaciones.Location = New System.Drawing.Point(29, 34)
        Me.dgvAutorizaciones.Name = "dgvAutorizaciones"
        Me.dgvAutorizaciones.Size = New System.Drawing.Size(774, 117)
        Me.dgvAutorizaciones.TabIndex = 7
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.dgvAutorizaciones)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(32, 577)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(469, 19)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "MATERIAS..."
        Me.GroupBox4.Visible = False
        '
        'bAgregar
        '
        Me.bAgregar.BackColor = System.Drawing.Color.White
        Me.bAgregar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bAgregar.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bAgregar.ForeColor = System.Drawing.Color.Blue
        Me.bAgregar.Location = New System.Drawing.Point(592, 558)
        Me.bAgregar.Name = "bAgregar"
        Me.bAgregar.Size = New System.Drawing.Size(101, 31)
        Me.bAgregar.TabIndex = 9
        Me.bAgregar.Text = "Guardar"
        Me.bAgregar.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(37, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Materia:"
        '
        'lbMateria
        '
        Me.lbMateria.AutoEllipsis = True
        Me.lbMateria.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMateria.ForeColor = System.Drawing.Color.Blue
        Me.lbMateria.Location = New System.Drawing.Point(110, 12)
        Me.lbMateria.Name = "lbMateria"
        Me.lbMateria.Size = New System.Drawing.Size(755, 22)
        Me.lbMateria.TabIndex = 0
        '
        'lbEstatus
        '
        Me.lbEstatus.AutoSize = True
        Me.lbEstatus.BackColor = System.Drawing.Color.White
        Me.lbEstatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEstatus.ForeColor = System.Drawing.Color.Blue
        Me.lbEstatus.Location = New System.Drawing.Point(110, 59)
        Me.lbEstatus.Name = "lbEstatus"
        Me.lbEstatus.Size = New System.Drawing.Size(35, 15)
        Me.lbEstatus.TabIndex = 0
        Me.lbEstatus.Text = "ssss"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(37, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 18)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Estatus:"
        '
        'bSalir
        '
        Me.bSalir.BackColor = System.Drawing.Color.White
        Me.bSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bSalir.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSalir.ForeColor = System.Drawing.Color.Red
        Me.bSalir.Location = New System.Drawing.Point(756, 558)
        Me.bSalir.Name = "bSalir"
        Me.bSalir.Size = New System.Drawing.Size(101, 31)
        Me.bSalir.TabIndex = 11
        Me.bSalir.Text = "Cancelar"
        Me.bSalir.UseVisualStyleBackColor = False
        '
        'lbMateriaTextRevalida
        '
        Me.lbMateriaTextRevalida.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMateriaTextRevalida.ForeColor = System.Drawing.Color.Black
        Me.lbMateriaTextRevalida.Location = New System.Drawing.Point(110, 37)
        Me.lbMateriaTextRevalida.Name = "lbMateriaTextRevalida"
        Me.lbMateriaTextRevalida.Size = New System.Drawing.Size(73, 22)
        Me.lbMateriaTextRevalida.TabIndex = 0
        Me.lbMateriaTextRevalida.Text = "Revalida a: "
        Me.lbMateriaTextRevalida.Visible = False
        '
        'lbMateriaRevalidada
        '
        Me.lbMateriaRevalidada.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMateriaRevalidada.ForeColor = System.Drawing.Color.DarkOrange
        Me.lbMateriaRevalidada.Location = New System.Drawing.Point(183, 37)
        Me.lbMateriaRevalidada.Name = "lbMateriaRevalidada"
        Me.lbMateriaRevalidada.Size = New System.Drawing.Size(682, 22)
        Me.lbMateriaRevalidada.TabIndex = 0
        Me.lbMateriaRevalidada.Visible = False
        '
        'FSolicitudAutorizaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(885, 603)
        Me.ControlBox = False
        Me.Controls.Add(Me.bSalir)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbEstatus)
        Me.Controls.Add(Me.lbMateriaRevalidada)
        Me.Controls.Add(Me.lbMateriaTextRevalida)
        Me.Controls.Add(Me.skinChbAltaMateria2)
        Me.Controls.Add(Me.lbMateria)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bAgregar)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.skinChbContinuarEstudios)
        Me.Controls.Add(Me.skinChbCasoEspecial)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(905, 646)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(905, 646)
        Me.Name = "FSolicitudAutorizaciones"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Solicitud de Autorizaciones..."
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgvAutorizaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents skinChbPreinscripcionAlta As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents skinChbAltaMateria As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents skinChbBajaMateria As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents skinChbCambioGrupo As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents skinChbQuitarSD As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents skinChbAltaMateria2 As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents skinChbFaltaCalificacion As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents skinChbOlvido As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents skinChbSolicitudSociedadConserjeria As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents skinChbTieneCorte As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents skinChbRegularizarse As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents skinChbCasoEspecial As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents skinChbContinuarEstudios As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents tbObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvAutorizaciones As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents bAgregar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbMateria As System.Windows.Forms.Label
    Friend WithEvents lbEstatus As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bSalir As System.Windows.Forms.Button
    Friend WithEvents lbCaracteres As System.Windows.Forms.Label
    Friend WithEvents skinChbMovilidad As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents lbMateriaTextRevalida As System.Windows.Forms.Label
    Friend WithEvents lbMateriaRevalidada As System.Windows.Forms.Label
    Friend WithEvents skinChbPreinscripcionBaja As DotNetSkin.SkinControls.SkinCheckBox
    Friend WithEvents skinChbCambioElectiva As DotNetSkin.SkinControls.SkinCheckBox
End Class
