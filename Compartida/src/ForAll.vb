''' <summary>
''' The enrolment rules the curricular map (027), its dialogs and 021/030 share: the lists of
''' pre-enrolled, enrolled and revalidated subjects, the checks against the study plan and the
''' kardex, and the lookups of payments, calendar processes and authorizations.
''' list_materias holds the plan's subjects as DataRows (clave_materia, nombre, clave_tipo).
''' </summary>
Public Class ForAll

#Region "Materias del plan"

    ''' <summary>Names of the subjects outside the plan that Busca_Materia_Autorizada found.</summary>
    Private ReadOnly nombres_fuera_plan As New Dictionary(Of String, String)

    ''' <summary>
    ''' Name of a subject of list_materias, or of one outside the plan that Busca_Materia_Autorizada
    ''' found; "" when it is in neither.
    ''' </summary>
    Public Function Busca_Nombre_Materia2(ByVal clave_materia As String, ByVal list_materias As ArrayList) As String
        Dim row As DataRow = Busca_Materia(clave_materia, list_materias)
        Dim nombre As String = ""
        If row Is Nothing Then Return If(nombres_fuera_plan.TryGetValue(clave_materia, nombre), nombre, "")
        Return row("nombre").ToString()
    End Function

    ''' <summary>clave_tipo of a subject of list_materias; 0 when it is not there.</summary>
    Public Function Busca_ClaveTipoMateria(ByVal clave_materia As String, ByVal list_materias As ArrayList) As Short
        Dim row As DataRow = Busca_Materia(clave_materia, list_materias)
        If row Is Nothing OrElse IsDBNull(row("clave_tipo")) Then Return 0
        Return CShort(row("clave_tipo"))
    End Function

    Private Function Busca_Materia(ByVal clave_materia As String, ByVal list_materias As ArrayList) As DataRow
        If list_materias Is Nothing Then Return Nothing
        For Each row As DataRow In list_materias
            If row("clave_materia").ToString() = clave_materia Then Return row
        Next
        Return Nothing
    End Function

    ''' <summary>Name of a kind of free elective; "" for none.</summary>
    Public Function RegresaNombreElectivaLibre(ByVal electiva As ELECTIVA_LIBRE) As String
        If electiva = ELECTIVA_LIBRE.NO_ELECTIVA_LIBRE Then Return ""
        Return electiva.ToString()
    End Function

    ''' <summary>One-column table for a table-valued parameter, one row per item of the list.</summary>
    Public Function RegresaTablaParam(ByVal lista As ArrayList) As DataTable
        Dim dt As New DataTable()
        Dim tipo As Type = GetType(String)
        If lista IsNot Nothing AndAlso lista.Count > 0 AndAlso lista(0) IsNot Nothing Then tipo = lista(0).GetType()
        dt.Columns.Add("valor", tipo)
        If lista IsNot Nothing Then
            For Each valor As Object In lista
                dt.Rows.Add(valor)
            Next
        End If
        Return dt
    End Function

    ''' <summary>Adds a level to the list of levels once; returns the list (new when Nothing).</summary>
    Public Function Inserta_Nivel_lniveles(ByVal lniveles As ArrayList, ByVal nivel As Short) As ArrayList
        If lniveles Is Nothing Then lniveles = New ArrayList
        If Not lniveles.Contains(nivel) Then lniveles.Add(nivel)
        Return lniveles
    End Function

    ''' <summary>True when the level is one at which social service may be taken (column nivel of the table).</summary>
    Public Function Valida_NivelServicioSocial(ByVal DT_Nivel_ServicioSocial As DataTable, ByVal nivel As Short) As Boolean
        If DT_Nivel_ServicioSocial Is Nothing OrElse DT_Nivel_ServicioSocial.Rows.Count = 0 Then Return False
        Dim nivelMinimo As Short = CShort(DT_Nivel_ServicioSocial.Rows(0)("nivel"))
        Return nivel >= nivelMinimo
    End Function

    ''' <summary>
    ''' Subjects of the table (column clave_materia) that the kardex holds twice or more with "SD"
    ''' (sin derecho), joined by ",". "" when none.
    ''' </summary>
    Public Function ExistenMaterias_2SD(ByVal DS_kardex As DataSet, ByVal dtMaterias As DataTable) As String
        Dim resultado As String = ""
        If DS_kardex Is Nothing OrElse DS_kardex.Tables.Count = 0 OrElse dtMaterias Is Nothing Then Return ""
        For Each materia As DataRow In dtMaterias.Rows
            Dim clave As String = materia("clave_materia").ToString()
            Dim veces As Integer = 0
            For Each k As DataRow In DS_kardex.Tables(0).Rows
                If k("clave_materia").ToString() = clave AndAlso k("calificacion").ToString().Trim().ToUpper() = "SD" Then veces += 1
            Next
            If veces >= 2 Then resultado &= If(resultado = "", "", ",") & clave
        Next
        Return resultado
    End Function

