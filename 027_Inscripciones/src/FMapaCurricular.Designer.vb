Partial Class FMapaCurricular
    Inherits System.Windows.Forms.Form

     'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMapaCurricular))
        Me.marcado2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ToolTip_info = New System.Windows.Forms.ToolTip(Me.components)
        Me.bPanelEstados = New System.Windows.Forms.Button()
        Me.lbAprobadas1A = New System.Windows.Forms.Label()
        Me.lbAprobadas2A = New System.Windows.Forms.Label()
        Me.lbCursando = New System.Windows.Forms.Label()
        Me.lbReprobadas = New System.Windows.Forms.Label()
        Me.lbRevCursando = New System.Windows.Forms.Label()
        Me.lbSinDerecho = New System.Windows.Forms.Label()
        Me.lbRecursando = New System.Windows.Forms.Label()
        Me.tsm_menu_proceso = New System.Windows.Forms.ToolStripMenuItem()
        Me.CM_boton_Der = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SqlConnection = New System.Data.SqlClient.SqlConnection()
        Me.lbOptativas = New Crom.Controls.Docking.DockContainer()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.gbCorreoConfirmado = New System.Windows.Forms.GroupBox()
        Me.bCorreo = New System.Windows.Forms.Button()
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ts_buscar = New System.Windows.Forms.ToolStripButton()
        Me.ts_autorizar_preinscripcion = New System.Windows.Forms.ToolStripButton()
        Me.ts_inscribir_mapa_horario = New System.Windows.Forms.ToolStripButton()
        Me.ts_salir = New System.Windows.Forms.ToolStripDropDownButton()
        Me.salir_y_guardarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.salir_sin_guardar_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_cupos = New System.Windows.Forms.ToolStripButton()
        Me.labTitCorreoConfirmado = New System.Windows.Forms.Label()
        Me.lbEsperando = New System.Windows.Forms.Label()
        Me.panelEstados = New System.Windows.Forms.Panel()
        Me.gb_estados = New System.Windows.Forms.GroupBox()
        Me.tlpDescripcion = New System.Windows.Forms.TableLayoutPanel()
        Me.pb_optativas = New System.Windows.Forms.PictureBox()
        Me.pb_aprobadas_1a = New System.Windows.Forms.PictureBox()
        Me.pb_revalidadas = New System.Windows.Forms.PictureBox()
        Me.pb_aprobadas_3a = New System.Windows.Forms.PictureBox()
        Me.pb_rec_cur2 = New System.Windows.Forms.PictureBox()
        Me.pb_aprobadas_2a = New System.Windows.Forms.PictureBox()
        Me.pb_comun = New System.Windows.Forms.PictureBox()
        Me.pb_reprobadas_2 = New System.Windows.Forms.PictureBox()
        Me.lbComunes = New System.Windows.Forms.Label()
        Me.lbPreinscritas = New System.Windows.Forms.Label()
        Me.pb_llevadas_actualmente = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pb_reprobadas_1 = New System.Windows.Forms.PictureBox()
        Me.pb_pre_inscritas_no = New System.Windows.Forms.PictureBox()
        Me.lbPreinscritasNo = New System.Windows.Forms.Label()
        Me.pb_pre_inscritas = New System.Windows.Forms.PictureBox()
        Me.lbAprobadas3A = New System.Windows.Forms.Label()
        Me.gbCicloEscolar = New System.Windows.Forms.GroupBox()
        Me.lbCicloConsulta = New System.Windows.Forms.Label()
        Me.lbTitCicloEscolar = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.panel_Opciones = New System.Windows.Forms.Panel()
        Me.Panel_Extras = New System.Windows.Forms.Panel()
        Me.CM_boton_Der.SuspendLayout()
        Me.gbCorreoConfirmado.SuspendLayout()
        Me.panelEstados.SuspendLayout()
        Me.gb_estados.SuspendLayout()
        Me.tlpDescripcion.SuspendLayout()
        CType(Me.pb_optativas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_aprobadas_1a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_revalidadas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_aprobadas_3a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_rec_cur2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_aprobadas_2a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_comun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_reprobadas_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_llevadas_actualmente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_reprobadas_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_pre_inscritas_no, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_pre_inscritas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCicloEscolar.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panel_Opciones.SuspendLayout()
        Me.Panel_Extras.SuspendLayout()
        Me.SuspendLayout()
        '
        'marcado2
        '
        CType(Me.marcado2, Microsoft.VisualBasic.PowerPacks.SimpleShape).BackColor = System.Drawing.Color.Transparent
        CType(Me.marcado2, Microsoft.VisualBasic.PowerPacks.SimpleShape).BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        CType(Me.marcado2, Microsoft.VisualBasic.PowerPacks.Shape).BorderColor = System.Drawing.Color.Blue
        CType(Me.marcado2, Microsoft.VisualBasic.PowerPacks.Shape).BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        CType(Me.marcado2, Microsoft.VisualBasic.PowerPacks.SimpleShape).BorderWidth = 2
        CType(Me.marcado2, Microsoft.VisualBasic.PowerPacks.SimpleShape).FillColor = System.Drawing.Color.Black
        CType(Me.marcado2, Microsoft.VisualBasic.PowerPacks.SimpleShape).Location = New System.Drawing.Point(1240, 904)
        CType(Me.marcado2, Microsoft.VisualBasic.PowerPacks.Shape).Name = "marcado2"
        CType(Me.marcado2, Microsoft.VisualBasic.PowerPacks.SimpleShape).Size = New System.Drawing.Size(12, 24)
        '
        'ToolTip_info
        '
        Me.ToolTip_info.AutoPopDelay = 5000
        Me.ToolTip_info.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ToolTip_info.ForeColor = System.Drawing.Color.Black
        Me.ToolTip_info.InitialDelay = 150
        Me.ToolTip_info.OwnerDraw = True
        Me.ToolTip_info.ReshowDelay = 100
        Me.ToolTip_info.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'bPanelEstados
        '
        Me.bPanelEstados.BackColor = System.Drawing.Color.White
        Me.bPanelEstados.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.bPanelEstados.ForeColor = System.Drawing.Color.Blue
        Me.bPanelEstados.Location = New System.Drawing.Point(3, 4)
        Me.bPanelEstados.Name = "bPanelEstados"
        Me.bPanelEstados.Size = New System.Drawing.Size(21, 75)
        Me.bPanelEstados.TabIndex = 0
        Me.bPanelEstados.Text = "<"
        Me.ToolTip_info.SetToolTip(Me.bPanelEstados, "Iconos Materias")
        Me.bPanelEstados.UseVisualStyleBackColor = False
        Me.bPanelEstados.Visible = False
        '
        'lbAprobadas1A
        '
        Me.lbAprobadas1A.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbAprobadas1A.AutoSize = True
        Me.lbAprobadas1A.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.lbAprobadas1A.Location = New System.Drawing.Point(29, 3)
        Me.lbAprobadas1A.Name = "lbAprobadas1A"
        Me.lbAprobadas1A.Size = New System.Drawing.Size(79, 20)
        Me.lbAprobadas1A.TabIndex = 28
        Me.lbAprobadas1A.Text = "APROBADAS EN 1ra. OPORTUNIDAD"
        Me.lbAprobadas1A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip_info.SetToolTip(Me.lbAprobadas1A, "Aprobadas en 1ra. Oportunidad Ordinario")
        '
        'lbAprobadas2A
        '
        Me.lbAprobadas2A.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbAprobadas2A.AutoSize = True
        Me.lbAprobadas2A.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.lbAprobadas2A.Location = New System.Drawing.Point(141, 3)
        Me.lbAprobadas2A.Name = "lbAprobadas2A"
        Me.lbAprobadas2A.Size = New System.Drawing.Size(80, 20)
        Me.lbAprobadas2A.TabIndex = 30
        Me.lbAprobadas2A.Text = "APROBADAS EN 2da. OPORTUNIDAD"
        Me.lbAprobadas2A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip_info.SetToolTip(Me.lbAprobadas2A, "Aprobadas en 2da. Oportunidad Ordinario")
        '
        'lbCursando
        '
        Me.lbCursando.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbCursando.AutoSize = True
        Me.lbCursando.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.lbCursando.Location = New System.Drawing.Point(254, 34)
        Me.lbCursando.Name = "lbCursando"
        Me.lbCursando.Size = New System.Drawing.Size(51, 10)
        Me.lbCursando.TabIndex = 33
        Me.lbCursando.Text = "CURSANDO"
        Me.lbCursando.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip_info.SetToolTip(Me.lbCursando, "Cursadas Semestre Actual")
        '
        'lbReprobadas
        '
        Me.lbReprobadas.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbReprobadas.AutoSize = True
        Me.lbReprobadas.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.lbReprobadas.Location = New System.Drawing.Point(365, 8)
        Me.lbReprobadas.Name = "lbReprobadas"
        Me.lbReprobadas.Size = New System.Drawing.Size(59, 10)
        Me.lbReprobadas.TabIndex = 34
        Me.lbReprobadas.Text = "REPROBADAS"
        Me.lbReprobadas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip_info.SetToolTip(Me.lbReprobadas, "Reprobadas en Ordinario 1 Vez")
        '
        'lbRevCursando
        '
        Me.lbRevCursando.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbRevCursando.AutoSize = True
        Me.lbRevCursando.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.lbRevCursando.Location = New System.Drawing.Point(365, 29)
        Me.lbRevCursando.Name = "lbRevCursando"
        Me.lbRevCursando.Size = New System.Drawing.Size(55, 20)
        Me.lbRevCursando.TabIndex = ANCHO_AREAS
        Me.lbRevCursando.Text = "REVALIDADA CURSANDO "
        Me.lbRevCursando.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip_info.SetToolTip(Me.lbRevCursando, "Materia Revalidada de otro plan o carrera")
        '
        'lbSinDerecho
        '
        Me.lbSinDerecho.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbSinDerecho.AutoSize = True
        Me.lbSinDerecho.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.lbSinDerecho.Location = New System.Drawing.Point(457, 8)
        Me.lbSinDerecho.Name = "lbSinDerecho"
        Me.lbSinDerecho.Size = New System.Drawing.Size(60, 10)
        Me.lbSinDerecho.TabIndex = 36
        Me.lbSinDerecho.Text = "SIN DERECHO"
        Me.lbSinDerecho.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip_info.SetToolTip(Me.lbSinDerecho, "Reprobadas en Ordinario 2 Veces")
        '
        'lbRecursando
        '
        Me.lbRecursando.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbRecursando.AutoSize = True
        Me.lbRecursando.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.lbRecursando.Location = New System.Drawing.Point(457, 34)
        Me.lbRecursando.Name = "lbRecursando"
        Me.lbRecursando.Size = New System.Drawing.Size(62, 10)
        Me.lbRecursando.TabIndex = 37
        Me.lbRecursando.Text = "RECURSANDO"
        Me.lbRecursando.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip_info.SetToolTip(Me.lbRecursando, "Reprobadas 1 Vez y Cursando de Nuevo")
        '
        'tsm_menu_proceso
        '
        Me.tsm_menu_proceso.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tsm_menu_proceso.ForeColor = System.Drawing.Color.Black
        Me.tsm_menu_proceso.Name = "tsm_menu_proceso"
        Me.tsm_menu_proceso.Size = New System.Drawing.Size(160, 22)
        Me.tsm_menu_proceso.Text = "PreInscripción"
        '
        'CM_boton_Der
        '
        Me.CM_boton_Der.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CM_boton_Der.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsm_menu_proceso})
        Me.CM_boton_Der.Name = "CM_boton_Der"
        Me.CM_boton_Der.Size = New System.Drawing.Size(161, 26)
        '
        'SqlConnection
        '
        Me.SqlConnection.FireInfoMessageEventOnUserErrors = False
        '
        'lbOptativas
        '
        Me.lbOptativas.BackColor = System.Drawing.Color.White
        Me.lbOptativas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbOptativas.ForeColor = System.Drawing.Color.Black
        Me.lbOptativas.Location = New System.Drawing.Point(70, 0)
        Me.lbOptativas.Name = "lbOptativas"
        Me.lbOptativas.Size = New System.Drawing.Size(1163, 870)
        Me.lbOptativas.TabIndex = 23
        '
        'gbCorreoConfirmado
        '
        Me.gbCorreoConfirmado.Controls.Add(Me.bCorreo)
        Me.gbCorreoConfirmado.Location = New System.Drawing.Point(190, 17)
        Me.gbCorreoConfirmado.Name = "gbCorreoConfirmado"
        Me.gbCorreoConfirmado.Size = New System.Drawing.Size(73, 62)
        Me.gbCorreoConfirmado.TabIndex = 26
        Me.gbCorreoConfirmado.TabStop = False
        Me.gbCorreoConfirmado.Visible = False
        '
        'bCorreo
        '
        Me.bCorreo.BackgroundImage = Global.Inscripciones.My.Resources.Resources.correo_enviar2
        Me.bCorreo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bCorreo.Location = New System.Drawing.Point(14, 20)
        Me.bCorreo.Name = "bCorreo"
        Me.bCorreo.Size = New System.Drawing.Size(46, 33)
        Me.bCorreo.TabIndex = 0
        Me.bCorreo.UseVisualStyleBackColor = True
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AccessibleName = "New item selection"
        Me.miniToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ButtonDropDown
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.BackColor = System.Drawing.Color.Transparent
        Me.miniToolStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.ImageScalingSize = New System.Drawing.Size(38, 38)
        Me.miniToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.miniToolStrip.Location = New System.Drawing.Point(42, 47)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.miniToolStrip.Size = New System.Drawing.Size(255, 47)
        Me.miniToolStrip.TabIndex = 0
        '
        'ts_buscar
        '
        Me.ts_buscar.AutoSize = False
        Me.ts_buscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ts_buscar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ts_buscar.ForeColor = System.Drawing.Color.Black
        Me.ts_buscar.Image = Global.Inscripciones.My.Resources.Resources.buscar
        Me.ts_buscar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ts_buscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_buscar.Margin = New System.Windows.Forms.Padding(0, -5, 10, 2)
        Me.ts_buscar.Name = "ts_buscar"
        Me.ts_buscar.Size = New System.Drawing.Size(50, 50)
        Me.ts_buscar.Text = "buscar"
        Me.ts_buscar.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ts_buscar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ts_buscar.ToolTipText = "Buscar Materia"
        '
        'ts_autorizar_preinscripcion
        '
        Me.ts_autorizar_preinscripcion.AutoSize = False
        Me.ts_autorizar_preinscripcion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ts_autorizar_preinscripcion.ForeColor = System.Drawing.Color.Black
        Me.ts_autorizar_preinscripcion.Image = Global.Inscripciones.My.Resources.Resources.Inscribe3
        Me.ts_autorizar_preinscripcion.ImageTransparentColor = System.Drawing.Color.White
        Me.ts_autorizar_preinscripcion.Margin = New System.Windows.Forms.Padding(0, -6, 10, 2)
        Me.ts_autorizar_preinscripcion.Name = "ts_autorizar_preinscripcion"
        Me.ts_autorizar_preinscripcion.RightToLeftAutoMirrorImage = True
        Me.ts_autorizar_preinscripcion.Size = New System.Drawing.Size(57, 46)
        Me.ts_autorizar_preinscripcion.Text = "autorizar"
        Me.ts_autorizar_preinscripcion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ts_autorizar_preinscripcion.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ts_autorizar_preinscripcion.ToolTipText = "Autorizar PreInscripción"
        Me.ts_autorizar_preinscripcion.Visible = False
        '
        'ts_inscribir_mapa_horario
        '
        Me.ts_inscribir_mapa_horario.AutoSize = False
        Me.ts_inscribir_mapa_horario.BackColor = System.Drawing.Color.Transparent
        Me.ts_inscribir_mapa_horario.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ts_inscribir_mapa_horario.ForeColor = System.Drawing.Color.Black
        Me.ts_inscribir_mapa_horario.Image = Global.Inscripciones.My.Resources.Resources.inscribe1
        Me.ts_inscribir_mapa_horario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_inscribir_mapa_horario.Margin = New System.Windows.Forms.Padding(0, -5, 6, 2)
        Me.ts_inscribir_mapa_horario.Name = "ts_inscribir_mapa_horario"
        Me.ts_inscribir_mapa_horario.Size = New System.Drawing.Size(55, 48)
        Me.ts_inscribir_mapa_horario.Text = "inscribir"
        Me.ts_inscribir_mapa_horario.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ts_inscribir_mapa_horario.ToolTipText = "Inscribir por Dias/Horas"
        Me.ts_inscribir_mapa_horario.Visible = False
        '
        'ts_salir
        '
        Me.ts_salir.AutoSize = False
        Me.ts_salir.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.salir_y_guardarToolStripMenuItem, Me.salir_sin_guardar_ToolStripMenuItem})
        Me.ts_salir.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ts_salir.ForeColor = System.Drawing.Color.Black
        Me.ts_salir.Image = Global.Inscripciones.My.Resources.Resources.salir_n_menu
        Me.ts_salir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ts_salir.ImageTransparentColor = System.Drawing.Color.White
        Me.ts_salir.Margin = New System.Windows.Forms.Padding(0, -2, 0, 2)
        Me.ts_salir.Name = "ts_salir"
        Me.ts_salir.Size = New System.Drawing.Size(50, 45)
        Me.ts_salir.Text = "salir"
        Me.ts_salir.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ts_salir.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ts_salir.ToolTipText = "Salir Mapa Curricular"
        '
        'salir_y_guardarToolStripMenuItem
        '
        Me.salir_y_guardarToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.salir_y_guardarToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.salir_y_guardarToolStripMenuItem.Image = Global.Inscripciones.My.Resources.Resources.exit2
        Me.salir_y_guardarToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.salir_y_guardarToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.salir_y_guardarToolStripMenuItem.Name = "salir_y_guardarToolStripMenuItem"
        Me.salir_y_guardarToolStripMenuItem.Padding = New System.Windows.Forms.Padding(1, 1, 0, 1)
        Me.salir_y_guardarToolStripMenuItem.Size = New System.Drawing.Size(215, 48)
        Me.salir_y_guardarToolStripMenuItem.Text = "Y guardar cambios..."
        Me.salir_y_guardarToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'salir_sin_guardar_ToolStripMenuItem
        '
        Me.salir_sin_guardar_ToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.salir_sin_guardar_ToolStripMenuItem.Image = Global.Inscripciones.My.Resources.Resources.regresar3
        Me.salir_sin_guardar_ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.salir_sin_guardar_ToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 15, 0, 0)
        Me.salir_sin_guardar_ToolStripMenuItem.Name = "salir_sin_guardar_ToolStripMenuItem"
        Me.salir_sin_guardar_ToolStripMenuItem.Size = New System.Drawing.Size(214, 48)
        Me.salir_sin_guardar_ToolStripMenuItem.Text = "Sin guardar cambios..."
        '
        'ts_cupos
        '
        Me.ts_cupos.CheckOnClick = True
        Me.ts_cupos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts_cupos.Image = CType(resources.GetObject("ts_cupos.Image"), System.Drawing.Image)
        Me.ts_cupos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_cupos.Name = "ts_cupos"
        Me.ts_cupos.Size = New System.Drawing.Size(42, 42)
        Me.ts_cupos.Text = "Cupos"
        Me.ts_cupos.Visible = False
        '
        'labTitCorreoConfirmado
        '
        Me.labTitCorreoConfirmado.BackColor = System.Drawing.Color.Black
        Me.labTitCorreoConfirmado.Font = New System.Drawing.Font("Arial", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitCorreoConfirmado.ForeColor = System.Drawing.Color.White
        Me.labTitCorreoConfirmado.Location = New System.Drawing.Point(190, 0)
        Me.labTitCorreoConfirmado.Name = "labTitCorreoConfirmado"
        Me.labTitCorreoConfirmado.Size = New System.Drawing.Size(73, 28)
        Me.labTitCorreoConfirmado.TabIndex = 0
        Me.labTitCorreoConfirmado.Text = "CORREO CONDICIONAL"
        Me.labTitCorreoConfirmado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.labTitCorreoConfirmado.Visible = False
        '
        'lbEsperando
        '
        Me.lbEsperando.ForeColor = System.Drawing.Color.Black
        Me.lbEsperando.Location = New System.Drawing.Point(7, 82)
        Me.lbEsperando.Name = "lbEsperando"
        Me.lbEsperando.Size = New System.Drawing.Size(41, 14)
        Me.lbEsperando.TabIndex = 0
        Me.lbEsperando.Text = "Preparando Correo a enviar..."
        Me.lbEsperando.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbEsperando.Visible = False
        '
        'panelEstados
        '
        Me.panelEstados.Controls.Add(Me.gb_estados)
        Me.panelEstados.Location = New System.Drawing.Point(26, 0)
        Me.panelEstados.Name = "panelEstados"
        Me.panelEstados.Size = New System.Drawing.Size(612, 80)
        Me.panelEstados.TabIndex = 0
        Me.panelEstados.Visible = False
        '
        'gb_estados
        '
        Me.gb_estados.Controls.Add(Me.tlpDescripcion)
        Me.gb_estados.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_estados.Location = New System.Drawing.Point(1, 9)
        Me.gb_estados.Name = "gb_estados"
        Me.gb_estados.Size = New System.Drawing.Size(605, 70)
        Me.gb_estados.TabIndex = 21
        Me.gb_estados.TabStop = False
        Me.gb_estados.Text = "Descripción de los estados de materias"
        Me.gb_estados.Visible = False
        '
        'tlpDescripcion
        '
        Me.tlpDescripcion.ColumnCount = 12
        Me.tlpDescripcion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpDescripcion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.54321!))
        Me.tlpDescripcion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpDescripcion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.85185!))
        Me.tlpDescripcion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpDescripcion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.23457!))
        Me.tlpDescripcion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpDescripcion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.37037!))
        Me.tlpDescripcion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpDescripcion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpDescripcion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpDescripcion.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpDescripcion.Controls.Add(Me.pb_optativas, 10, 0)
        Me.tlpDescripcion.Controls.Add(Me.pb_aprobadas_1a, 0, 0)
        Me.tlpDescripcion.Controls.Add(Me.lbAprobadas1A, 1, 0)
        Me.tlpDescripcion.Controls.Add(Me.pb_revalidadas, 6, 1)
        Me.tlpDescripcion.Controls.Add(Me.pb_aprobadas_3a, 4, 0)
        Me.tlpDescripcion.Controls.Add(Me.pb_rec_cur2, 8, 1)
        Me.tlpDescripcion.Controls.Add(Me.pb_aprobadas_2a, 2, 0)
        Me.tlpDescripcion.Controls.Add(Me.pb_comun, 10, 1)
        Me.tlpDescripcion.Controls.Add(Me.pb_reprobadas_2, 8, 0)
        Me.tlpDescripcion.Controls.Add(Me.lbComunes, 11, 1)
        Me.tlpDescripcion.Controls.Add(Me.lbPreinscritas, 1, 1)
        Me.tlpDescripcion.Controls.Add(Me.pb_llevadas_actualmente, 4, 1)
        Me.tlpDescripcion.Controls.Add(Me.Label9, 11, 0)
        Me.tlpDescripcion.Controls.Add(Me.pb_reprobadas_1, 6, 0)
        Me.tlpDescripcion.Controls.Add(Me.lbAprobadas2A, 3, 0)
        Me.tlpDescripcion.Controls.Add(Me.pb_pre_inscritas_no, 2, 1)
        Me.tlpDescripcion.Controls.Add(Me.lbRecursando, 9, 1)
        Me.tlpDescripcion.Controls.Add(Me.lbPreinscritasNo, 3, 1)
        Me.tlpDescripcion.Controls.Add(Me.lbSinDerecho, 9, 0)
        Me.tlpDescripcion.Controls.Add(Me.pb_pre_inscritas, 0, 1)
        Me.tlpDescripcion.Controls.Add(Me.lbAprobadas3A, 5, 0)
        Me.tlpDescripcion.Controls.Add(Me.lbRevCursando, 7, 1)
        Me.tlpDescripcion.Controls.Add(Me.lbCursando, 5, 1)
        Me.tlpDescripcion.Controls.Add(Me.lbReprobadas, 7, 0)
        Me.tlpDescripcion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpDescripcion.Location = New System.Drawing.Point(3, 14)
        Me.tlpDescripcion.Name = "tlpDescripcion"
        Me.tlpDescripcion.RowCount = 2
        Me.tlpDescripcion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDescripcion.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDescripcion.Size = New System.Drawing.Size(599, 53)
        Me.tlpDescripcion.TabIndex = 40
        '
        'pb_optativas
        '
        Me.pb_optativas.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb_optativas.BackColor = System.Drawing.Color.White
        Me.pb_optativas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pb_optativas.Image = Global.Inscripciones.My.Resources.Resources.Optativa
        Me.pb_optativas.Location = New System.Drawing.Point(523, 3)
        Me.pb_optativas.Margin = New System.Windows.Forms.Padding(1)
        Me.pb_optativas.Name = "pb_optativas"
        Me.pb_optativas.Size = New System.Drawing.Size(20, 20)
        Me.pb_optativas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_optativas.TabIndex = 11
        Me.pb_optativas.TabStop = False
        '
        'pb_aprobadas_1a
        '
        Me.pb_aprobadas_1a.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb_aprobadas_1a.BackColor = System.Drawing.Color.White
        Me.pb_aprobadas_1a.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pb_aprobadas_1a.Image = Global.Inscripciones.My.Resources.Resources.Aprobada1
        Me.pb_aprobadas_1a.Location = New System.Drawing.Point(3, 3)
        Me.pb_aprobadas_1a.Name = "pb_aprobadas_1a"
        Me.pb_aprobadas_1a.Size = New System.Drawing.Size(20, 20)
        Me.pb_aprobadas_1a.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_aprobadas_1a.TabIndex = 11
        Me.pb_aprobadas_1a.TabStop = False
        '
        'pb_revalidadas
        '
        Me.pb_revalidadas.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb_revalidadas.BackColor = System.Drawing.Color.White
        Me.pb_revalidadas.Image = Global.Inscripciones.My.Resources.Resources.EncursoRev
        Me.pb_revalidadas.Location = New System.Drawing.Point(339, 29)
        Me.pb_revalidadas.Name = "pb_revalidadas"
        Me.pb_revalidadas.Size = New System.Drawing.Size(20, 20)
        Me.pb_revalidadas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_revalidadas.TabIndex = 11
        Me.pb_revalidadas.TabStop = False
        '
        'pb_aprobadas_3a
        '
        Me.pb_aprobadas_3a.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb_aprobadas_3a.BackColor = System.Drawing.Color.White
        Me.pb_aprobadas_3a.Image = Global.Inscripciones.My.Resources.Resources.Aprobada3
        Me.pb_aprobadas_3a.Location = New System.Drawing.Point(228, 3)
        Me.pb_aprobadas_3a.Name = "pb_aprobadas_3a"
        Me.pb_aprobadas_3a.Size = New System.Drawing.Size(20, 20)
        Me.pb_aprobadas_3a.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_aprobadas_3a.TabIndex = 11
        Me.pb_aprobadas_3a.TabStop = False
        '
        'pb_rec_cur2
        '
        Me.pb_rec_cur2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb_rec_cur2.BackColor = System.Drawing.Color.White
        Me.pb_rec_cur2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pb_rec_cur2.Image = Global.Inscripciones.My.Resources.Resources.RepCur2
        Me.pb_rec_cur2.Location = New System.Drawing.Point(431, 29)
        Me.pb_rec_cur2.Margin = New System.Windows.Forms.Padding(1)
        Me.pb_rec_cur2.Name = "pb_rec_cur2"
        Me.pb_rec_cur2.Size = New System.Drawing.Size(20, 20)
        Me.pb_rec_cur2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_rec_cur2.TabIndex = 16
        Me.pb_rec_cur2.TabStop = False
        '
        'pb_aprobadas_2a
        '
        Me.pb_aprobadas_2a.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb_aprobadas_2a.BackColor = System.Drawing.Color.White
        Me.pb_aprobadas_2a.Image = Global.Inscripciones.My.Resources.Resources.Aprobada2
        Me.pb_aprobadas_2a.Location = New System.Drawing.Point(115, 3)
        Me.pb_aprobadas_2a.Name = "pb_aprobadas_2a"
        Me.pb_aprobadas_2a.Size = New System.Drawing.Size(20, 20)
        Me.pb_aprobadas_2a.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_aprobadas_2a.TabIndex = 11
        Me.pb_aprobadas_2a.TabStop = False
        '
        'pb_comun
        '
        Me.pb_comun.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb_comun.BackColor = System.Drawing.Color.White
        Me.pb_comun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pb_comun.Image = Global.Inscripciones.My.Resources.Resources.Común
        Me.pb_comun.Location = New System.Drawing.Point(523, 31)
        Me.pb_comun.Margin = New System.Windows.Forms.Padding(1)
        Me.pb_comun.Name = "pb_comun"
        Me.pb_comun.Size = New System.Drawing.Size(21, 17)
        Me.pb_comun.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_comun.TabIndex = 11
        Me.pb_comun.TabStop = False
        '
        'pb_reprobadas_2
        '
        Me.pb_reprobadas_2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb_reprobadas_2.BackColor = System.Drawing.Color.White
        Me.pb_reprobadas_2.Image = Global.Inscripciones.My.Resources.Resources.SinDerecho
        Me.pb_reprobadas_2.Location = New System.Drawing.Point(431, 3)
        Me.pb_reprobadas_2.Name = "pb_reprobadas_2"
        Me.pb_reprobadas_2.Size = New System.Drawing.Size(20, 20)
        Me.pb_reprobadas_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_reprobadas_2.TabIndex = 11
        Me.pb_reprobadas_2.TabStop = False
        '
        'lbComunes
        '
        Me.lbComunes.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbComunes.AutoSize = True
        Me.lbComunes.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.lbComunes.Location = New System.Drawing.Point(548, 34)
        Me.lbComunes.Name = "lbComunes"
        Me.lbComunes.Size = New System.Drawing.Size(46, 10)
        Me.lbComunes.TabIndex = 39
        Me.lbComunes.Text = "COMUNES"
        Me.lbComunes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbPreinscritas
        '
        Me.lbPreinscritas.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbPreinscritas.AutoSize = True
        Me.lbPreinscritas.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.lbPreinscritas.Location = New System.Drawing.Point(29, 34)
        Me.lbPreinscritas.Name = "lbPreinscritas"
        Me.lbPreinscritas.Size = New System.Drawing.Size(65, 10)
        Me.lbPreinscritas.TabIndex = 29
        Me.lbPreinscritas.Text = "PRE-INSCRITAS"
        Me.lbPreinscritas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pb_llevadas_actualmente
        '
        Me.pb_llevadas_actualmente.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb_llevadas_actualmente.BackColor = System.Drawing.Color.White
        Me.pb_llevadas_actualmente.Image = Global.Inscripciones.My.Resources.Resources.EnCurso
        Me.pb_llevadas_actualmente.Location = New System.Drawing.Point(228, 29)
        Me.pb_llevadas_actualmente.Name = "pb_llevadas_actualmente"
        Me.pb_llevadas_actualmente.Size = New System.Drawing.Size(20, 20)
        Me.pb_llevadas_actualmente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_llevadas_actualmente.TabIndex = 11
        Me.pb_llevadas_actualmente.TabStop = False
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Label9.Location = New System.Drawing.Point(548, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 10)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "OPTATIVAS"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pb_reprobadas_1
        '
        Me.pb_reprobadas_1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb_reprobadas_1.BackColor = System.Drawing.Color.White
        Me.pb_reprobadas_1.Image = Global.Inscripciones.My.Resources.Resources.Reprobada
        Me.pb_reprobadas_1.Location = New System.Drawing.Point(339, 3)
        Me.pb_reprobadas_1.Name = "pb_reprobadas_1"
        Me.pb_reprobadas_1.Size = New System.Drawing.Size(20, 20)
        Me.pb_reprobadas_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_reprobadas_1.TabIndex = 11
        Me.pb_reprobadas_1.TabStop = False
        '
        'pb_pre_inscritas_no
        '
        Me.pb_pre_inscritas_no.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb_pre_inscritas_no.BackColor = System.Drawing.Color.White
        Me.pb_pre_inscritas_no.Image = Global.Inscripciones.My.Resources.Resources.PreInscrita_NoAutorizada
        Me.pb_pre_inscritas_no.Location = New System.Drawing.Point(115, 29)
        Me.pb_pre_inscritas_no.Margin = New System.Windows.Forms.Padding(0)
        Me.pb_pre_inscritas_no.Name = "pb_pre_inscritas_no"
        Me.pb_pre_inscritas_no.Size = New System.Drawing.Size(20, 20)
        Me.pb_pre_inscritas_no.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_pre_inscritas_no.TabIndex = 11
        Me.pb_pre_inscritas_no.TabStop = False
        '
        'lbPreinscritasNo
        '
        Me.lbPreinscritasNo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbPreinscritasNo.AutoSize = True
        Me.lbPreinscritasNo.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.lbPreinscritasNo.Location = New System.Drawing.Point(141, 29)
        Me.lbPreinscritasNo.Name = "lbPreinscritasNo"
        Me.lbPreinscritasNo.Size = New System.Drawing.Size(80, 20)
        Me.lbPreinscritasNo.TabIndex = 31
        Me.lbPreinscritasNo.Text = "PRE-INSCRITAS SIN AUTORIZAR"
        Me.lbPreinscritasNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pb_pre_inscritas
        '
        Me.pb_pre_inscritas.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pb_pre_inscritas.BackColor = System.Drawing.Color.White
        Me.pb_pre_inscritas.Image = Global.Inscripciones.My.Resources.Resources.PreInscrita
        Me.pb_pre_inscritas.Location = New System.Drawing.Point(3, 29)
        Me.pb_pre_inscritas.Margin = New System.Windows.Forms.Padding(0)
        Me.pb_pre_inscritas.Name = "pb_pre_inscritas"
        Me.pb_pre_inscritas.Size = New System.Drawing.Size(20, 20)
        Me.pb_pre_inscritas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_pre_inscritas.TabIndex = 11
        Me.pb_pre_inscritas.TabStop = False
        '
        'lbAprobadas3A
        '
        Me.lbAprobadas3A.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbAprobadas3A.AutoSize = True
        Me.lbAprobadas3A.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.lbAprobadas3A.Location = New System.Drawing.Point(254, 3)
        Me.lbAprobadas3A.Name = "lbAprobadas3A"
        Me.lbAprobadas3A.Size = New System.Drawing.Size(75, 20)
        Me.lbAprobadas3A.TabIndex = 32
        Me.lbAprobadas3A.Text = "APROBADAS EN REGULARIZACIÓN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbAprobadas3A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbCicloEscolar
        '
        Me.gbCicloEscolar.Controls.Add(Me.lbCicloConsulta)
        Me.gbCicloEscolar.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCicloEscolar.ForeColor = System.Drawing.Color.Black
        Me.gbCicloEscolar.Location = New System.Drawing.Point(0, 12)
        Me.gbCicloEscolar.Name = "gbCicloEscolar"
        Me.gbCicloEscolar.Size = New System.Drawing.Size(182, 67)
        Me.gbCicloEscolar.TabIndex = ANCHO_AREAS_EXTRA
        Me.gbCicloEscolar.TabStop = False
        Me.gbCicloEscolar.Visible = False
        '
        'lbCicloConsulta
        '
        Me.lbCicloConsulta.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCicloConsulta.ForeColor = System.Drawing.Color.Blue
        Me.lbCicloConsulta.Location = New System.Drawing.Point(3, 30)
        Me.lbCicloConsulta.Name = "lbCicloConsulta"
        Me.lbCicloConsulta.Size = New System.Drawing.Size(175, 23)
        Me.lbCicloConsulta.TabIndex = 24
        Me.lbCicloConsulta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbTitCicloEscolar
        '
        Me.lbTitCicloEscolar.BackColor = System.Drawing.Color.Black
        Me.lbTitCicloEscolar.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitCicloEscolar.ForeColor = System.Drawing.Color.White
        Me.lbTitCicloEscolar.Location = New System.Drawing.Point(0, 0)
        Me.lbTitCicloEscolar.Name = "lbTitCicloEscolar"
        Me.lbTitCicloEscolar.Size = New System.Drawing.Size(182, 28)
        Me.lbTitCicloEscolar.TabIndex = 0
        Me.lbTitCicloEscolar.Text = "CICLO ESCOLAR"
        Me.lbTitCicloEscolar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbTitCicloEscolar.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(38, 38)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_buscar, Me.ts_autorizar_preinscripcion, Me.ts_inscribir_mapa_horario, Me.ts_salir, Me.ts_cupos})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(273, 30)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(255, 47)
        Me.ToolStrip1.TabIndex = 0
        '
        'panel_Opciones
        '
        Me.panel_Opciones.Controls.Add(Me.Panel_Extras)
        Me.panel_Opciones.Controls.Add(Me.panelEstados)
        Me.panel_Opciones.Controls.Add(Me.bPanelEstados)
        Me.panel_Opciones.Controls.Add(Me.lbEsperando)
        Me.panel_Opciones.Location = New System.Drawing.Point(20, 885)
        Me.panel_Opciones.Name = "panel_Opciones"
        Me.panel_Opciones.Size = New System.Drawing.Size(1180, 101)
        Me.panel_Opciones.TabIndex = 27
        '
        'Panel_Extras
        '
        Me.Panel_Extras.Controls.Add(Me.lbTitCicloEscolar)
        Me.Panel_Extras.Controls.Add(Me.ToolStrip1)
        Me.Panel_Extras.Controls.Add(Me.gbCicloEscolar)
        Me.Panel_Extras.Controls.Add(Me.labTitCorreoConfirmado)
        Me.Panel_Extras.Controls.Add(Me.gbCorreoConfirmado)
        Me.Panel_Extras.Location = New System.Drawing.Point(641, 0)
        Me.Panel_Extras.Name = "Panel_Extras"
        Me.Panel_Extras.Size = New System.Drawing.Size(538, 80)
        Me.Panel_Extras.TabIndex = 28
        '
        'FMapaCurricular
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1270, 881)
        Me.Controls.Add(Me.panel_Opciones)
        Me.Controls.Add(Me.lbOptativas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MinimizeBox = False
        Me.Name = "FMapaCurricular"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.CM_boton_Der.ResumeLayout(False)
        Me.gbCorreoConfirmado.ResumeLayout(False)
        Me.panelEstados.ResumeLayout(False)
        Me.gb_estados.ResumeLayout(False)
        Me.tlpDescripcion.ResumeLayout(False)
        Me.tlpDescripcion.PerformLayout()
        CType(Me.pb_optativas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_aprobadas_1a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_revalidadas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_aprobadas_3a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_rec_cur2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_aprobadas_2a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_comun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_reprobadas_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_llevadas_actualmente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_reprobadas_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_pre_inscritas_no, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_pre_inscritas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCicloEscolar.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panel_Opciones.ResumeLayout(False)
        Me.Panel_Extras.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
