' Shows the grades one student has in one subject, taken from a grid row, and lets an authorized
' user tick the ones to delete, which are then deleted after a backup.
' Inicia_Dlg_EliminaCalificaciones stores the row and keys, and Muestra_Calificaciones queries act
' data and fills the label/checkbox pairs, collecting every shown grade in ldat_calif. ShowDialog
' then runs Load, which fills the authorizer combos. On Eliminar the click handler validates the
' ticks, backs up ldat_calif, renumbers kardex attempts, calls CSQL.Eliminar_Calificaciones_BD and
' renumbers again, while Eliminar_VersionDirecta runs the same backup, renumbering and delete from
' a DataTable without the form. Option Compare Text makes every = and <> between strings here
' case-insensitive, including the column-name lookups.
Option Compare Text

Imports Compartida
Imports System.Windows.Forms.RadioButton
Imports System.DirectoryServices
Imports System.Data.SqlClient
Imports System.Collections.Generic ' //se utiliza para las listas de objetos

Partial Public Class FElimina_Calificaciones
   'Su finalidad es mostrar las calificaciones que tuvo el alumno y eliminarlas
   '(marcando el checked) en caso de que se requiera

   'Declara variables públicas
   Public Structure DAT_CALIF
      ''' <summary>
      ''' examen is the exam type for finals and for the promedio (9), but the partial number for
      ''' partials: CargaInformacionParciales passes i, so partial 3 is stored with examen 3 and
      ''' parcial 1. parcial is 1 for partial-level grades and 0 for the finals added by
      ''' AgregarCalificacionALista. fecha_acta stays empty and mes 0 for both partial kinds.
      ''' </summary>
      Dim calif As String
      Dim examen As Short
      Dim parcial As Short
      Dim fecha_acta As String
      Dim modalidad As Short
      Dim mes As Short

      Public Sub New(ByVal calif1 As String, ByVal examen1 As Short, ByVal parcial1 As Short, ByVal fecha1 As String, ByVal modalidad1 As Short, ByVal mes As Short)
         Me.calif = calif1
         Me.examen = examen1
         Me.parcial = parcial1
         Me.fecha_acta = fecha1
         Me.modalidad = modalidad1
         ' The parameter mes shadows the field, so Me. is what makes this assign the field;
         ' without it the field would stay 0.
         Me.mes = mes
      End Sub
   End Structure

   ' Define la estructura para almacenar los objetos con la información de la calificación
   Public Structure OBJETOSxCALIFICACION
      ''' <summary>
      ''' id is the exam-type code of the pair (all six partials share 8) and campo is the grid
      ''' column it shows. A lookup that finds nothing yields the default structure with id 0 and
      ''' Nothing controls, which is why callers test id &lt;&gt; 0 before touching label or
      ''' checkBox.
      ''' </summary>
      Dim id As Short
      Dim campo As String
      Dim label As Label
      Dim checkBox As CheckBox

      Public Sub New(ByVal id As Short, ByVal campo As String, ByVal label As Label, ByVal checkBox As CheckBox)
         Me.id = id
         Me.campo = campo
         Me.label = label
         Me.checkBox = checkBox
      End Sub
   End Structure

   ''' <summary>
   ''' Counters raised while loading: kardex counts finals other than types 10 and 11, parciales
   ''' counts partial cells, and the third counts the promedio plus types 10 and 11.
   ''' </summary>
   Dim no_calificaciones_kardex As Short = 0
   Dim no_calificaciones_parciales As Short = 0
   Dim no_calificaciones_parciales_parciales As Short = 0
   ''' <summary>
   ''' Grid row of the student and subject. Every loader reads its cells by column name, so the grid
   ''' must carry mesRegularizacion, profesor, rpeProfesor, claveGrupo, cicloEscolar, periodo,
   ''' tipoModalidadP and parcial1 up to parcialN.
   ''' </summary>
   Dim row As DataGridViewRow
   ''' <summary>
   ''' Deletion scope flags, passed to the delete call as 1/0. Only the validation functions set
   ''' them, and only to True, so the click handler resets both before validating.
   ''' </summary>
   Dim borrar_kardex As Boolean, borrar_parciales As Boolean
   Dim claveUnica As String
   Dim sqlconexion As System.Data.SqlClient.SqlConnection
   ''' <summary>
   ''' Set to 1 by b_eliminar_Click when the delete call answers 1 or 2. Load sets it to 0, and
   ''' Inicia_Dlg_EliminaCalificaciones turns it into its 2/0 result.
   ''' </summary>
   Dim checar_calificacion As Short
   Dim claveMateriaRevalida As String
   ''' <summary>
   ''' parcialesxmateria sets how many parcialN columns CargaInformacionParciales reads;
   ''' indice_renglon_examenes is only reset to -1 by the backup.
   ''' </summary>
   Dim parcialesxmateria, indice_renglon_examenes As Short
   Dim plan As Short
   Dim carrera As String
   Dim mes As Short
   Dim ciclo As String
   Dim periodo As String
   ''' <summary>
   ''' Filled while loading with every grade that has a value, ticked or not, in load order:
   ''' partials, then promedio, then finals. The dialog's backup writes all of it.
   ''' </summary>
   Dim ldat_calif As New ArrayList  'lista que contendra las calificaciones a respaldar
   Dim cve_grupo As String
   Dim rpe_profesor As String
   Dim claveMateria As String
   Dim modifico As String
   Dim facultad As String
   Dim generacion As Short
   ''' <summary>
   ''' S, C or O, decided in New(grupo) from the user's group name. Load passes it to the
   ''' authorizers query, and Valida_Datos_Combos applies the career check only for S.
   ''' </summary>
   Dim tipoGrupo As Char
   ''' <summary>
   ''' Career in the fourth column of the selected authorizer row, or XXX when that cell is null,
   ''' which Valida_Datos_Combos treats as no career restriction.
   ''' </summary>
   Dim carreraCoordinador As String
   ''' <summary>
   ''' True after FormClosed, so that selection changes raised on the authorizer combo afterwards no
   ''' longer read its selected item.
   ''' </summary>
   Dim salio As Boolean = False

   ''' <summary>
   ''' Control table built in Muestra_Calificaciones. The loaders, validators and CheckStateChanged
   ''' handlers all find label/checkbox pairs through it by column name, exam id or checkbox
   ''' reference.
   ''' </summary>
   Private LObjetosxCalificacion As List(Of OBJETOSxCALIFICACION)

   ''' <summary>
   ''' Stores the caller's data, loads the grades and shows the form modally. Returns 2 when a
   ''' delete answered 1 or 2, else 0, including when the act query failed and the form never
   ''' opened. The instance should come from New(grupo), so that tipoGrupo is set before Load runs
   ''' inside ShowDialog.
   ''' </summary>
   Function Inicia_Dlg_EliminaCalificaciones(ByVal row As DataGridViewRow, ByVal claveUnica As String, ByVal sqlconexion As SqlClient.SqlConnection, ByVal claveMateria As String, ByVal claveMateriaRevalidada As String, ByVal textoMateria As String, ByVal parcialesxMateria As Short, ByVal plan As Short, ByVal carrera As String, ByVal modifico As String, ByVal facultad As String, ByVal generacion As Short, ByVal DT_Campos As DataTable) As Short
      ' Esta funcion llama a otras funciones con el objetivo de
      '-- Cargar la informacion del alumno
      '-- Cargar la informacion del los parciales
      '-- Cargar la informacion solo de los examenes que tuvo
      Me.row = row
      ' Kept in fields because the query, the loaders, Load and the click handler read them after
      ' this method returns.
      Me.claveUnica = claveUnica
      Me.sqlconexion = sqlconexion
      Me.claveMateria = claveMateria
      Me.claveMateriaRevalida = claveMateriaRevalidada
      Me.parcialesxmateria = parcialesxMateria
      Me.plan = plan
      Me.carrera = carrera
      Me.modifico = modifico
      Me.facultad = facultad
      Me.generacion = generacion

      Me.lab_materia.Text = textoMateria

      ' Muestra_Calificaciones answers False only when the act/modality query returned Nothing;
      ' the dialog is then skipped and the result is 0.
      If Muestra_Calificaciones(DT_Campos) = True Then
         Me.ShowDialog()
      End If
      ' checar_calificacion stays 0 after Cancel, after a failed validation or backup, and after a
      ' delete answering anything but 1 or 2.
      Dim res As Short = IIf(Me.checar_calificacion = 1, 2, 0)
      Return res

   End Function

   ''' <summary>
   ''' Declared without a return type, so it returns the Boolean boxed as Object. With no row it
   ''' loads nothing and still answers True, so the form opens empty.
   ''' </summary>
   Private Function Muestra_Calificaciones(ByVal DT_Campos As DataTable)
      ' Este procedimiento solo es una funcion de inicio
      If Me.row IsNot Nothing Then
         Dim dsDatos As DataSet = New DataSet
         ' Must run first: it fills ciclo and periodo, which the following query sends as
         ' parameters.
         cargaInformacionMateria()
         ' Tables(1) of this result holds the act rows (clave_tipo_examen, fecha_acta,
         ' id_tipo_modalidad) that give finals their date and modality.
         dsDatos = Consulta_ModalidadActaxClaveUnica_BD()
         If dsDatos Is Nothing Then
            Return False
         End If

         ' The list must exist before the loaders, which all look up controls in it. The loader
         ' order below is also the order of the entries in ldat_calif.
         LObjetosxCalificacion = CargaObjetosxCalificacion() ' la lista con objetos de label y checkbox
         CargaInformacionParciales()
         CargaInformacionPromedioParcial()
         CargaInformacionFinales(DT_Campos, dsDatos)
      End If
      Return True
   End Function

   Private Sub cargaInformacionMateria()
      ' ToString of a DBNull cell gives an empty string, which maps to month 0; "7" becomes 7.
      Dim mes As String = Me.row.Cells("mesRegularizacion").Value.ToString
      ' This month is what the click handler later sends to the delete call as mes.
      Me.mes = If(Not String.IsNullOrEmpty(mes), Convert.ToInt16(mes), 0)
      Me.lab_profesor.Text = Me.row.Cells("profesor").Value.ToString
      Me.rpe_profesor = Me.row.Cells("rpeProfesor").Value.ToString
      Me.cve_grupo = Me.row.Cells("claveGrupo").Value.ToString
      Me.ciclo = Me.row.Cells("cicloEscolar").Value.ToString
      Me.periodo = Me.row.Cells("periodo").Value.ToString
      Me.lab_cicloescolar.Text = String.Format("{0} - {1}", Me.ciclo, Me.periodo)
   End Sub

   Private Sub CargaInformacionParciales()

      ' Reads parcial1 to parcialN for N = parcialesxmateria; with N = 3, only the first three
      ' pairs are shown or hidden here.
      For i As Short = 1 To parcialesxmateria
         Dim nombreCelda = $"parcial{i}"
         Dim objetoEncontrado = LObjetosxCalificacion.FirstOrDefault(Function(o) o.campo = nombreCelda)
         ' A blank or whitespace-only cell counts as no grade and hides that pair.
         Dim calificacion As String = Row.Cells(nombreCelda).Value.ToString()?.Trim()
         ' Verificar si hay calificación para mostrar
         If Not String.IsNullOrEmpty(calificacion) Then
            ' Stored with examen = i (the partial number) and parcial flag 1. The modality comes
            ' from the row's tipoModalidadP column, which must hold a number for CShort.
            Mostrar_Datos_Parciales(objetoEncontrado, i, calificacion, ldat_calif, CShort(row.Cells("tipoModalidadP").Value.ToString))
            Oculta_Controles_Parciales(objetoEncontrado)
            no_calificaciones_parciales += 1
         Else
            Oculta_Controles_Parciales(objetoEncontrado, False)
         End If
      Next
   End Sub

   Private Sub CargaInformacionPromedioParcial()

      Dim nombreCelda = "promedioParcial"
      ' Returns early when the grid has no promedioParcial column or the cell is blank; the
      ' promedio pair then keeps its designer state and nothing is stored for it. OrElse keeps the
      ' cell from being read when the column is missing.
      If Not row.DataGridView.Columns.Contains(nombreCelda) OrElse String.IsNullOrEmpty(row.Cells(nombreCelda).Value.ToString.Trim) Then
         Return
      End If

      Dim objetoEncontrado = LObjetosxCalificacion.FirstOrDefault(Function(o) o.campo = nombreCelda)
      Dim calificacion = row.Cells(nombreCelda).Value.ToString.Trim
      Dim modalidad = CShort(row.Cells("tipoModalidadP").Value.ToString)

      ' id 0 means FirstOrDefault found no entry and returned the default structure.
      If objetoEncontrado.id <> 0 Then
         ' Stored as exam 9, the id the control table gives promedioParcial, with parcial flag 1.
         ldat_calif.Add(New DAT_CALIF(calificacion, 9, 1, "", modalidad, 0))
         objetoEncontrado.label.Text = calificacion
         objetoEncontrado.label.Visible = True
         objetoEncontrado.checkBox.Visible = True
         no_calificaciones_parciales_parciales += 1
      End If


   End Sub

   Private Sub CargaInformacionFinales(ByVal DT_Campos As DataTable, ByVal dsDatos As DataSet)

      ' Recorre los exámenes que existen en el Grid y activa sus objetos

      If dsDatos.Tables(1) Is Nothing OrElse dsDatos.Tables(1).Rows.Count = 0 Then
         ' Without act rows no final-exam pair is touched, so those pairs keep their designer
         ' visibility and no finals enter ldat_calif.
         Return
      End If

      ' DT_Campos lists the exams this subject can have, with tipoExamen and the grid column name
      ' in variable; each row is handled on its own.
      For Each examen As DataRow In DT_Campos.Rows
         ProcesarExamen(examen, LObjetosxCalificacion, dsDatos.Tables(1))
      Next
   End Sub

   Private Sub ProcesarExamen(ByVal examen As DataRow, ByVal LObjetosxCalificacion As List(Of OBJETOSxCALIFICACION), ByVal DT_fechaActa As DataTable)
      ' tipoExamen is kept as a string and converted implicitly when passed as Short: "10" becomes
      ' 10.
      Dim tipoExamen = CStr(examen("tipoExamen"))
      Dim variable As String = CStr(examen("variable"))

      ' Matching is case-insensitive under Option Compare Text, so variable may differ in case
      ' from campo.
      Dim objetoEncontrado = LObjetosxCalificacion.FirstOrDefault(Function(o) o.campo = variable)
      Dim tieneCalificacion As Boolean = False

      ' Only a non-blank cell counts as a grade; it is stored and counted before the pair is
      ' activated.
      If Not String.IsNullOrEmpty(Row.Cells(variable).Value.ToString?.Trim) Then
         AgregarCalificacionALista(tipoExamen, objetoEncontrado, DT_fechaActa)

         ActualizaContadores(tipoExamen)
         tieneCalificacion = True
      End If

      ' Every exam in DT_Campos gets a visible pair. Without a grade its checkbox is disabled and
      ' its label blank, so it cannot be ticked.
      ActivarObjetosCalificacion(objetoEncontrado, tieneCalificacion)
   End Sub

   Private Sub ActualizaContadores(ByVal tipoExamen As Short)
      ' Types 10 and 11, the examenOrdinario and parcialExtraOrdinario entries of the control
      ' table, count as partial-level grades; every other type counts as kardex.
      Dim examenesEspeciales As New HashSet(Of Integer) From {10, 11}
      If examenesEspeciales.Contains(tipoExamen) Then
         no_calificaciones_parciales_parciales += 1
      Else
         no_calificaciones_kardex += 1
      End If
   End Sub

   Private Sub AgregarCalificacionALista(ByVal tipoExamen As Short, ByVal objetoEncontrado As OBJETOSxCALIFICACION, ByVal DT_fechaActa As DataTable)
      Dim modalidad As Short = 0
      Dim fecha_acta As String = ""

      ' The text is stored as shown, untrimmed; Inserta_CalificacionesEliminadas_BD trims it
      ' before sending.
      Dim cal As String = Row.Cells(objetoEncontrado.campo).Value.ToString
      ' Only DBNull is guarded here; otherwise the month cell must be convertible by CShort.
      Dim mes As Short = If(Not IsDBNull(row.Cells("mesRegularizacion").Value), CShort(row.Cells("mesRegularizacion").Value), 0)

      ' When no act row has this exam type, fecha_acta stays empty and modalidad stays 0; the
      ' backup then sends today's date.
      Busca_Modalidad_FechaActaxTipoExamen(DT_fechaActa, tipoExamen, fecha_acta, modalidad)

      ' Parcial flag 0 marks this as a final-exam grade.
      ldat_calif.Add(New DAT_CALIF(cal, tipoExamen, 0, fecha_acta, modalidad, mes))
   End Sub

   Private Sub ActivarObjetosCalificacion(ByVal objetoEncontrado As OBJETOSxCALIFICACION, ByVal activo As Boolean)
      objetoEncontrado.checkBox.Visible = True
      objetoEncontrado.label.Visible = True
      ' Unticking here resets any earlier selection; it raises CheckStateChanged only if the box
      ' was ticked.
      objetoEncontrado.checkBox.Checked = False
      objetoEncontrado.checkBox.Enabled = activo

      If activo Then
         objetoEncontrado.label.Text = Row.Cells(objetoEncontrado.campo).Value.ToString
      Else
         objetoEncontrado.label.Text = ""
      End If
   End Sub

   Private Function CargaObjetosxCalificacion() As List(Of OBJETOSxCALIFICACION) ' de cada renglón

      ' Each id is the exam-type code that the cascades and backups use: 8 for all six partials, 9
      ' for promedio, then the final types. campo must equal both the grid column name and the
      ' DT_Campos variable. A FirstOrDefault lookup by id returns the first entry, so for 8 only
      ' parcial1; handlers that need a specific partial find it by checkbox.
      Dim LObjetosxCalificacion = New List(Of OBJETOSxCALIFICACION) From { ' Es_parciales
      New OBJETOSxCALIFICACION(8, "parcial1", lab_parcial1, chb_parcial1),
      New OBJETOSxCALIFICACION(8, "parcial2", lab_parcial2, chb_parcial2),
      New OBJETOSxCALIFICACION(8, "parcial3", lab_parcial3, chb_parcial3),
      New OBJETOSxCALIFICACION(8, "parcial4", lab_parcial4, chb_parcial4),
      New OBJETOSxCALIFICACION(8, "parcial5", lab_parcial5, chb_parcial5),
      New OBJETOSxCALIFICACION(8, "parcial6", lab_parcial6, chb_parcial6), ' examenes
      New OBJETOSxCALIFICACION(9, "promedioParcial", lab_prom_ord, chb_prom_ord),
      New OBJETOSxCALIFICACION(10, "examenOrdinario", lab_parcial_ord, chb_parcial_ord),
      New OBJETOSxCALIFICACION(1, "finalOrdinario", lab_ordinario, chb_ordinario),
      New OBJETOSxCALIFICACION(11, "parcialExtraOrdinario", lab_parcial_extra, chb_parcial_extra),
      New OBJETOSxCALIFICACION(2, "FinalExtraOrdinario", lab_extraordinario, chb_extraordinario),
      New OBJETOSxCALIFICACION(3, "titulo", lab_titulo, chb_titulo),
      New OBJETOSxCALIFICACION(4, "regularizacion", lab_regularizacion, chb_regularizacion),
      New OBJETOSxCALIFICACION(5, "pasantia", lab_pasantia, chb_pasantia),
      New OBJETOSxCALIFICACION(12, "acreditacion", lab_acreditacion, chb_acreditacion),
      New OBJETOSxCALIFICACION(13, "docOficial", lab_doc_oficial, chb_doc_oficial)
   }

      Return LObjetosxCalificacion

   End Function

   ' Función para determinar la modalidad y fecha acta por tipo de examen
   Private Sub Busca_Modalidad_FechaActaxTipoExamen(ByVal dt As DataTable, ByVal tipo_examen As Short, ByRef fechaActa As String, ByRef modalidad As Short)
      ' Field(Of Decimal) requires clave_tipo_examen to be a decimal column; the first row with
      ' the type wins.
      Dim row As DataRow = dt.AsEnumerable().FirstOrDefault(Function(fila) fila.Field(Of Decimal)("clave_tipo_examen") = tipo_examen)

      If row IsNot Nothing Then
         ' Both ByRef outputs keep the values the caller set when no row matches.
         fechaActa = CStr(row("fecha_acta"))
         modalidad = CShort(row("id_tipo_modalidad"))
      End If
   End Sub


   ''' <summary>
   ''' Sets the label text and queues the grade. Visibility is left to Oculta_Controles_Parciales,
   ''' which the caller runs next.
   ''' </summary>
   Private Sub Mostrar_Datos_Parciales(ByRef objeto As OBJETOSxCALIFICACION, ByVal indice As Short, ByVal calificacion As String, ByRef ldat_calif As ArrayList, ByVal modalidad As Short)

      If objeto.id <> 0 Then
         objeto.label.Text = calificacion
         ldat_calif.Add(New DAT_CALIF(calificacion, indice, 1, "", modalidad, 0))
      End If
   End Sub

   ''' <summary>
   ''' mostrar defaults to True, so calling with one argument shows the pair, and False hides it.
   ''' Default entries (id 0) are ignored.
   ''' </summary>
   Private Sub Oculta_Controles_Parciales(ByRef objeto As OBJETOSxCALIFICACION, Optional ByVal mostrar As Boolean = True)
      If objeto.id <> 0 Then
         objeto.checkBox.Visible = mostrar
         objeto.label.Visible = mostrar
      End If
   End Sub

   ''' <summary>
   ''' Order of steps: reset the scope flags, check for a tick and both combos, apply the tick rules
   ''' (which also set the flags), back up ldat_calif, renumber attempts under the revalidated key,
   ''' delete, renumber under the current key, then close. Any failed check shows a message and
   ''' leaves the form open. A failed backup also leaves it open, with nothing deleted.
   ''' </summary>
   Private Sub b_eliminar_Click(sender As System.Object, e As System.EventArgs) Handles b_eliminar.Click
      Me.borrar_parciales = False
      Me.borrar_kardex = False
      If (Valida_Datos_Calificaciones() AndAlso Valida_Datos_Combos()) Then 'se validó que al menos haya marcado una calificación o un título para eliminar
         If Validar_Prioridad_Calificaciones2(Me.facultad) Then
            ' Realizar respaldos y eliminar calificaciones
            ' Realinear componentes

            Dim csql As New CSQL
            Dim res As Short = 0
            ' The backup answers True on failure, so this branch runs only after every backup row
            ' was written, or when ldat_calif is empty.
            If Not Respalda_Datos_Calificaciones_Eliminadas(generacion) Then
               ' Renumbering under the revalidated subject key comes before the delete; the
               ' current key is renumbered after it.
               Me.Recorrer_Actualiza_Kardex(Me.claveMateriaRevalida, Me.claveUnica, Me.generacion, Me.carrera, Me.plan, Me.sqlconexion) ' Realinear con claveRev
               ' Each tick is passed as 1/0 in the order of the call. borrar_kardex and
               ' borrar_parciales carry the scope chosen by the validators, and mes is the month
               ' read from the grid row.
               res = csql.Eliminar_Calificaciones_BD(Me.sqlconexion, Me.claveMateria, Me.row.Cells("cicloEscolar").Value, Me.row.Cells("periodo").Value, Me.claveUnica, IIf(Me.borrar_kardex = True, 1, 0), IIf(Me.borrar_parciales = True, 1, 0), IIf(Me.chb_parcial1.CheckState = CheckState.Checked, 1, 0), IIf(Me.chb_parcial2.CheckState = CheckState.Checked, 1, 0), IIf(Me.chb_parcial3.CheckState = CheckState.Checked, 1, 0), IIf(Me.chb_parcial4.CheckState = CheckState.Checked, 1, 0), IIf(Me.chb_parcial5.CheckState = CheckState.Checked, 1, 0), IIf(Me.chb_parcial6.CheckState = CheckState.Checked, 1, 0), IIf(Me.chb_ordinario.CheckState = CheckState.Checked, 1, 0), IIf(Me.chb_extraordinario.CheckState = CheckState.Checked, 1, 0), IIf(Me.chb_titulo.CheckState = CheckState.Checked, 1, 0), IIf(Me.chb_regularizacion.CheckState = CheckState.Checked, 1, 0), Me.claveMateriaRevalida, Me.plan, Me.carrera, Me.mes, IIf(Me.chb_pasantia.CheckState = CheckState.Checked, 1, 0), Me.generacion, IIf(Me.chb_prom_ord.CheckState = CheckState.Checked, 1, 0), IIf(Me.chb_parcial_ord.CheckState = CheckState.Checked, 1, 0), IIf(Me.chb_parcial_extra.CheckState = CheckState.Checked, 1, 0), True, IIf(Me.chb_acreditacion.CheckState = CheckState.Checked, 1, 0), IIf(Me.chb_doc_oficial.CheckState = CheckState.Checked, 1, 0))
               csql = Nothing
               Me.Recorrer_Actualiza_Kardex(Me.claveMateria, Me.claveUnica, Me.generacion, Me.carrera, Me.plan, Me.sqlconexion) ' Realinear con clave vigente
               ' Only answers 1 and 2 count as success; the form closes either way.
               If res = 1 Or res = 2 Then
                  Me.checar_calificacion = 1
               End If
               Me.Close()
            End If

         End If
      End If
   End Sub

   Private Function Valida_Datos_Calificaciones() As Boolean

      ' Any ticked box in the control table passes; the user cannot tick a disabled box.
      If LObjetosxCalificacion.Any(Function(o) o.checkBox.Checked = True) Then
         Return True
      Else
         MessageBox.Show("Es necesario que seleccione las calificaciones que desea ELIMINAR", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If

      Return False

   End Function

   ''' <summary>
   ''' Fails on no selection or on the [Seleccione] placeholder that Load inserts with value -1. The
   ''' authorization type is checked before the authorizer.
   ''' </summary>
   Private Function Valida_Datos_Combos() As Boolean
      ' Ahora sí, función que valida si se seleccionó elemento en tipo de autorización y profesor que autorizó
      If cb_autorizacion.SelectedIndex = -1 OrElse cb_autorizacion.SelectedValue = -1 Then
         MessageBox.Show("Es necesario que seleccione el Tipo de Autorización", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
         Return False
      ElseIf cb_profesor_autoriza.SelectedIndex = -1 OrElse cb_profesor_autoriza.SelectedValue = -1 Then
         MessageBox.Show("Es necesario que seleccione el Profesor que Autorizó", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
         Return False
      End If

      ' Validando que una supervisora o coordindador de carrera Sí puede autorizar eliminar calificaciones
      If Me.tipoGrupo = "S" Then
         ' For supervisors only: an authorizer with a career (not XXX) must share the student's
         ' career. With student career A and coordinator career B, the request is refused. C and O
         ' users skip this check.
         If Not (Me.carreraCoordinador = "XXX") Then 'Sí el autorizante tiene carrera de coordinador
            If Me.carrera <> Me.carreraCoordinador Then 'Si la carrera del alumo es diferente a la del coordinador que quiere autorizar
               MessageBox.Show("No es posible que la autorización sea de un coordinador de otra carrrera diferente a la del alumno.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
               Return False
            End If
         End If
      End If

      Return True

   End Function

   ''' <summary>
   ''' Returns the message for the first enabled later-stage box left unticked, or an empty string
   ''' after setting both scope flags. For 10 it checks promedio (only if a partial is ticked),
   ''' examenOrdinario, final ordinario, parcial extraordinario, final extraordinario and título;
   ''' for 11 it checks the last three. Any other code runs no check and just sets both flags.
   ''' </summary>
   Private Function ValidaxTipoExamen(ByVal tipo_examen As Short) As String
      If tipo_examen = 10 Then 'ordinario
         If HayParcialesMarcados() Then
            If chb_prom_ord.Enabled AndAlso chb_prom_ord.CheckState = CheckState.Unchecked Then
               Return "Es necesario que seleccione la calificación del PARCIAL ORDINARIO"
            End If
         End If
         If chb_parcial_ord.Enabled AndAlso chb_parcial_ord.CheckState = CheckState.Unchecked Then
               Return "Es necesario que seleccione la calificación del ORDINARIO"
         End If
         If chb_ordinario.Enabled AndAlso chb_ordinario.CheckState = CheckState.Unchecked Then 'entra si el check de ordinario está habilitado y no esta marcado
               Return "Es necesario que seleccione la calificación del ORDINARIO PONDERADO"
         End If
         If chb_parcial_extra.Enabled AndAlso chb_parcial_extra.CheckState = CheckState.Unchecked Then
               Return "Es necesario que seleccione la calificación del EXTRAORDINARIO"
         End If
         If chb_extraordinario.Enabled = True AndAlso Me.chb_extraordinario.CheckState = CheckState.Unchecked Then
            Return "Es necesario que seleccione la calificación del EXTRAORDINARIO PONDERADO"
         End If
         If chb_titulo.Enabled = True AndAlso Me.chb_titulo.CheckState = CheckState.Unchecked Then
            Return "Es necesario que seleccione la calificación de TÍTULO"
         End If


      ElseIf tipo_examen = 11 Then 'extra ordinario
         If chb_parcial_extra.Enabled AndAlso chb_parcial_extra.CheckState = CheckState.Unchecked Then
               Return "Es necesario que seleccione la calificación del EXTRAORDINARIO"
         End If
         If chb_extraordinario.Enabled = True AndAlso Me.chb_extraordinario.CheckState = CheckState.Unchecked Then
            Return "Es necesario que seleccione la calificación del EXTRAORDINARIO PONDERADO"
         End If
         If chb_titulo.Enabled = True AndAlso Me.chb_titulo.CheckState = CheckState.Unchecked Then
            Return "Es necesario que seleccione la calificación de TÍTULO"
         End If


      End If

      borrar_kardex = True
      borrar_parciales = True
      Return ""

   End Function

   ''' <summary>
   ''' With final ordinario ticked, the enabled final extraordinario and título boxes must be ticked
   ''' too. Both flags are set whenever no message is returned.
   ''' </summary>
   Private Function Valida_Ordinario() As String
      If Me.chb_ordinario.Enabled = True AndAlso Me.chb_ordinario.CheckState = CheckState.Checked Then
         If Me.chb_extraordinario.Enabled = True AndAlso Me.chb_extraordinario.CheckState = CheckState.Unchecked Then 'entra si el check de extraordinario está habilitado y no esta marcado
            Return "Es necesario que seleccione la calificación de EXTRAORDINARIO"
         End If
         If Me.chb_titulo.Enabled = True AndAlso Me.chb_titulo.CheckState = CheckState.Unchecked Then
            Return "Es necesario que seleccione la calificación de TÍTULO"
         End If
      End If
      borrar_kardex = True
      borrar_parciales = True
      Return ""
   End Function

   ''' <summary>
   ''' For a ticked partial, promedio, examenOrdinario, final ordinario, final extraordinario and
   ''' título must be ticked when enabled; the first two share one message. Only borrar_parciales is
   ''' set, so borrar_kardex keeps any value set earlier in the same validation.
   ''' </summary>
   Private Function Valida_Parcial() As String
      If Me.chb_prom_ord.Enabled = True AndAlso Me.chb_prom_ord.CheckState = CheckState.Unchecked Then
         Return "Es necesario que seleccione la calificación de PARCIAL ORDINARIO."
      ElseIf Me.chb_parcial_ord.Enabled = True AndAlso Me.chb_parcial_ord.CheckState = CheckState.Unchecked Then
         Return "Es necesario que seleccione la calificación de PARCIAL ORDINARIO."
      End If
      If Me.chb_ordinario.Enabled = True AndAlso Me.chb_ordinario.CheckState = CheckState.Unchecked Then 'entra si el check de ordinario está habilitado y no esta marcado
         Return "Es necesario que seleccione la calificación de ORDINARIO"
      End If
      If Me.chb_extraordinario.Enabled = True AndAlso Me.chb_extraordinario.CheckState = CheckState.Unchecked Then 'entra si el check de extraordinario está habilitado y no esta marcado
         Return "Es necesario que seleccione la calificación de EXTRAORDINARIO"
      End If
      If Me.chb_titulo.Enabled = True AndAlso Me.chb_titulo.CheckState = CheckState.Unchecked Then
         Return "Es necesario que seleccione la calificación de TÍTULO"
      End If
      borrar_parciales = True

      Return ""

   End Function

   ''' <summary>
   ''' With final extraordinario ticked, título must be ticked when enabled. If any enabled partial
   ''' is ticked, every enabled partial and final ordinario must be too, and both flags are set;
   ''' otherwise only borrar_kardex is set. If final extraordinario is not ticked, nothing is
   ''' checked or set.
   ''' </summary>
   Private Function Valida_ExtraOrdinario() As String

      If Me.chb_extraordinario.Enabled = True AndAlso Me.chb_extraordinario.CheckState = CheckState.Checked Then
         If Me.chb_titulo.Enabled = True AndAlso Me.chb_titulo.CheckState = CheckState.Unchecked Then 'entra si el check de titulo está habilitado y no esta marcado
            Return "Es necesario que seleccione la calificación de TÍTULO"
         End If
         'entra si el check de alguno de los parciales esta habilitado y marcado
         If (Me.chb_parcial1.Enabled = True AndAlso Me.chb_parcial1.CheckState = CheckState.Checked) Or (Me.chb_parcial2.Enabled = True AndAlso Me.chb_parcial2.CheckState = CheckState.Checked) Or (Me.chb_parcial3.Enabled = True AndAlso Me.chb_parcial3.CheckState = CheckState.Checked) Or (Me.chb_parcial4.Enabled = True AndAlso Me.chb_parcial4.CheckState = CheckState.Checked) Or (Me.chb_parcial5.Enabled = True AndAlso Me.chb_parcial5.CheckState = CheckState.Checked) Or (Me.chb_parcial6.Enabled = True AndAlso Me.chb_parcial6.CheckState = CheckState.Checked) Then
            'entra si el check de alguno de los parciales esta desmarcado 
            If (Me.chb_parcial1.Enabled = True AndAlso Me.chb_parcial1.CheckState = CheckState.Unchecked) Then
               Return "Es necesario que seleccione la calificación de PARCIAL 1"
            End If
            If (Me.chb_parcial2.Enabled = True AndAlso Me.chb_parcial2.CheckState = CheckState.Unchecked) Then
               Return "Es necesario que seleccione la calificación de PARCIAL 2"
            End If
            If (Me.chb_parcial3.Enabled = True AndAlso Me.chb_parcial3.CheckState = CheckState.Unchecked) Then
               Return "Es necesario que seleccione la calificación de PARCIAL 3"
            End If
            If (Me.chb_parcial4.Enabled = True AndAlso Me.chb_parcial4.CheckState = CheckState.Unchecked) Then
               Return "Es necesario que seleccione la calificación de PARCIAL 4"
            End If
            If (Me.chb_parcial5.Enabled = True AndAlso Me.chb_parcial5.CheckState = CheckState.Unchecked) Then
               Return "Es necesario que seleccione la calificación de PARCIAL 5"
            End If
            If (Me.chb_parcial6.Enabled = True AndAlso Me.chb_parcial6.CheckState = CheckState.Unchecked) Then
               Return "Es necesario que seleccione la calificación de PARCIAL 6"
            End If
            If Me.chb_ordinario.Enabled = True AndAlso Me.chb_ordinario.CheckState = CheckState.Unchecked Then 'entra si el check de ordinario está habilitado y no esta marcado
               Return "Es necesario que seleccione la calificación de ORDINARIO"
            End If

            borrar_parciales = True
            borrar_kardex = True
         Else
            borrar_kardex = True
         End If
      End If

      Return ""

   End Function

   ''' <summary>
   ''' Runs two independent chains. The first validates only the highest ticked of promedio,
   ''' examenOrdinario and parcial extraordinario. The second picks final ordinario, else final
   ''' extraordinario, else ticked partials, else the single-stage exams. Any message is shown and
   ''' ends with False; True means the flags now describe the scope.
   ''' </summary>
   Private Function Validar_Prioridad_Calificaciones2(ByVal facultad As String) As Boolean

      Dim DT As DataTable
      Dim mensaje As String = ""

      If Me.chb_prom_ord.Enabled = True AndAlso Me.chb_prom_ord.CheckState = CheckState.Checked Then
         ' ValidaxTipoExamen has no branch for 9, so this call only sets both flags and returns an
         ' empty string.
         mensaje = ValidaxTipoExamen(9) 'chb_prom_ord
         If mensaje <> "" Then
            MessageBox.Show(mensaje, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
         End If
      ElseIf Me.chb_parcial_ord.Enabled = True AndAlso Me.chb_parcial_ord.CheckState = CheckState.Checked Then
         mensaje = ValidaxTipoExamen(10) 'chb_parcial_ord.Text (Examen Ordinario)
         If mensaje <> "" Then
            MessageBox.Show(mensaje, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
         End If
      ElseIf Me.chb_parcial_extra.Enabled = True AndAlso Me.chb_parcial_extra.CheckState = CheckState.Checked Then 'validamos si sí puede seleccionar
         mensaje = ValidaxTipoExamen(11)
         If mensaje <> "" Then
            MessageBox.Show(mensaje, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
         End If
      End If

      If Me.chb_ordinario.Enabled = True AndAlso Me.chb_ordinario.CheckState = CheckState.Checked Then
         mensaje = Valida_Ordinario()
         If mensaje <> "" Then
            MessageBox.Show(mensaje, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
         End If
      ElseIf Me.chb_extraordinario.Enabled = True AndAlso Me.chb_extraordinario.CheckState = CheckState.Checked Then
         mensaje = Valida_ExtraOrdinario()
         If mensaje <> "" Then
            MessageBox.Show(mensaje, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
         End If
      Else
         ' Partials are tested by Visible here, while the other rules test Enabled.
         If (Me.chb_parcial1.Visible = True AndAlso Me.chb_parcial1.CheckState = CheckState.Checked) Or (Me.chb_parcial2.Visible = True AndAlso Me.chb_parcial2.CheckState = CheckState.Checked) Or (Me.chb_parcial3.Visible = True AndAlso Me.chb_parcial3.CheckState = CheckState.Checked) Or (Me.chb_parcial4.Visible = True AndAlso Me.chb_parcial4.CheckState = CheckState.Checked) Or (Me.chb_parcial5.Visible = True AndAlso Me.chb_parcial5.CheckState = CheckState.Checked) Or (Me.chb_parcial6.Visible = True AndAlso Me.chb_parcial6.CheckState = CheckState.Checked) Then
            mensaje = Valida_Parcial()
            If mensaje <> "" Then
               MessageBox.Show(mensaje, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
               Return False
            End If
         Else
            ' The título, regularizacion, pasantia, docOficial and acreditacion boxes each only
            ' widen the scope to the kardex; the first ticked in this order sets it.
            If Me.chb_titulo.Enabled = True AndAlso Me.chb_titulo.CheckState = CheckState.Checked Then
               Me.borrar_kardex = True
            ElseIf Me.chb_regularizacion.Enabled = True AndAlso Me.chb_regularizacion.CheckState = CheckState.Checked Then
               Me.borrar_kardex = True
            ElseIf Me.chb_pasantia.Enabled = True AndAlso Me.chb_pasantia.CheckState = CheckState.Checked Then
               Me.borrar_kardex = True
            ElseIf Me.chb_doc_oficial.Enabled = True AndAlso Me.chb_doc_oficial.CheckState = CheckState.Checked Then
               Me.borrar_kardex = True
            ElseIf Me.chb_acreditacion.Enabled = True AndAlso Me.chb_acreditacion.CheckState = CheckState.Checked Then
               Me.borrar_kardex = True
            End If
         End If
      End If

      Return True

   End Function

   ''' <summary>
   ''' Returns the kardex rows of the subject for the student, plan, generation and career, or
   ''' Nothing when there are none or on error. The connection is opened explicitly, so it must be
   ''' closed on entry; Open on an open connection throws and ends in the error message.
   ''' </summary>
   Private Function Consulta_Datos_Materia_Kardex_BD(ByVal clave_materia As String, ByVal clave_unica As String, ByVal clavePlanEstudios As Short, ByVal generacion As Short, ByVal claveCarrera As String, ByVal sqlconexion As SqlClient.SqlConnection) As DataTable

      Dim sqlda As New System.Data.SqlClient.SqlDataAdapter("Consulta_Datos_Materia_Kardex", sqlconexion)
      Dim dtDatosKardex As New System.Data.DataTable

      sqlda.SelectCommand.CommandType = CommandType.StoredProcedure

      Try
         sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave", SqlDbType.Int, 7))
         sqlda.SelectCommand.Parameters("@clave").Value = clave_unica
         sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@plan", SqlDbType.Int, 4))
         sqlda.SelectCommand.Parameters("@plan").Value = clavePlanEstudios
         sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@generacion", SqlDbType.Int, 4))
         sqlda.SelectCommand.Parameters("@generacion").Value = generacion
         sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@carrera", SqlDbType.Char, 3))
         sqlda.SelectCommand.Parameters("@carrera").Value = claveCarrera
         sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_materia", SqlDbType.Int, 5))
         sqlda.SelectCommand.Parameters("@clave_materia").Value = clave_materia

         sqlconexion.Open()
         sqlda.Fill(dtDatosKardex)
         sqlda.Dispose()
         sqlconexion.Close()

         If Not dtDatosKardex Is Nothing Then
            If dtDatosKardex.Rows.Count > 0 Then
               Return dtDatosKardex
            End If
         End If

      Catch ex As Exception
         MessageBox.Show("Ocurrió un error al buscar los datos", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      ' Reached on an empty result and after an exception; it closes the connection if the failure
      ' left it open.
      If sqlconexion.State = ConnectionState.Open Then
         sqlconexion.Close()
      End If
      Return Nothing

   End Function

   ''' <summary>
   ''' Writes one attempt number for the subject in one cycle and period through ExecuteNonQuery on
   ''' the adapter's command. Returns True only when the procedure reports at least one affected
   ''' row. Zero rows returns False without a message here; the caller shows one.
   ''' </summary>
   Private Function Actualiza_Numero_Oportunidad_Materia_Kardex_BD(ByVal clave_materia As String, ByVal clave_unica As String, ByVal ciclo As String, ByVal periodo As String, ByVal oportunidad As Short, ByVal generacion As Short, ByVal carrera As String, ByVal plan As Short, ByVal sqlconexion As SqlClient.SqlConnection) As Boolean
      Dim sqlda As New System.Data.SqlClient.SqlDataAdapter("Actualiza_Numero_Oportunidad_Materia_Kardex", sqlconexion)

      sqlda.SelectCommand.CommandType = CommandType.StoredProcedure

      Try
         sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave", SqlDbType.Int, 7))
         sqlda.SelectCommand.Parameters("@clave").Value = clave_unica
         sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@plan", SqlDbType.Int, 4))
         sqlda.SelectCommand.Parameters("@plan").Value = plan
         sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@generacion", SqlDbType.Int, 4))
         sqlda.SelectCommand.Parameters("@generacion").Value = generacion
         sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@carrera", SqlDbType.Char, 3))
         sqlda.SelectCommand.Parameters("@carrera").Value = carrera
         sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@oportunidad", SqlDbType.Int, 2))
         sqlda.SelectCommand.Parameters("@oportunidad").Value = oportunidad
         sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_materia", SqlDbType.Int, 5))
         sqlda.SelectCommand.Parameters("@clave_materia").Value = clave_materia
         sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@ciclo", SqlDbType.Char, 9))
         sqlda.SelectCommand.Parameters("@ciclo").Value = ciclo
         sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@periodo", SqlDbType.Char, 2))
         sqlda.SelectCommand.Parameters("@periodo").Value = periodo
         sqlconexion.Open()

         If sqlda.SelectCommand.ExecuteNonQuery() > 0 Then
            sqlda.Dispose()
            sqlconexion.Close()

            Return True
         End If

      Catch ex As Exception
         MessageBox.Show("Ocurrió un error, no fué posible actualizar la oportunidad", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try

      If sqlconexion.State = ConnectionState.Open Then
         sqlconexion.Close()
      End If

      Return False

   End Function

   ''' <summary>
   ''' Renumbers attempts from the kardex rows in the order the procedure returns them, keeping
   ''' three separate sequences: types 1–3, type 4, and types 5, 12 and 13. Each new cycle-period
   ''' key in a sequence adds one. Rows of type 1 in A-1, type 2 in A-1, type 1 in B-1 and type 4 in
   ''' B-1 get 1, 1, 2, 1. Returns True whenever rows existed, even if some updates failed.
   ''' </summary>
   Private Function Recorrer_Actualiza_Kardex(ByVal clave_materia As String, ByVal clave_unica As String, ByVal generacion As Short, ByVal carrera As String, ByVal plan As Short, ByVal sqlconexion As SqlClient.SqlConnection) As Boolean
      Dim DT As DataTable
      Dim oportunidad_kardex, oportunidad_regulariza, oportunidad_pasantia As Short
      Dim a_oportunidad_kardex, a_oportunidad_regulariza, a_oportunidad_pasantia As ArrayList

      a_oportunidad_kardex = New ArrayList
      a_oportunidad_regulariza = New ArrayList
      a_oportunidad_pasantia = New ArrayList
      oportunidad_kardex = 0
      oportunidad_regulariza = 0
      oportunidad_pasantia = 0

      DT = Consulta_Datos_Materia_Kardex_BD(clave_materia, clave_unica, plan, generacion, carrera, sqlconexion) 'consultamos los datos del kardex

      If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
         ' Declared outside the loop, so a row whose type matches none of the branches is written
         ' with the previous row's number.
         Dim oportunidad_columnas As Short = 0
         For intentos As Short = 0 To DT.Rows.Count - 1
            ' Advances the counter of this row's sequence before the number is chosen below.
            Regresa_Oportunidad(DT.Rows(intentos), a_oportunidad_kardex, oportunidad_kardex, a_oportunidad_regulariza, oportunidad_regulariza, a_oportunidad_pasantia, oportunidad_pasantia)
            'La oportunidad del kardex se actualiza dependiendo a qué columna corresponde
            If DT.Rows(intentos).Item("clave_tipo_examen") = 1 Or DT.Rows(intentos).Item("clave_tipo_examen") = 2 Or DT.Rows(intentos).Item("clave_tipo_examen") = 3 Then 'Ordinario
               oportunidad_columnas = oportunidad_kardex
            ElseIf DT.Rows(intentos).Item("clave_tipo_examen") = 4 Then 'Regularizacion
               oportunidad_columnas = oportunidad_regulariza
            ElseIf DT.Rows(intentos).Item("clave_tipo_examen") = 5 Then 'Pasantía
               oportunidad_columnas = oportunidad_pasantia
            ElseIf DT.Rows(intentos).Item("clave_tipo_examen") = 12 Then 'Acreditación
               oportunidad_columnas = oportunidad_pasantia
            ElseIf DT.Rows(intentos).Item("clave_tipo_examen") = 13 Then 'Doc. Oficial
               oportunidad_columnas = oportunidad_pasantia
            End If
            ' A failed update shows a message, and the loop goes on with the next row.
            If Not Actualiza_Numero_Oportunidad_Materia_Kardex_BD(clave_materia, clave_unica, DT.Rows(intentos).Item("clave_ciclo_escolar"), DT.Rows(intentos).Item("periodo"), oportunidad_columnas, generacion, carrera, plan, sqlconexion) Then
               MessageBox.Show("Ocurrió un error al actualizar la oportunidad", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
         Next
         Return True
      End If
      Return False

   End Function

   ''' <summary>
   ''' Sends the row to the counter of its sequence: 1–3 ordinary, 4 regularizacion, and 5, 12 and
   ''' 13 sharing one counter. Types outside these leave every counter unchanged.
   ''' </summary>
   Private Sub Regresa_Oportunidad(ByVal row As DataRow, ByRef cicloPeriodo As ArrayList, ByRef oportunidad As Short, ByRef cicloPeriodoRegu As ArrayList, ByRef oportunidadRegu As Short, ByRef cicloPeriodoPasantia As ArrayList, ByRef oportunidadPasantia As Short)
      If row.Item("clave_tipo_examen") = 1 Or row.Item("clave_tipo_examen") = 2 Or row.Item("clave_tipo_examen") = 3 Then
         RegresaDatos(row, cicloPeriodo, oportunidad) 'a_oportunidad_kardex, oportunidad_kardex
      End If
      If row.Item("clave_tipo_examen") = 4 Then
         RegresaDatos(row, cicloPeriodoRegu, oportunidadRegu) 'a_oportunidad_regulariza, oportunidad_regulariza
      End If
      If row.Item("clave_tipo_examen") = 5 Or row.Item("clave_tipo_examen") = 12 Or row.Item("clave_tipo_examen") = 13 Then
         RegresaDatos(row, cicloPeriodoPasantia, oportunidadPasantia) 'a_oportunidad_pasantia, oportunidad_pasantia
      End If
   End Sub

   ''' <summary>
   ''' Counts distinct ciclo-periodo keys: the first key gives 1, each unseen key adds 1, and a
   ''' repeated key changes nothing. Keys A-1, A-1, B-1 yield 1, 1, 2.
   ''' </summary>
   Private Sub RegresaDatos(ByVal row As DataRow, ByRef cicloPeriodo As ArrayList, ByRef oportunidad As Short)
      If cicloPeriodo.Count = 0 Then
         cicloPeriodo.Add(CStr(row.Item("clave_ciclo_escolar")) & "-" & CStr(row.Item("periodo")))
         oportunidad = 1
      Else
         If Not cicloPeriodo.Contains(CStr(row.Item("clave_ciclo_escolar")) & "-" & CStr(row.Item("periodo"))) Then
            cicloPeriodo.Add(CStr(row.Item("clave_ciclo_escolar")) & "-" & CStr(row.Item("periodo")))
            oportunidad += 1
         End If
      End If
   End Sub

   ''' <summary>
   ''' Leaves tipoGrupo as the default Char, so Load passes that to the authorizers query and the
   ''' supervisor check in Valida_Datos_Combos does not apply.
   ''' </summary>
   Public Sub New()
      ' This call is required by the designer.
      InitializeComponent()
      ' Add any initialization after the InitializeComponent() call.
   End Sub

   ''' <summary>
   ''' Classifies the user by substrings of the lower-cased group name; the first match wins, and
   ''' anything unmatched becomes O.
   ''' </summary>
   Public Sub New(ByVal grupo As String)
      ' This call is required by the designer.
      InitializeComponent()
      ' Add any initialization after the InitializeComponent() call.
      Dim forall As New Compartida.ForAll
      If grupo.ToLower.Contains("supervisoresescolarvisual") OrElse grupo.ToLower.Contains("grupo-computacion") Then
         Me.tipoGrupo = "S" 'Entra si es supervisora
      ElseIf grupo.ToLower.Contains("coordinadores-licenciatura") Then 'Si entra es porque es Coordinador de Carrera
         Me.tipoGrupo = "C"
      Else
         Me.tipoGrupo = "O" 'si entra aquí es porque es uno de los jefes que tienen permisos globales
      End If
      forall = Nothing
   End Sub

   ''' <summary>
   ''' Inserts the placeholder row at position 0 of the named table inside the DataSet behind the
   ''' combo's BindingSource, then rebinds the combo and selects the placeholder. The combo's
   ''' DataSource must be a BindingSource over a DataSet that has that table.
   ''' </summary>
   Private Sub Agregar_Datos_Combobox_Dataset(ByRef combo_box As ComboBox, ByVal valor As String, ByVal display As String, ByVal valuemember As String, ByVal nombre_tabla As String, ByVal row As DataRow)

      Dim dt As DataTable = Nothing
      Dim bs As BindingSource = Nothing
      Dim dataset As DataSet = Nothing
      ' Las tablas de escolar van a ser llenadas con todos los datos, porque son pocos y se tiene que posicionar el registro en quien detuye la carga
      bs = combo_box.DataSource
      dataset = bs.DataSource
      dataset.Tables.Item(dataset.Tables.IndexOf(nombre_tabla)).Rows.InsertAt(row, 0)

      combo_box.DataSource = bs
      combo_box.Refresh()
      combo_box.DisplayMember = display
      combo_box.ValueMember = valuemember
      combo_box.SelectionStart = 0
      ' Selecting the placeholder leaves SelectedValue at -1, so Valida_Datos_Combos refuses until
      ' the user picks a real entry. On the authorizer combo this also fires SelectedIndexChanged,
      ' which reads the placeholder's fourth column.
      combo_box.SelectedIndex = 0

   End Sub

   ''' <summary>
   ''' Builds a detached row of the combo's table with -1 in the first column and [Seleccione] in
   ''' the second; the caller inserts it. The table's first two columns must be its value and
   ''' display columns.
   ''' </summary>
   Private Function CrearRow_ProfesoresJefaturas(ByVal combo_box As ComboBox, ByVal nombre_tabla As String) As DataRow

      Dim row As DataRow
      Dim bs As BindingSource
      Dim ds As DataSet
      Dim dt As DataTable

      bs = combo_box.DataSource
      ds = bs.DataSource
      dt = ds.Tables.Item(ds.Tables.IndexOf(nombre_tabla))

      row = dt.NewRow
      row(0) = -1
      row(1) = "[Seleccione]"

      Return row

   End Function


   ''' <summary>
   ''' Same construction as CrearRow_ProfesoresJefaturas, for the authorization-type table.
   ''' </summary>
   Private Function CrearRow_TiposAutorizacionMaterias(ByVal combo_box As ComboBox, ByVal nombre_tabla As String) As DataRow

      Dim row As DataRow
      Dim bs As BindingSource
      Dim ds As DataSet
      Dim dt As DataTable

      bs = combo_box.DataSource
      ds = bs.DataSource
      dt = ds.Tables.Item(ds.Tables.IndexOf(nombre_tabla))

      row = dt.NewRow
      row(0) = -1
      row(1) = "[Seleccione]"

      Return row

   End Function

   Private Sub b_cancelar_Click(sender As System.Object, e As System.EventArgs) Handles b_cancelar.Click
      Me.Close()
   End Sub

   ''' <summary>
   ''' Writes a header, then one detail per ldat_calif entry, and returns True on failure. An empty
   ''' ldat_calif writes nothing and returns False, letting the delete proceed. A header id of 0 or
   ''' less counts as failure.
   ''' </summary>
   Private Function Respalda_Datos_Calificaciones_Eliminadas(ByVal generacion As Short) As Boolean
      Dim idEncabezado As Long
      Dim fallo As Boolean
      Dim res As Short

      Me.indice_renglon_examenes = -1
      fallo = False
      If ldat_calif IsNot Nothing Then
         If ldat_calif.Count > 0 Then
            ' The authorizer key comes from the combo's SelectedValue; validation has already
            ' ruled out the -1 placeholder.
            idEncabezado = Inserta_Datos_Calificaciones_Eliminadas_BD(Me.claveUnica, Me.claveMateria, Me.cve_grupo, Me.ciclo, Me.periodo, Me.rpe_profesor, Me.plan, Me.carrera, Me.cb_profesor_autoriza.SelectedValue, Me.modifico, generacion, Me.sqlconexion)
            If idEncabezado > 0 Then 'insertó el encabezado
               Dim DAT As New DAT_CALIF
               Dim idDetalle As Long = 0

               For i As Short = 0 To ldat_calif.Count - 1
                  DAT = ldat_calif.Item(i)
                  idDetalle = Inserta_CalificacionesEliminadas_BD(idEncabezado, DAT.calif, DAT.examen, DAT.parcial, DAT.fecha_acta, DAT.modalidad, DAT.mes, Me.sqlconexion)
                  ' Every error answer of the insert is 0, so any failure lands here. Cleanup
                  ' deletes the detail of every entry, not only those already written, retrying
                  ' each once, then deletes the header with one retry.
                  If idDetalle < 1 Then
                     For ii As Short = 0 To ldat_calif.Count - 1
                        DAT = ldat_calif.Item(ii)
                        res = Elimina_CalificacionesEliminadas_BD(idEncabezado, DAT.examen, DAT.parcial, DAT.modalidad, Me.sqlconexion)
                        If res = 0 Then 'Reintenta el borrado
                           res = Elimina_CalificacionesEliminadas_BD(idEncabezado, DAT.examen, DAT.parcial, DAT.modalidad, Me.sqlconexion)
                           If res = 0 Then
                              fallo = True
                           End If
                        End If
                     Next

                     ' Borrado del encabezado
                     res = Elimina_Datos_Calificaciones_Eliminadas_BD(Me.claveUnica, Me.claveMateria, Me.ciclo, Me.periodo, Me.plan, Me.carrera, Me.generacion, Me.sqlconexion)
                     If res = 0 Then 'Reintenta el borrado
                        res = Elimina_Datos_Calificaciones_Eliminadas_BD(Me.claveUnica, Me.claveMateria, Me.ciclo, Me.periodo, Me.plan, Me.carrera, Me.generacion, Me.sqlconexion)
                        If res = 0 Then
                           fallo = True
                        End If
                     End If

                     ' Failure is reported even when cleanup succeeded, so no delete follows a
                     ' partial backup.
                     fallo = True

                     Exit For


                  End If
               Next

            Else 'No insertó el encabezado
               fallo = True
            End If
         End If
      End If
      Return fallo
   End Function

   ''' <summary>
   ''' Deletes the backup header of this student, subject, cycle and period. Maps the first cell: 0
   ''' or -2 gives 1, which callers treat as success; -1 gives 0 with a message; a positive value
   ''' gives 0. An empty result or an exception also gives 0.
   ''' </summary>
   Private Function Elimina_Datos_Calificaciones_Eliminadas_BD(ByVal clave_unica As String, ByVal clave_materia As String, ByVal ciclo As String, ByVal periodo As String, ByVal plan As String, ByVal carrera As String, ByVal generacion As Short, ByVal sqlconexion As SqlClient.SqlConnection) As Long

      Dim DT As New DataTable
      Dim sqlda As New System.Data.SqlClient.SqlDataAdapter("Elimina_Datos_Calificaciones_Eliminadas2", sqlconexion)

      sqlda.SelectCommand.CommandType = CommandType.StoredProcedure
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@cve_unica", SqlDbType.Int, 7))
      sqlda.SelectCommand.Parameters("@cve_unica").Value = clave_unica
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@cve_materia", SqlDbType.Int, 5))
      sqlda.SelectCommand.Parameters("@cve_materia").Value = clave_materia
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@cve_ciclo", SqlDbType.Char, 9))
      sqlda.SelectCommand.Parameters("@cve_ciclo").Value = ciclo
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@periodo", SqlDbType.Char, 2))
      sqlda.SelectCommand.Parameters("@periodo").Value = periodo
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@plan", SqlDbType.Int, 4))
      sqlda.SelectCommand.Parameters("@plan").Value = plan
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@carrera", SqlDbType.Char, 3))
      sqlda.SelectCommand.Parameters("@carrera").Value = carrera
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@generacion", SqlDbType.Int, 4))
      sqlda.SelectCommand.Parameters("@generacion").Value = generacion

      Try
         sqlconexion.Open()
         sqlda.Fill(DT)
         If Not sqlda Is Nothing Then
            sqlda.Dispose()
            sqlda = Nothing
         End If
         sqlconexion.Close()
         If Not DT Is Nothing AndAlso DT.Rows.Count > 0 Then
            If DT.Rows.Item(0).Item(0) = -1 Then
               MessageBox.Show("Ocurrió un ERROR, al insertar ELIMINAR, favor de intentarlo nuevamente", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
               Return 0
            ElseIf DT.Rows.Item(0).Item(0) = -2 Then
               Return 1
            ElseIf DT.Rows.Item(0).Item(0) > 0 Then
               Return 0
            ElseIf DT.Rows.Item(0).Item(0) = 0 Then
               Return 1
            End If
         End If

      Catch ex As Exception
         MessageBox.Show(ex.Message)
      End Try

      If Not sqlda Is Nothing Then
         sqlda.Dispose()
         sqlda = Nothing
      End If
      If Not DT Is Nothing Then
         DT.Dispose()
         DT = Nothing
      End If
      If sqlconexion.State = ConnectionState.Open Then
         sqlconexion.Close()
      End If
      Return 0

   End Function

   ''' <summary>
   ''' Inserts the backup header and returns its new id from the first cell. -1 and -2 show a
   ''' message and give 0, as do an empty result, a 0 answer and exceptions.
   ''' </summary>
   Private Function Inserta_Datos_Calificaciones_Eliminadas_BD(ByVal clave_unica As String, ByVal clave_materia As String, ByVal grupo As String, ByVal ciclo As String, ByVal periodo As String, ByVal rpe As String, ByVal plan As String, ByVal carrera As String, ByVal rpe_autorizo As String, ByVal modifico As String, ByVal generacion As Short, ByVal sqlconexion As SqlClient.SqlConnection) As Long

      Dim DT As New DataTable
      Dim sqlda As New System.Data.SqlClient.SqlDataAdapter("Inserta_Datos_Calificaciones_Eliminadas2", sqlconexion)

      sqlda.SelectCommand.CommandType = CommandType.StoredProcedure
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@cve_unica", SqlDbType.Int, 7))
      sqlda.SelectCommand.Parameters("@cve_unica").Value = clave_unica
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@cve_materia", SqlDbType.Int, 5))
      sqlda.SelectCommand.Parameters("@cve_materia").Value = clave_materia
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@cve_grupo", SqlDbType.Char, 3))
      sqlda.SelectCommand.Parameters("@cve_grupo").Value = grupo
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@cve_ciclo", SqlDbType.Char, 9))
      sqlda.SelectCommand.Parameters("@cve_ciclo").Value = ciclo
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@periodo", SqlDbType.Char, 2))
      sqlda.SelectCommand.Parameters("@periodo").Value = periodo
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@rpe", SqlDbType.Int, 5))
      sqlda.SelectCommand.Parameters("@rpe").Value = rpe
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@plan", SqlDbType.Int, 4))
      sqlda.SelectCommand.Parameters("@plan").Value = plan
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@carrera", SqlDbType.Char, 3))
      sqlda.SelectCommand.Parameters("@carrera").Value = carrera
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@rpe_autorizo", SqlDbType.Int, 5))
      sqlda.SelectCommand.Parameters("@rpe_autorizo").Value = rpe_autorizo
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@modifico", SqlDbType.VarChar, 50))
      sqlda.SelectCommand.Parameters("@modifico").Value = modifico
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@generacion", SqlDbType.Int, 4))
      sqlda.SelectCommand.Parameters("@generacion").Value = generacion

      Try
         sqlconexion.Open()
         sqlda.Fill(DT)
         If Not sqlda Is Nothing Then
            sqlda.Dispose()
            sqlda = Nothing
         End If
         sqlconexion.Close()
         If Not DT Is Nothing AndAlso DT.Rows.Count > 0 Then
            If DT.Rows.Item(0).Item(0) = -1 Then
               MessageBox.Show("Ocurrió un ERROR, al insertar ELIMINAR, favor de intentarlo nuevamente", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
               Return 0
            ElseIf DT.Rows.Item(0).Item(0) = -2 Then
               MessageBox.Show("Ya existe el REGISTRO", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
               Return 0
            ElseIf DT.Rows.Item(0).Item(0) > 0 Then
               Return DT.Rows.Item(0).Item(0)
            End If
         End If
      Catch ex As Exception
         MessageBox.Show(ex.Message)

      End Try

      If Not sqlda Is Nothing Then
         sqlda.Dispose()
         sqlda = Nothing
      End If
      If Not DT Is Nothing Then
         DT.Dispose()
         DT = Nothing
      End If
      If sqlconexion.State = ConnectionState.Open Then
         sqlconexion.Close()
      End If
      Return 0

   End Function

   ''' <summary>
   ''' Inserts one backed-up grade under header id and returns the new detail id. -1, -2 and 0 give
   ''' 0 with a message; empty results and exceptions also give 0.
   ''' </summary>
   Private Function Inserta_CalificacionesEliminadas_BD(ByVal id As Long, ByVal calificacion As String, ByVal tipo_examen As Short, ByVal es_parcial As Short, ByVal fecha_acta As String, ByVal tipo_modalidad As Short, ByVal mes As Short, ByVal sqlconexion As SqlClient.SqlConnection) As Long

      Dim DT As New DataTable
      Dim sqlda As New System.Data.SqlClient.SqlDataAdapter("Inserta_CalificacionesEliminadas2", sqlconexion)

      sqlda.SelectCommand.CommandType = CommandType.StoredProcedure
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@id", SqlDbType.BigInt))
      sqlda.SelectCommand.Parameters("@id").Value = id
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@calif", SqlDbType.VarChar, 4))
      sqlda.SelectCommand.Parameters("@calif").Value = calificacion.Trim
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@tipo_examen", SqlDbType.Int, 2))
      sqlda.SelectCommand.Parameters("@tipo_examen").Value = tipo_examen
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@parcial", SqlDbType.Int, 1))
      sqlda.SelectCommand.Parameters("@parcial").Value = es_parcial
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@fecha_acta", SqlDbType.SmallDateTime))
      ' An empty act date is replaced by today's short date string, so partials and finals without
      ' an act row are stored with the backup day.
      sqlda.SelectCommand.Parameters("@fecha_acta").Value = IIf(fecha_acta = "", DateTime.Today().ToShortDateString, fecha_acta)
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@tipo_modalidad", SqlDbType.Int, 2))
      sqlda.SelectCommand.Parameters("@tipo_modalidad").Value = tipo_modalidad
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mes", SqlDbType.Int, 2))
      sqlda.SelectCommand.Parameters("@mes").Value = mes

      Try
         sqlconexion.Open()
         sqlda.Fill(DT)
         If Not sqlda Is Nothing Then
            sqlda.Dispose()
            sqlda = Nothing
         End If
         sqlconexion.Close()
         If Not DT Is Nothing AndAlso DT.Rows.Count > 0 Then
            If DT.Rows.Item(0).Item(0) = -1 Then
               MessageBox.Show("Ocurrió un ERROR, al insertar ELIMINAR, favor de intentarlo nuevamente", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
               Return 0
            ElseIf DT.Rows.Item(0).Item(0) = -2 Then
               MessageBox.Show("Ya existe el REGISTRO", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
               Return 0
            ElseIf DT.Rows.Item(0).Item(0) > 0 Then
               Return DT.Rows.Item(0).Item(0)
            ElseIf DT.Rows.Item(0).Item(0) = 0 Then
               MessageBox.Show("Existe un Error al Eliminar el Registro", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
               Return 0
            End If
         End If
      Catch ex As Exception
         MessageBox.Show(ex.Message)
      End Try

      If Not sqlda Is Nothing Then
         sqlda.Dispose()
         sqlda = Nothing
      End If
      If Not DT Is Nothing Then
         DT.Dispose()
         DT = Nothing
      End If
      If sqlconexion.State = ConnectionState.Open Then
         sqlconexion.Close()
      End If
      Return 0

   End Function

   ''' <summary>
   ''' Deletes one backed-up detail matched by header, exam, partial flag and modality. -2 and 0 map
   ''' to 1, which callers treat as success; -1 and positive answers give 0 with a message.
   ''' </summary>
   Private Function Elimina_CalificacionesEliminadas_BD(ByVal id As Long, ByVal tipo_examen As Short, ByVal es_parcial As Short, ByVal tipo_modalidad As Short, ByVal sqlconexion As SqlClient.SqlConnection) As Long

      Dim DT As New DataTable
      Dim sqlda As New System.Data.SqlClient.SqlDataAdapter("Elimina_CalificacionesEliminadas", sqlconexion)

      sqlda.SelectCommand.CommandType = CommandType.StoredProcedure
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@id", SqlDbType.BigInt))
      sqlda.SelectCommand.Parameters("@id").Value = id
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@tipo_examen", SqlDbType.Int, 2))
      sqlda.SelectCommand.Parameters("@tipo_examen").Value = tipo_examen
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@parcial", SqlDbType.Int, 1))
      sqlda.SelectCommand.Parameters("@parcial").Value = es_parcial
      sqlda.SelectCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@tipo_modalidad", SqlDbType.Int, 2))
      sqlda.SelectCommand.Parameters("@tipo_modalidad").Value = tipo_modalidad

      Try
         sqlconexion.Open()
         sqlda.Fill(DT)
         If Not sqlda Is Nothing Then
            sqlda.Dispose()
            sqlda = Nothing
         End If
         sqlconexion.Close()
         If Not DT Is Nothing AndAlso DT.Rows.Count > 0 Then
            If DT.Rows.Item(0).Item(0) = -1 Then
               MessageBox.Show("Ocurrió un ERROR, al ELIMINAR, favor de intentarlo nuevamente", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
               Return 0
            ElseIf DT.Rows.Item(0).Item(0) = -2 Then
               Return 1
            ElseIf DT.Rows.Item(0).Item(0) > 0 Then
               MessageBox.Show("Ocurrió un ERROR, al ELIMINAR, favor de intentarlo nuevamente", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
               Return 0
            ElseIf DT.Rows.Item(0).Item(0) = 0 Then
               Return 1
            End If
         End If

      Catch ex As Exception
         MessageBox.Show(ex.Message)
      End Try

      If Not sqlda Is Nothing Then
         sqlda.Dispose()
         sqlda = Nothing
      End If
      If Not DT Is Nothing Then
         DT.Dispose()
         DT = Nothing
      End If
      If sqlconexion.State = ConnectionState.Open Then
         sqlconexion.Close()
      End If
      Return 0

   End Function

   ''' <summary>
   ''' Queries act data and returns the DataSet, or Nothing after showing why. It is accepted when
   ''' the first cell of Tables(0) is not -1, or when Tables(0) is empty and the first row of
   ''' Tables(1) is not -1 and has modality 12 or 11. A -1 in Tables(0) shows an error, and a result
   ''' with fewer than two tables throws inside the Try and shows that message.
   ''' </summary>
   Private Function Consulta_ModalidadActaxClaveUnica_BD() As DataSet

      Dim dsresultado As New DataSet
      Dim sqlda As New System.Data.SqlClient.SqlDataAdapter("Consulta_ModalidadActaxClaveUnica2", Me.sqlconexion)

      sqlda.SelectCommand.CommandType = CommandType.StoredProcedure
      sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_unica", SqlDbType.Int, 7)).Value = Me.claveUnica
      sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_materia", SqlDbType.Int, 5)).Value = Me.claveMateria
      sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@clave_materia_rev", SqlDbType.Int, 5)).Value = Me.claveMateriaRevalida
      sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@ciclo", SqlDbType.Char, 9)).Value = Me.ciclo
      sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@periodo", SqlDbType.Char, 2)).Value = Me.periodo
      sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@plan", SqlDbType.Int, 4)).Value = Me.plan
      sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@carrera", SqlDbType.Char, 3)).Value = Me.carrera
      sqlda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@generacion", SqlDbType.Int, 4)).Value = Me.generacion

      Try
         ' Fill opens a closed connection itself and closes it again afterwards; the Close here
         ' covers a connection that was already open.
         sqlda.Fill(dsresultado)
         If Not sqlda Is Nothing Then
            sqlda.Dispose()
            sqlda = Nothing
         End If
         Me.sqlconexion.Close()

         If Not dsresultado Is Nothing AndAlso Not dsresultado.Tables(0) Is Nothing AndAlso Not dsresultado.Tables(1) Is Nothing _
             Then
            If dsresultado.Tables(0).Rows.Count > 0 AndAlso dsresultado.Tables(0).Rows.Item(0).Item(0) = -1 Then
               MessageBox.Show("Ocurrió un ERROR, al Buscar datos.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf _
                dsresultado.Tables(0).Rows.Count = 0 AndAlso dsresultado.Tables(1).Rows.Count > 0 AndAlso dsresultado.Tables(1).Rows.Item(0).Item(0) _
                <> -1 AndAlso (dsresultado.Tables(1).Rows.Item(0).Item("id_tipo_modalidad") = 12 Or dsresultado.Tables(1).Rows.Item(0).Item("id_tipo_modalidad") = 11) _
               Then
               Return dsresultado
            ElseIf dsresultado.Tables(0).Rows.Count > 0 AndAlso (dsresultado.Tables(0).Rows.Item(0).Item(0) <> -1 OrElse dsresultado.Tables(1).Rows.Item(0).Item(0) <> -1) Then
               Return dsresultado
            End If
         End If
      Catch ex As Exception
         MessageBox.Show(ex.Message)
      End Try

      If Not sqlda Is Nothing Then
         sqlda.Dispose()
         sqlda = Nothing
      End If
      If Not dsresultado Is Nothing Then
         dsresultado.Dispose()
         dsresultado = Nothing
      End If
      If Me.sqlconexion.State = ConnectionState.Open Then
         Me.sqlconexion.Close()
      End If

      Return Nothing

   End Function

   Private Sub b_eliminar_MouseLeave(sender As Object, e As System.EventArgs) Handles b_eliminar.MouseLeave
      ' The four mouse handlers only swap colours: blue and white for Eliminar, red and white for
      ' Cancelar.
      CType(sender, Button).BackColor = Color.White
      CType(sender, Button).ForeColor = Color.Blue
   End Sub

   Private Sub b_eliminar_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles b_eliminar.MouseMove
      CType(sender, Button).BackColor = Color.Blue
      CType(sender, Button).ForeColor = Color.White
   End Sub

   Private Sub b_cancelar_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles b_cancelar.MouseMove
      CType(sender, Button).BackColor = Color.Red
      CType(sender, Button).ForeColor = Color.White
   End Sub

   Private Sub b_cancelar_MouseLeave(sender As Object, e As System.EventArgs) Handles b_cancelar.MouseLeave
      CType(sender, Button).BackColor = Color.White
      CType(sender, Button).ForeColor = Color.Red
   End Sub

   ''' <summary>
   ''' True when any enabled partial box is ticked; ValidaxTipoExamen uses it to require promedio
   ''' only when partials are being deleted too.
   ''' </summary>
   Private Function HayParcialesMarcados() As Boolean
      If (Me.chb_parcial1.Enabled = True AndAlso Me.chb_parcial1.CheckState = CheckState.Checked) _
         Or (Me.chb_parcial2.Enabled = True AndAlso Me.chb_parcial2.CheckState = CheckState.Checked) _
         Or (Me.chb_parcial3.Enabled = True AndAlso Me.chb_parcial3.CheckState = CheckState.Checked) _
         Or (Me.chb_parcial4.Enabled = True AndAlso Me.chb_parcial4.CheckState = CheckState.Checked) _
         Or (Me.chb_parcial5.Enabled = True AndAlso Me.chb_parcial5.CheckState = CheckState.Checked) _
         Or (Me.chb_parcial6.Enabled = True AndAlso Me.chb_parcial6.CheckState = CheckState.Checked) Then
         Return True
      End If
      Return False
   End Function

   ''' <summary>
   ''' Records the selected authorizer's career from the fourth column of its DataRowView, or XXX
   ''' when that cell is null. Skipped once the form has closed.
   ''' </summary>
   Private Sub cb_profesor_autoriza_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cb_profesor_autoriza.SelectedIndexChanged

      If Me.salio = False Then
         If Not CType(Me.cb_profesor_autoriza.SelectedItem, DataRowView).Item(3) Is Nothing AndAlso Not CType(Me.cb_profesor_autoriza.SelectedItem, DataRowView).Item(3) Is DBNull.Value Then
            Me.carreraCoordinador = CType(Me.cb_profesor_autoriza.SelectedItem, DataRowView).Item(3)
         Else
            Me.carreraCoordinador = "XXX"
         End If
      End If
   End Sub

   ''' <summary>
   ''' The exam key a grade of DT is backed up under, as the dialog's backup stores it: the partial
   ''' number for a partial (type 8), the exam type otherwise.
   ''' </summary>
   Private Function Examen_Respaldo(ByVal fila As DataRow) As Short
      ' IIf evaluates both branches, so numero_parcial must exist even on non-partial rows. A
      ' type-8 row with numero_parcial 3 gives 3; a type-2 row gives 2.
      Return IIf(fila.Item("clave_tipo_examen") = 8, fila.Item("numero_parcial"), fila.Item("clave_tipo_examen"))
   End Function

   ''' <summary>
   ''' Backs up the rows of DT directly and, from the same rows, fills the ByRef scope for the
   ''' delete: borrarKardex for non-partial rows not of type 8, borrarParciales for partial rows,
   ''' the distinct partial numbers of type-8 partial rows, the distinct non-8 exam types, and the
   ''' month. Returns True on failure, including an empty DT.
   ''' </summary>
   Private Function Respalda_Datos_Calificaciones_Eliminadas_VersionDirecta(ByVal clave_unica As String, ByVal clave_materia As String, ByVal clave_grupo As String, ByVal generacion As Short, ByVal plan As Short, ByVal carrera As String, ByVal autorizo As String, ByVal rpe_solicito As String, ByVal ciclo As String, ByVal periodo As String, ByVal rpe_autorizo As String, ByVal DT As DataTable, ByRef borrarKardex As Boolean, ByRef borrarParciales As Boolean, ByRef lParciales As ArrayList, ByRef lExamenes As ArrayList, ByRef mes As Short, ByVal sqlconexion As SqlClient.SqlConnection) As Boolean
      Dim res As Short
      Dim renglonExamen As Integer
      Dim idEncabezado As Long
      Dim fallo As Boolean
      Dim idDetalle As Long

      fallo = False
      renglonExamen = -1
      If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
         idEncabezado = Inserta_Datos_Calificaciones_Eliminadas_BD(clave_unica, clave_materia, clave_grupo, ciclo, periodo, rpe_solicito, plan, carrera, rpe_autorizo, autorizo, generacion, sqlconexion)
         If idEncabezado > 0 Then 'insertó el encabezado
            idDetalle = 0
            For i As Short = 0 To DT.Rows.Count - 1
               If DT.Rows.Item(i).Item("es_parcial") = 0 And DT.Rows.Item(i).Item("clave_tipo_examen") <> 8 Then
                  borrarKardex = True
               End If
               If DT.Rows.Item(i).Item("es_parcial") = 1 Then
                  borrarParciales = True
               End If
               If DT.Rows.Item(i).Item("clave_tipo_examen") = 8 AndAlso DT.Rows.Item(i).Item("es_parcial") = 1 Then
                  If lParciales.Count = 0 Then
                     lParciales.Add(CShort(DT.Rows.Item(i).Item("numero_parcial")))
                  Else
                     If Not lParciales.Contains(CShort(DT.Rows.Item(i).Item("numero_parcial"))) Then
                        lParciales.Add(CShort(DT.Rows.Item(i).Item("numero_parcial")))
                     End If

                  End If
               End If
               If DT.Rows.Item(i).Item("clave_tipo_examen") <> 8 Then
                  If lExamenes.Count = 0 Then
                     lExamenes.Add(CShort(DT.Rows.Item(i).Item("clave_tipo_examen")))
                  Else
                     If Not lExamenes.Contains(CShort(DT.Rows.Item(i).Item("clave_tipo_examen"))) Then
                        lExamenes.Add(CShort(DT.Rows.Item(i).Item("clave_tipo_examen")))
                     End If
                  End If
               End If

               ' The last row with a nonzero month sets mes: months 0, 5, 0 give 5.
               If DT.Rows.Item(i).Item("mes") IsNot DBNull.Value AndAlso DT.Rows.Item(i).Item("mes") <> 0 Then
                  mes = DT.Rows.Item(i).Item("mes")
               End If

               ' Each detail keeps its own month, with DBNull sent as 0.
               Dim Parmes As Short = IIf(Not DT.Rows.Item(i).Item("mes") Is DBNull.Value, DT.Rows.Item(i).Item("mes"), 0)

               ' Examen_Respaldo stores partials under their partial number, the same key the
               ' dialog's backup uses.
               idDetalle = Inserta_CalificacionesEliminadas_BD(idEncabezado, DT.Rows.Item(i).Item("calificacion"), Examen_Respaldo(DT.Rows.Item(i)), DT.Rows.Item(i).Item("es_parcial"), DT.Rows.Item(i).Item("fecha_acta"), DT.Rows.Item(i).Item("id_tipo_modalidad"), Parmes, sqlconexion)

               ' Same cleanup as the dialog backup: every row's detail and then the header are
               ' deleted with one retry each, and failure is reported regardless.
               If idDetalle < 1 Then
                  For ii As Short = 0 To DT.Rows.Count - 1
                     res = Elimina_CalificacionesEliminadas_BD(idEncabezado, Examen_Respaldo(DT.Rows.Item(ii)), DT.Rows.Item(ii).Item("es_parcial"), DT.Rows.Item(ii).Item("id_tipo_modalidad"), sqlconexion)
                     If res = 0 Then 'Reintenta el borrado
                        res = Elimina_CalificacionesEliminadas_BD(idEncabezado, Examen_Respaldo(DT.Rows.Item(ii)), DT.Rows.Item(ii).Item("es_parcial"), DT.Rows.Item(ii).Item("id_tipo_modalidad"), sqlconexion)
                        If res = 0 Then
                           fallo = True
                        End If
                     End If

                  Next
                  ' Borrado del encabezado
                  res = Elimina_Datos_Calificaciones_Eliminadas_BD(clave_unica, clave_materia, ciclo, periodo, plan, carrera, generacion, sqlconexion)
                  If res = 0 Then 'Reintenta el borrado
                     res = Elimina_Datos_Calificaciones_Eliminadas_BD(clave_unica, clave_materia, ciclo, periodo, plan, carrera, generacion, sqlconexion)
                     If res = 0 Then
                        fallo = True
                     End If
                  End If

                  fallo = True
                  Exit For

               End If
            Next

         Else 'No insertó el encabezado
            fallo = True
         End If
      Else
         fallo = True
      End If
      Return fallo

   End Function

   ''' <summary>
   ''' Deletes grades without the form, from a DataTable of grade rows: back up, renumber attempts,
   ''' delete with the scope and lists gathered during the backup, then renumber again. Returns True
   ''' only when the backup succeeded and the delete answered 1 or 2. Both renumbering passes use
   ''' clave_materia; clave_materia_revalidacion is only passed to the delete.
   ''' </summary>
   Public Function Eliminar_VersionDirecta(ByVal clave_unica As String, ByVal clave_materia As String, ByVal clave_grupo As String, ByVal generacion As Short, ByVal plan As Short, ByVal carrera As String, ByVal autorizo As String, ByVal rpe_solicito As String, ByVal ciclo As String, ByVal periodo As String, ByVal rpe_autorizo As String, ByVal DT As DataTable, ByVal sqlconexion As SqlClient.SqlConnection, ByVal clave_materia_revalidacion As String) As Boolean
      Dim res As Short
      Dim mes As Short
      Dim lparciales As New ArrayList
      Dim lexamenes As New ArrayList
      Dim borrarKardex As Boolean = False
      Dim borrarParciales As Boolean = False
      Dim csql As New CSQL

      If Not Respalda_Datos_Calificaciones_Eliminadas_VersionDirecta(clave_unica, clave_materia, clave_grupo, generacion, plan, carrera, autorizo, rpe_solicito, ciclo, periodo, rpe_autorizo, DT, borrarKardex, borrarParciales, lparciales, lexamenes, mes, sqlconexion) Then
         Me.Recorrer_Actualiza_Kardex(clave_materia, clave_unica, generacion, carrera, plan, sqlconexion)

         ' Partial numbers 1–6 and exam types found in the lists fill the same argument positions
         ' the dialog fills from the matching checkboxes: types 1, 2, 3, 4, then 5, 9, 10, 11, 12
         ' and 13.
         res = csql.Eliminar_Calificaciones_BD(sqlconexion, clave_materia, ciclo, periodo, clave_unica, IIf(borrarKardex, 1, 0), IIf(borrarParciales, 1, 0), IIf(lparciales.Contains(CShort(1)), 1, 0), IIf(lparciales.Contains(CShort(2)), 1, 0), _
                                                            IIf(lparciales.Contains(CShort(3)), 1, 0), IIf(lparciales.Contains(CShort(4)), 1, 0), IIf(lparciales.Contains(CShort(5)), 1, 0), IIf(lparciales.Contains(CShort(6)), 1, 0), _
                                                            IIf(lexamenes.Contains(CShort(1)), 1, 0), IIf(lexamenes.Contains(CShort(2)), 1, 0), IIf(lexamenes.Contains(CShort(3)), 1, 0), IIf(lexamenes.Contains(CShort(4)), 1, 0), _
                                                            clave_materia_revalidacion, plan, carrera, mes, IIf(lexamenes.Contains(CShort(5)), 1, 0), generacion, IIf(lexamenes.Contains(CShort(9)), 1, 0), _
                                                            IIf(lexamenes.Contains(CShort(10)), 1, 0), IIf(lexamenes.Contains(CShort(11)), 1, 0), True, IIf(lexamenes.Contains(CShort(12)), 1, 0), IIf(lexamenes.Contains(CShort(13)), 1, 0))
         If (res = 1) Or (res = 2) Then 'actualizó o insertó correctamente
            ' This second pass runs only after a successful delete, whereas the dialog renumbers
            ' after any answer.
            Me.Recorrer_Actualiza_Kardex(clave_materia, clave_unica, generacion, carrera, plan, sqlconexion)
            Return True
         End If
      End If

      Return False

   End Function

   ''' <summary>
   ''' Colours the label of the first entry with this exam id: red when ticked, blue when not.
   ''' </summary>
   Private Sub Cambia_Color(marcado As Boolean, tipoExamen As Short)
      ' Actualiza el color del resultado
      Dim resultado = LObjetosxCalificacion.FirstOrDefault(Function(x) x.id = tipoExamen)
      Dim col As Color = If(marcado, Color.Red, Color.Blue)
      If resultado.id <> 0 Then
         resultado.label.ForeColor = col
      End If
      resultado.label.Refresh()
   End Sub

   ''' <summary>
   ''' Variant for a known entry, needed for partials because they all share id 8.
   ''' </summary>
   Private Sub Cambia_Color(marcado As Boolean, ByRef resultado As OBJETOSxCALIFICACION)
      ' Actualiza el color del resultado
      Dim col As Color = If(marcado, Color.Red, Color.Blue)
      If resultado.id <> 0 Then
         resultado.label.ForeColor = col
      End If
      resultado.label.Refresh()
   End Sub

   ''' <summary>
   ''' Changes only an enabled box that is in the opposite state. Setting CheckState raises that
   ''' box's CheckStateChanged, so cascades continue through its own handler, while boxes already in
   ''' the target state are left alone, which ends the cascade.
   ''' </summary>
   Private Sub Cambiar_Color_CheckBox(ByRef objsxcalificacion As OBJETOSxCALIFICACION, col As Color, marcar As Boolean)
      If marcar Then
         If objsxcalificacion.checkBox.Enabled = True AndAlso objsxcalificacion.checkBox.CheckState = CheckState.Unchecked Then
            objsxcalificacion.checkBox.CheckState = CheckState.Checked
            objsxcalificacion.label.ForeColor = col
         End If
      Else
         If objsxcalificacion.checkBox.Enabled = True AndAlso objsxcalificacion.checkBox.CheckState = CheckState.Checked Then
            objsxcalificacion.checkBox.CheckState = CheckState.Unchecked
            objsxcalificacion.label.ForeColor = col
         End If
      End If
      objsxcalificacion.label.Refresh()
      objsxcalificacion.checkBox.Refresh()
   End Sub

   ''' <summary>
   ''' Cascade rules: ticking a partial ticks promedio. Unticking promedio unticks final ordinario,
   ''' all partials and examenOrdinario. Ticking final ordinario or examenOrdinario ticks promedio,
   ''' final ordinario, parcial extraordinario, final extraordinario and título. Parcial
   ''' extraordinario pulls final extraordinario and título to its own state, and other cases change
   ''' nothing. For example, ticking examenOrdinario ticks 9, 1, 11, 2 and 3, and the handlers of 1
   ''' and 11 then find their targets already ticked.
   ''' </summary>
   Private Sub Cambiar_Color_y_Edo(col As Color, marcar As Boolean, tipo_examen As Short)
      ' Método principal para cambiar el color y estado de los CheckBox
      Dim ltipos As New List(Of Short)

      Select Case tipo_examen
         Case 8 ' Parcial
            If marcar Then ltipos = New List(Of Short) From {9}
         Case 9 ' Promedio Parcial
            If Not marcar Then ltipos = New List(Of Short) From {1, 8, 10}
         Case 1, 10 ' FinalOrdinario, ExamenOrdinario
            If marcar Then ltipos = New List(Of Short) From {9, 1, 11, 2, 3}
         Case 11 ' parcialExtraOrdinario
            ltipos = New List(Of Short) From {2, 3}
      End Select

      If ltipos.Count > 0 Then
         ProcesarCambioMarcado(ltipos, col, marcar)
      End If
   End Sub

   Private Sub ProcesarCambioMarcado(ByVal LtiposExamen As List(Of Short), ByVal col As Color, ByVal marcar As Boolean)
      For Each tipoExamen As Short In LtiposExamen
         ' Where returns every entry with the id, so type 8 reaches all six partials.
         Dim listaObjetos As List(Of OBJETOSxCALIFICACION) = LObjetosxCalificacion.Where(Function(x) x.id = tipoExamen).ToList()
         If listaObjetos Is Nothing OrElse listaObjetos.Count = 0 Then
            Continue For
         End If

         For Each objcalif As OBJETOSxCALIFICACION In listaObjetos
            Cambiar_Color_CheckBox(objcalif, col, marcar)
         Next
      Next
   End Sub

   ''' <summary>
   ''' Shared by the six partial boxes; the entry is found by checkbox reference because all
   ''' partials share id 8.
   ''' </summary>
   Private Sub chb_parcial_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chb_parcial6.CheckStateChanged, chb_parcial5.CheckStateChanged, chb_parcial4.CheckStateChanged, chb_parcial3.CheckStateChanged, chb_parcial2.CheckStateChanged, chb_parcial1.CheckStateChanged
     
      Dim marcado As Boolean = CType(sender, CheckBox).Checked
      Dim col As Color = If(marcado, Color.Red, Color.Blue)
      Dim resultado = LObjetosxCalificacion.FirstOrDefault(Function(o) o.checkBox Is CType(sender, CheckBox))

      'LIBERAR EL PROMEDIO PARCIAL
      If resultado.id <> 0 Then
         Cambiar_Color_y_Edo(col, marcado, 8)
         Cambia_Color(marcado, resultado)
      End If

   End Sub

   Private Sub chb_promedio_ord_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chb_prom_ord.CheckStateChanged
 
      Dim marcado As Boolean = CType(sender, CheckBox).Checked
      Dim col As Color = If(marcado, Color.Red, Color.Blue)

      ' The sender is chb_prom_ord, so its Checked equals marcado.
      Cambiar_Color_y_Edo(col, chb_prom_ord.Checked, 9)
      Cambia_Color(marcado, 9)

   End Sub

   Private Sub chb_parcial_ord_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chb_parcial_ord.CheckStateChanged
      Dim marcado As Boolean = CType(sender, CheckBox).Checked
      Dim col As Color = If(marcado, Color.Red, Color.Blue)

      Cambiar_Color_y_Edo(col, chb_parcial_ord.Checked, 10)
      Cambia_Color(marcado, 10)
   End Sub

   Private Sub chb_ordinario_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chb_ordinario.CheckStateChanged
 
      Dim marcado As Boolean = CType(sender, CheckBox).Checked
      Dim col As Color = If(marcado, Color.Red, Color.Blue)

      Cambiar_Color_y_Edo(col, marcado, 1)
      Cambia_Color(marcado, 1)

   End Sub

   Private Sub chb_parcial_extra_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chb_parcial_extra.CheckStateChanged
      Dim marcado As Boolean = CType(sender, CheckBox).Checked
      Dim col As Color = If(marcado, Color.Red, Color.Blue)

      ' Unlike the other types, 11 cascades on both ticking and unticking.
      Cambiar_Color_y_Edo(col, marcado, 11) ' ParcialOrExtraordinario=11

      Cambia_Color(marcado, 11)

   End Sub

   Private Sub chb_extraordinario_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chb_extraordinario.CheckStateChanged
     
      Dim marcado As Boolean = CType(sender, CheckBox).Checked
      Dim col As Color = If(marcado, Color.Red, Color.Blue)

      Cambiar_Color_y_Edo(col, marcado, 2)
      Cambia_Color(marcado, 2)

   End Sub

   ''' <summary>
   ''' The título, regularizacion, pasantia, acreditacion and docOficial handlers have no cascade
   ''' and only recolour their label.
   ''' </summary>
   Private Sub chb_titulo_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chb_titulo.CheckStateChanged
 
      Dim marcado As Boolean = CType(sender, CheckBox).Checked
      Cambia_Color(marcado, 3)
   End Sub

   Private Sub chb_regularizacion_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chb_regularizacion.CheckStateChanged
      
      Dim marcado As Boolean = CType(sender, CheckBox).Checked
      Cambia_Color(marcado, 4)
   End Sub

   Private Sub chb_pasantia_CheckStateChanged(sender As Object, e As EventArgs) Handles chb_pasantia.CheckStateChanged
      Dim marcado As Boolean = CType(sender, CheckBox).Checked
      Cambia_Color(marcado, 5)
   End Sub

   Private Sub chb_acreditacion_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chb_acreditacion.CheckStateChanged
      Dim marcado As Boolean = CType(sender, CheckBox).Checked
     
      Cambia_Color(marcado, 12)

   End Sub

   Private Sub chb_doc_oficial_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chb_doc_oficial.CheckStateChanged
     
      Dim marcado As Boolean = CType(sender, CheckBox).Checked
      Cambia_Color(marcado, 13)

    
   End Sub

   Private Sub FElimina_Calificaciones_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
      Me.salio = True
   End Sub

   ''' <summary>
   ''' Runs inside ShowDialog, after Inicia_Dlg_EliminaCalificaciones has stored carrera and
   ''' facultad. It fills both combo tables, with the authorizers filtered by tipoGrupo and carrera,
   ''' then inserts and selects the -1 placeholder at the top of each, and resets the scope flags
   ''' and the result.
   ''' </summary>
   Private Sub Elimina_Calificaciones_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

      Me.TiposAutorizacionMateriasTableAdapter1.Fill(Me.EscolarDataSet1.TiposAutorizacionMaterias)
      Me.Regresa_Profesores_Autorizan2TableAdapter.Fill(Me.EscolarDataSet1.Regresa_Profesores_Autorizan2, Me.tipoGrupo, Me.carrera)

      Agregar_Datos_Combobox_Dataset(cb_profesor_autoriza, -1, cb_profesor_autoriza.DisplayMember, cb_profesor_autoriza.ValueMember, "Regresa_Profesores_Autorizan2", CrearRow_ProfesoresJefaturas(Me.cb_profesor_autoriza, "Regresa_Profesores_Autorizan2"))
      cb_profesor_autoriza.Refresh()
      Agregar_Datos_Combobox_Dataset(cb_autorizacion, -1, cb_autorizacion.DisplayMember, cb_autorizacion.ValueMember, "TiposAutorizacionMaterias", CrearRow_TiposAutorizacionMaterias(Me.cb_autorizacion, "TiposAutorizacionMaterias"))
      cb_autorizacion.Refresh()

      Me.borrar_parciales = False
      Me.borrar_kardex = False
      Me.checar_calificacion = 0

      ' For facultad 009 only the captions of the two final boxes change; the validation and
      ' cascade logic stay the same.
      If Me.facultad = "009" Then
         Me.chb_ordinario.Text = "Ordinario Ponderado"
         Me.chb_extraordinario.Text = "Extraordinario Ponderado"
      End If

   End Sub

End Class