#End Region

#Region "Listas de materias preinscritas, inscritas y revalidadas"

    Public Function Esta_PreInscrita(ByVal clave_materia As String, ByVal list_mat_preinscritas As ArrayList) As Boolean
        If list_mat_preinscritas Is Nothing Then Return False
        For Each mat As MAT_PRE_INSCRITAA In list_mat_preinscritas
            If mat.ClaveMateria = clave_materia OrElse mat.ClaveMateriaPlan = clave_materia Then Return True
        Next
        Return False
    End Function

    ''' <summary>True when the subject is pre-enrolled as the revalidation of another plan subject.</summary>
    Public Function Esta_PreInscrita_Revalidando(ByVal clave_materia As String, ByVal list_mat_preinscritas As ArrayList) As Boolean
        If list_mat_preinscritas Is Nothing Then Return False
        For Each mat As MAT_PRE_INSCRITAA In list_mat_preinscritas
            If mat.ClaveMateria = clave_materia AndAlso mat.ClaveMateriaPlan <> "" AndAlso mat.ClaveMateriaPlan <> "-1" _
               AndAlso mat.ClaveMateriaPlan <> clave_materia Then Return True
        Next
        Return False
    End Function

    ''' <summary>True when the subject is in the revalidated list in one of the two states.</summary>
    Public Function Existe_Materia_lmaterias_revalidadas2(ByVal clave_materia As String, ByVal list_mat_revalidadas As ArrayList, ByVal edo1 As EDOMATERIAS, ByVal edo2 As EDOMATERIAS) As Boolean
        If list_mat_revalidadas Is Nothing Then Return False
        For Each mat As MAT_REV_USADAA In list_mat_revalidadas
            If (mat.Clave = clave_materia OrElse mat.CLaveRevalidada = clave_materia) AndAlso (mat.Estado = edo1 OrElse mat.Estado = edo2) Then Return True
        Next
        Return False
    End Function

    ''' <summary>True when the subject is in the revalidated list (NINGUNO: whatever its state).</summary>
    Public Function Existe_Materia_lmaterias_revalidadas(ByVal clave_materia As String, ByVal list_mat_revalidadas As ArrayList, ByVal buscar As EDOBUSCAPRE) As Boolean
        If list_mat_revalidadas Is Nothing Then Return False
        For Each mat As MAT_REV_USADAA In list_mat_revalidadas
            If mat.Clave = clave_materia OrElse mat.CLaveRevalidada = clave_materia Then Return True
        Next
        Return False
    End Function

    ''' <summary>Adds (clave → clave_revalidada) to the revalidated list unless the pair is there; returns the list.</summary>
    Public Function Inserta_Materia_lmaterias_revalidadas(ByVal list_mat_revalidadas As ArrayList, ByVal clave_materia As String, ByVal clave_revalidada As String,
                                                          ByVal edo As EDOMATERIAS, ByVal tipo_materia As Short, ByVal incluyente As Boolean) As ArrayList
        If list_mat_revalidadas Is Nothing Then list_mat_revalidadas = New ArrayList
        For Each mat As MAT_REV_USADAA In list_mat_revalidadas
            If mat.Clave = clave_materia AndAlso mat.CLaveRevalidada = clave_revalidada Then Return list_mat_revalidadas
        Next
        list_mat_revalidadas.Add(New MAT_REV_USADAA(clave_materia, clave_revalidada, edo, 0, tipo_materia, incluyente))
        Return list_mat_revalidadas
    End Function

    ''' <summary>Adds a found revalidation (subject taken → plan subject) of the given plan; a pair already there gets the new state.</summary>
    Public Sub Inserta_lMatRevalidadas_Encontradas(ByVal materia_llevada As String, ByVal materia_revalidada As String, ByVal edo As EDOMATERIAS,
                                                   ByRef list_mat_revalidadas_encontrada As ArrayList, ByVal tipo_materia As Short,
                                                   ByVal plan As Short, ByVal incluyente As Boolean)
        If list_mat_revalidadas_encontrada Is Nothing Then list_mat_revalidadas_encontrada = New ArrayList
        For i As Integer = 0 To list_mat_revalidadas_encontrada.Count - 1
            Dim mat As MAT_REV_USADAA = list_mat_revalidadas_encontrada(i)
            If mat.Clave = materia_llevada AndAlso mat.CLaveRevalidada = materia_revalidada Then
                mat.Estado(edo)
                list_mat_revalidadas_encontrada(i) = mat
                Exit Sub
            End If
        Next
        list_mat_revalidadas_encontrada.Add(New MAT_REV_USADAA(materia_llevada, materia_revalidada, edo, plan, tipo_materia, incluyente))
    End Sub

    ''' <summary>
    ''' Fallback search of a revalidation in the plan's revalidations: rows that revalidate the plan
    ''' subject clave_materia (in the plan table), of the student's plan (or one of lplanes); each
    ''' subject taken that revalidates it is added (Clave) under it (CLaveRevalidada). Electives
    ''' (types 4, 6, 7) go to the electives list. Sets encontro and the modality.
    ''' </summary>
    Public Sub BuscaMateriaRevalidada(ByVal list_matrevalidadas As ArrayList, ByVal clave_materia As String, ByVal plan As Short, ByVal carrera As String,
                                      ByRef encontro As Boolean, ByRef modalidad As TIPO_MODALIDAD_PRE, ByVal edo As EDOMATERIAS,
                                      ByRef list_mat_revalidadas_encontrada As ArrayList, ByVal lplanes As ArrayList,
                                      ByRef list_mat_revalidadas_encontrada_electiva As ArrayList, ByVal DT_Plan As DataTable,
                                      ByVal list_materias As ArrayList, ByVal opcion As OPCION_PREINSCRIPCION)
        encontro = False
        If list_matrevalidadas Is Nothing Then Exit Sub
        For Each rev As MAT_REVALIDADAA In list_matrevalidadas
            If rev.MateriaRevalidada <> clave_materia Then Continue For
            If rev.Plan <> plan AndAlso (lplanes Is Nothing OrElse Not lplanes.Cast(Of Object).Any(Function(p) CShort(p) = rev.Plan)) Then Continue For
            If DT_Plan IsNot Nothing AndAlso DT_Plan.Select("clave_materia = " & CLng(rev.MateriaRevalidada)).Length = 0 Then Continue For
            If {TIPOS_MATERIAS.ELECTIVA, TIPOS_MATERIAS.ELECTIVA_LIBRE, TIPOS_MATERIAS.ELECTIVA_PROFESIONAL}.Contains(CType(rev.TipoMateria, TIPOS_MATERIAS)) Then
                Inserta_lMatRevalidadas_Encontradas(rev.MateriaLlevada, rev.MateriaRevalidada, edo, list_mat_revalidadas_encontrada_electiva, rev.TipoMateria, rev.Plan, rev.Incluyente)
            Else
                Inserta_lMatRevalidadas_Encontradas(rev.MateriaLlevada, rev.MateriaRevalidada, edo, list_mat_revalidadas_encontrada, rev.TipoMateria, rev.Plan, rev.Incluyente)
            End If
            encontro = True
            modalidad = TIPO_MODALIDAD_PRE.POR_REVALIDACION
        Next
    End Sub

    ''' <summary>Empties the enrolled list before it is read again; returns it (a new one when Nothing).</summary>
    Public Function Elimina_lMaterias_Inscritas(ByVal list_matinscritas As ArrayList) As ArrayList
        If list_matinscritas Is Nothing Then Return New ArrayList
        list_matinscritas.Clear()
        Return list_matinscritas
    End Function

    ''' <summary>State of an enrolment that a process leaves.</summary>
    Private Function Edo_Proceso(ByVal proceso As TIPOS_PROCESOS) As EDO_INSCRIPCION
        Select Case proceso
            Case TIPOS_PROCESOS.PREINSCRIBIR : Return EDO_INSCRIPCION.PREINSCRITA
            Case TIPOS_PROCESOS.SOLICITAR_ALTA : Return EDO_INSCRIPCION.Solicitada
            Case TIPOS_PROCESOS.BAJA : Return EDO_INSCRIPCION.CANCELADA
            Case Else : Return EDO_INSCRIPCION.INSCRITA
        End Select
    End Function

    ''' <summary>State a revalidation found takes from its subject's enrolment (Nothing = unchanged).</summary>
    Private Function Edo_Revalidada(ByVal edo As EDO_INSCRIPCION) As EDOMATERIAS?
        If edo = EDO_INSCRIPCION.CANCELADA Then Return EDOMATERIAS.CANCELADA
        If edo = EDO_INSCRIPCION.INSCRITA Then Return EDOMATERIAS.INSCRITA_REVALIDADA
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds a subject to the enrolled list (ByRef, new when Nothing) unless it is there. Its data
    ''' (plan subject, modality, attempt) come from the pre-enrolled list; its state from the process.
    ''' </summary>
    Public Sub Inserta_materia_lMaterias_Inscritas(ByVal clave_materia As String, ByRef list_matinscritas As ArrayList, ByVal list_mat_preinscritas As ArrayList,
                                                   ByVal proceso As TIPOS_PROCESOS, ByVal list_mat_revalidadas_encontrada As ArrayList,
                                                   Optional ByVal paquete As String = "", Optional ByVal clave_grupo As String = "")
        If list_matinscritas Is Nothing Then list_matinscritas = New ArrayList
        For Each ins As MAT_INSCRITAA In list_matinscritas
            If ins.RegresaMateriaPlanEstudio = clave_materia OrElse ins.RegresaMateriaRevalidada = clave_materia Then Exit Sub
        Next
        Dim materiaPlan As String = clave_materia
        Dim modalidad As Integer = TIPO_MODALIDAD_PRE.NORMAL
        Dim oportunidad As Short = 1
        Dim tipo As Short = 0
        If list_mat_preinscritas IsNot Nothing Then
            For Each pre As MAT_PRE_INSCRITAA In list_mat_preinscritas
                If pre.ClaveMateria = clave_materia Then
                    If pre.ClaveMateriaPlan <> "" AndAlso pre.ClaveMateriaPlan <> "-1" Then materiaPlan = pre.ClaveMateriaPlan
                    modalidad = pre.ModalidadPreinscripcion
                    oportunidad = pre.NumOportunidad
                    tipo = pre.ElectivaLibre
                    Exit For
                End If
            Next
        End If
        If materiaPlan = clave_materia AndAlso list_mat_revalidadas_encontrada IsNot Nothing Then
            For Each rev As MAT_REV_USADAA In list_mat_revalidadas_encontrada
                If rev.Clave = clave_materia Then materiaPlan = rev.CLaveRevalidada : Exit For
            Next
        End If
        Dim edo As EDO_INSCRIPCION = Edo_Proceso(proceso)
        list_matinscritas.Add(New MAT_INSCRITAA(materiaPlan, oportunidad, clave_materia, modalidad, 0, tipo, edo, paquete, clave_grupo, 0))
    End Sub

    ''' <summary>
    ''' Gives the enrolled subjects the data of their pre-enrolment (plan subject, modality,
    ''' attempt); a subject that is an elective option (list of ELECTIVASXDPTO) keeps the elective
    ''' type. Returns a new list in the same order.
    ''' </summary>
    Public Function Actualiza_Campos_list_matinscritas(ByVal list_mat_preinscritas As ArrayList, ByVal list_matinscritas As ArrayList, ByVal list_mat_electivas_opcion As ArrayList) As ArrayList
        Dim resultado As New ArrayList
        If list_matinscritas Is Nothing Then Return resultado
        For Each ins As MAT_INSCRITAA In list_matinscritas
            Dim materiaPlan As String = ins.RegresaMateriaPlanEstudio
            Dim modalidad As Integer = ins.RegresaTipoModalidad
            Dim oportunidad As Short = ins.Regresa_Oportunidad
            Dim tipoPre As Short = ins.Regresa_TipoMateria_PreInscrita
            If list_mat_preinscritas IsNot Nothing Then
                For Each pre As MAT_PRE_INSCRITAA In list_mat_preinscritas
                    If pre.ClaveMateria = ins.RegresaMateriaRevalidada OrElse pre.ClaveMateria = ins.RegresaMateriaPlanEstudio Then
                        If pre.ClaveMateriaPlan <> "" AndAlso pre.ClaveMateriaPlan <> "-1" Then materiaPlan = pre.ClaveMateriaPlan
                        If pre.ModalidadPreinscripcion <> TIPO_MODALIDAD_PRE.NINGUNO Then modalidad = pre.ModalidadPreinscripcion
                        If pre.NumOportunidad > 0 Then oportunidad = pre.NumOportunidad
                        Exit For
                    End If
                Next
            End If
            If list_mat_electivas_opcion IsNot Nothing Then
                For Each ele As ELECTIVASXDPTO In list_mat_electivas_opcion
                    If ele.clave_materia = ins.RegresaMateriaRevalidada Then tipoPre = TIPOMATERIAS.ELECTIVA_LIBRE : Exit For
                Next
            End If
            resultado.Add(New MAT_INSCRITAA(materiaPlan, oportunidad, ins.RegresaMateriaRevalidada, modalidad, ins.Regresa_Nivel, tipoPre,
                                            ins.Regresa_Edo_Inscripcion, ins.Regresa_Paquete, ins.Regresa_Clave_Grupo, ins.Regresa_ClaveTipoMateria))
        Next
        Return resultado
    End Function

    ''' <summary>
    ''' Sets the state the process leaves on an enrolled subject (by its key or the pre-enrolled key
    ''' it replaces); a revalidation found for it follows (Edo_Revalidada).
    ''' </summary>
    Public Function Cambiar_Edo_Inscripcion_List_Mat_Inscritas(ByVal list_matinscritas As ArrayList, ByVal clave_materia As String, ByVal proceso As TIPOS_PROCESOS,
                                                               ByVal clave_materia_preinscrita As String, ByVal list_mat_revalidadas_encontrada As ArrayList) As ArrayList
        If list_matinscritas Is Nothing Then Return New ArrayList
        Dim edo As EDO_INSCRIPCION = Edo_Proceso(proceso)
        For i As Integer = 0 To list_matinscritas.Count - 1
            Dim ins As MAT_INSCRITAA = list_matinscritas(i)
            Dim clave As String = ins.RegresaMateriaRevalidada
            If clave = clave_materia OrElse ins.RegresaMateriaPlanEstudio = clave_materia OrElse (clave_materia_preinscrita <> "" AndAlso ins.RegresaMateriaPlanEstudio = clave_materia_preinscrita) Then
                ins.Asigna_Edo_Inscripcion(edo)
                list_matinscritas(i) = ins
            End If
        Next
        Dim edoRev = Edo_Revalidada(edo)
        If list_mat_revalidadas_encontrada IsNot Nothing AndAlso edoRev.HasValue Then
            For i As Integer = 0 To list_mat_revalidadas_encontrada.Count - 1
                Dim rev As MAT_REV_USADAA = list_mat_revalidadas_encontrada(i)
                If rev.Clave = clave_materia OrElse rev.CLaveRevalidada = clave_materia Then
                    rev.Estado(edoRev.Value)
                    list_mat_revalidadas_encontrada(i) = rev
                End If
            Next
        End If
        Return list_matinscritas
    End Function

    ''' <summary>
    ''' Revalidations found take the state of their subject's enrolment (Edo_Revalidada); returns the list.
    ''' </summary>
    Public Function Actualiza_Edo_lMateriasRevalidadasEncontradas_de_MateriasInscritas(ByVal list_mat_revalidadas_encontrada As ArrayList, ByVal list_matinscritas As ArrayList) As ArrayList
        If list_mat_revalidadas_encontrada Is Nothing OrElse list_matinscritas Is Nothing Then Return list_mat_revalidadas_encontrada
        For i As Integer = 0 To list_mat_revalidadas_encontrada.Count - 1
            Dim rev As MAT_REV_USADAA = list_mat_revalidadas_encontrada(i)
            For Each ins As MAT_INSCRITAA In list_matinscritas
                Dim edoRev = Edo_Revalidada(ins.Regresa_Edo_Inscripcion)
                If edoRev.HasValue AndAlso (ins.RegresaMateriaRevalidada = rev.Clave OrElse ins.RegresaMateriaPlanEstudio = rev.CLaveRevalidada) Then
                    rev.Estado(edoRev.Value)
                    list_mat_revalidadas_encontrada(i) = rev
                    Exit For
                End If
            Next
        Next
        Return list_mat_revalidadas_encontrada
    End Function

    ''' <summary>Replaces the caller's council list by copies of the local one (an empty list when there is none).</summary>
    Public Sub Insertar_lInscripcionxConsejoLocal_Insertar_lInscripcionxConsejo(ByRef lInscripcionxConsejo As ArrayList, ByVal lInscripcionxConsejoLocal As ArrayList)
        lInscripcionxConsejo = New ArrayList
        If lInscripcionxConsejoLocal Is Nothing Then Exit Sub
        For Each local As INSCRIPCIONXCONSEJO In lInscripcionxConsejoLocal
            Dim copia As New INSCRIPCIONXCONSEJO
            copia.CreaObjeto(local)
            lInscripcionxConsejo.Add(copia)
        Next
    End Sub

#End Region

End Class
