<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMatxCalif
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lab_nombre_materia = New System.Windows.Forms.Label()
        Me.lab_revalidadas1 = New System.Windows.Forms.Label()
        Me.lab_revalidadas2 = New System.Windows.Forms.Label()
        Me.DGVCalificaciones = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.EliminarCalificacionesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertarEnKardexToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lab_cerrar = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.DGVCalificaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.BackColor = System.Drawing.Color.Transparent
        Me.OK_Button.BackgroundImage = My.Resources.Resources.salir_n
        Me.OK_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OK_Button.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.ForeColor = System.Drawing.Color.White
        Me.OK_Button.Location = New System.Drawing.Point(1042, 298)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(1)
        Me.OK_Button.MaximumSize = New System.Drawing.Size(52, 34)
        Me.OK_Button.MinimumSize = New System.Drawing.Size(52, 34)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Padding = New System.Windows.Forms.Padding(1)
        Me.OK_Button.Size = New System.Drawing.Size(52, 34)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Black", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(167, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Materia:"
        '
        'lab_nombre_materia
        '
        Me.lab_nombre_materia.AutoSize = True
        Me.lab_nombre_materia.BackColor = System.Drawing.Color.White
        Me.lab_nombre_materia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_nombre_materia.Font = New System.Drawing.Font("Arial Black", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_nombre_materia.ForeColor = System.Drawing.Color.Blue
        Me.lab_nombre_materia.Location = New System.Drawing.Point(260, 36)
        Me.lab_nombre_materia.Name = "lab_nombre_materia"
        Me.lab_nombre_materia.Size = New System.Drawing.Size(30, 26)
        Me.lab_nombre_materia.TabIndex = 1
        Me.lab_nombre_materia.Text = "---"
        '
        'lab_revalidadas1
        '
        Me.lab_revalidadas1.AutoSize = True
        Me.lab_revalidadas1.Font = New System.Drawing.Font("Arial Black", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_revalidadas1.Location = New System.Drawing.Point(3, 0)
        Me.lab_revalidadas1.Name = "lab_revalidadas1"
        Me.lab_revalidadas1.Size = New System.Drawing.Size(154, 24)
        Me.lab_revalidadas1.TabIndex = 0
        Me.lab_revalidadas1.Text = "Revalidada por:"
        Me.lab_revalidadas1.Visible = False
        '
        'lab_revalidadas2
        '
        Me.lab_revalidadas2.AutoSize = True
        Me.lab_revalidadas2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_revalidadas2.Font = New System.Drawing.Font("Arial Black", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_revalidadas2.ForeColor = System.Drawing.Color.Blue
        Me.lab_revalidadas2.Location = New System.Drawing.Point(163, 0)
        Me.lab_revalidadas2.Name = "lab_revalidadas2"
        Me.lab_revalidadas2.Size = New System.Drawing.Size(30, 26)
        Me.lab_revalidadas2.TabIndex = 0
        Me.lab_revalidadas2.Text = "---"
        Me.lab_revalidadas2.Visible = False
        '
        'DGVCalificaciones
        '
        Me.DGVCalificaciones.AllowUserToAddRows = False
        Me.DGVCalificaciones.AllowUserToDeleteRows = False
        Me.DGVCalificaciones.AllowUserToResizeColumns = False
        Me.DGVCalificaciones.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DGVCalificaciones.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGVCalificaciones.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DGVCalificaciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVCalificaciones.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DGVCalificaciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVCalificaciones.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVCalificaciones.Location = New System.Drawing.Point(21, 76)
        Me.DGVCalificaciones.MultiSelect = False
        Me.DGVCalificaciones.Name = "DGVCalificaciones"
        Me.DGVCalificaciones.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVCalificaciones.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DGVCalificaciones.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGVCalificaciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVCalificaciones.ShowCellToolTips = False
        Me.DGVCalificaciones.ShowEditingIcon = False
        Me.DGVCalificaciones.Size = New System.Drawing.Size(1139, 204)
        Me.DGVCalificaciones.TabIndex = 5
        Me.DGVCalificaciones.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarCalificacionesToolStripMenuItem1, Me.InsertarEnKardexToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1176, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'EliminarCalificacionesToolStripMenuItem1
        '
        Me.EliminarCalificacionesToolStripMenuItem1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.EliminarCalificacionesToolStripMenuItem1.ForeColor = System.Drawing.Color.OrangeRed
        Me.EliminarCalificacionesToolStripMenuItem1.Name = "EliminarCalificacionesToolStripMenuItem1"
        Me.EliminarCalificacionesToolStripMenuItem1.Size = New System.Drawing.Size(140, 20)
        Me.EliminarCalificacionesToolStripMenuItem1.Text = "Eliminar Calificaciones"
        '
        'InsertarEnKardexToolStripMenuItem1
        '
        Me.InsertarEnKardexToolStripMenuItem1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.InsertarEnKardexToolStripMenuItem1.ForeColor = System.Drawing.Color.Blue
        Me.InsertarEnKardexToolStripMenuItem1.Name = "InsertarEnKardexToolStripMenuItem1"
        Me.InsertarEnKardexToolStripMenuItem1.Size = New System.Drawing.Size(123, 20)
        Me.InsertarEnKardexToolStripMenuItem1.Text = "Insertar en Kardex"
        '
        'lab_cerrar
        '
        Me.lab_cerrar.AutoSize = True
        Me.lab_cerrar.Font = New System.Drawing.Font("Arial Black", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_cerrar.ForeColor = System.Drawing.Color.DarkBlue
        Me.lab_cerrar.Location = New System.Drawing.Point(1095, 308)
        Me.lab_cerrar.Name = "lab_cerrar"
        Me.lab_cerrar.Size = New System.Drawing.Size(60, 15)
        Me.lab_cerrar.TabIndex = 0
        Me.lab_cerrar.Text = "CERRAR"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lab_revalidadas1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lab_revalidadas2, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(152, 301)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(865, 29)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'FMatxCalif
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1176, 342)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.lab_cerrar)
        Me.Controls.Add(Me.DGVCalificaciones)
        Me.Controls.Add(Me.lab_nombre_materia)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.MenuStrip1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1192, 381)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1192, 381)
        Me.Name = "FMatxCalif"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "  Calificaciones"
        Me.TopMost = True
        CType(Me.DGVCalificaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lab_nombre_materia As System.Windows.Forms.Label
    Friend WithEvents lab_revalidadas1 As System.Windows.Forms.Label
    Friend WithEvents lab_revalidadas2 As System.Windows.Forms.Label
    Friend WithEvents DGVCalificaciones As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents EliminarCalificacionesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertarEnKardexToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents lab_cerrar As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
