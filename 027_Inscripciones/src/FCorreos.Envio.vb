Partial Public Class FCorreos

    ''' <summary>
    ''' The sendings of the conditioned subjects: one ENVIO_CORREO per technical-council
    ''' authorization (lInscripcionxConsejo) whose subject is pre-enrolled; authorizations of the
    ''' same condition with the same conditioning subjects (ComparaObj_INSCRIPCIONXCONSEJO) join
    ''' one sending. The condition's text comes from dtTiposCondicionales. With marcarUsadas the
    ''' authorizations taken are marked used (PUsado), so those left unused can be told apart.
    ''' </summary>
    Private Function Genera_lEnvioCorreo(ByVal dtTiposCondicionales As DataTable, ByVal marcarUsadas As Boolean) As ArrayList
        Dim lista As New ArrayList
        Dim representantes As New List(Of Compartida.ForAll.INSCRIPCIONXCONSEJO)
        If lInscripcionxConsejo Is Nothing Then Return lista
        For Each obj As Compartida.ForAll.INSCRIPCIONXCONSEJO In lInscripcionxConsejo
            Dim clave As String = obj.RegresaClaveMateria
            If Not OBJ_COMPARTIDA.Esta_PreInscrita(clave, list_mat_preinscritas) Then Continue For
            Dim materia As String = OBJ_COMPARTIDA.Busca_Nombre_Materia2(clave, list_materias)
            Dim claveRev As String = obj.Regresa_claveMateriaRev
            Dim materiaRev As String = If(claveRev = clave, "", OBJ_COMPARTIDA.Busca_Nombre_Materia2(claveRev, list_materias))
            If claveRev = clave Then claveRev = ""
            Dim indice As Integer = representantes.FindIndex(Function(r) ComparaObj_INSCRIPCIONXCONSEJO(r, obj))
            If indice >= 0 Then
                CType(lista(indice), ENVIO_CORREO).AgregalClaveXMateria(clave, materia, obj.RegresaId, claveRev, materiaRev)
            Else
                Dim condicionales As New ArrayList
                For Each c As String In obj.Regresa_lMateriasCondicionales
                    If c <> clave Then condicionales.Add(c)
                Next
                lista.Add(New ENVIO_CORREO(clave, materia, obj.RegresaTipoCondicion, BuscaCadenaTipoCondicion(obj.RegresaTipoCondicion, dtTiposCondicionales),
                                           condicionales, obj.RegresaId, OBJ_COMPARTIDA, list_materias, claveRev, materiaRev))
                representantes.Add(obj)
            End If
            If marcarUsadas Then obj.PUsado = True
        Next
        Return lista
    End Function

    ''' <summary>
    ''' Joins, in column columna, the cells of the renglones rows from row renglon into one cell
    ''' (the condition and dates shared by the subjects of one sending).
    ''' </summary>
    Private Sub Ajusta_Columnas_Renglones_DataGriView(ByVal dgv As DataGridView, ByVal renglon As Integer, ByVal columna As Integer, ByVal renglones As Integer)
        Dim celda = TryCast(dgv.Rows(renglon).Cells(columna), SpannedDataGridView.DataGridViewTextBoxCellEx)
        If celda IsNot Nothing Then celda.RowSpan = renglones
    End Sub

End Class
