' The items the map keeps in its subject lists (ArrayList). The MAT_* items are value types:
' callers change a copy and put it back at the same index.
Partial Public Class ForAll

    ''' <summary>An enrolled subject (list_matinscritas).</summary>
    Public Structure MAT_INSCRITAA
        ''' <summary>
        ''' As a structure, a MAT_INSCRITAA declared without the constructor starts with every
        ''' String field Nothing, every number 0 and edoInscripcion EN_NINGUNO (0). Only
        ''' edoInscripcion, tipoModalidad and materiaPlan can change after construction; every other
        ''' field keeps the value given to New.
        ''' </summary>
        Private materiaPlan As String
        Private oportunidad As Short
        Private materiaRevalidada As String
        Private tipoModalidad As Integer
        Private nivel As Short
        Private tipoMateriaPre As Short
        Private edoInscripcion As EDO_INSCRIPCION
        Private paquete As String
        Private claveGrupo As String
        Private claveTipoMateria As Short

        ''' <summary>
        ''' Stores each argument exactly as given, with no checks, so a Nothing key or an
        ''' out-of-range Short reaches the getters unchanged.
        ''' </summary>
        Public Sub New(ByVal materiaPlan As String, ByVal oportunidad As Short, ByVal materiaRevalidada As String, ByVal tipoModalidad As Integer,
                       ByVal nivel As Short, ByVal tipoMateriaPre As Short, ByVal edoInscripcion As EDO_INSCRIPCION, ByVal paquete As String,
                       ByVal claveGrupo As String, ByVal claveTipoMateria As Short)
            Me.materiaPlan = materiaPlan
            Me.oportunidad = oportunidad
            Me.materiaRevalidada = materiaRevalidada
            Me.tipoModalidad = tipoModalidad
            Me.nivel = nivel
            Me.tipoMateriaPre = tipoMateriaPre
            Me.edoInscripcion = edoInscripcion
            Me.paquete = paquete
            Me.claveGrupo = claveGrupo
            Me.claveTipoMateria = claveTipoMateria
        End Sub

        ''' <summary>
        ''' Each Regresa getter hands back its field unchanged; the structure derives no value from
        ''' its fields.
        ''' </summary>
        Public Function RegresaMateriaPlanEstudio() As String
            Return materiaPlan
        End Function
        Public Function RegresaMateriaRevalidada() As String
            Return materiaRevalidada
        End Function
        Public Function RegresaTipoModalidad() As Integer
            Return tipoModalidad
        End Function
        Public Function Regresa_Oportunidad() As Short
            Return oportunidad
        End Function
        Public Function Regresa_Nivel() As Short
            Return nivel
        End Function
        Public Function Regresa_TipoMateria_PreInscrita() As Short
            Return tipoMateriaPre
        End Function
        Public Function Regresa_Edo_Inscripcion() As EDO_INSCRIPCION
            Return edoInscripcion
        End Function
        Public Function Regresa_Paquete() As String
            Return paquete
        End Function
        Public Function Regresa_Clave_Grupo() As String
            Return claveGrupo
        End Function
        Public Function Regresa_ClaveTipoMateria() As Short
            Return claveTipoMateria
        End Function
        ''' <summary>
        ''' Changes only the copy this call runs on, so the new state is lost unless that copy is
        ''' written back to its list slot.
        ''' </summary>
        Public Sub Asigna_Edo_Inscripcion(ByVal edo As EDO_INSCRIPCION)
            edoInscripcion = edo
        End Sub
        Public Sub AsignaTipoModalidad(ByVal tipo As Integer)
            tipoModalidad = tipo
        End Sub
        ''' <summary>
        ''' Overwrites the stored plan subject instead of adding to it; the earlier key is not kept
        ''' anywhere.
        ''' </summary>
        Public Sub AgregaMateriaPlanEstudio(ByVal clave As String)
            materiaPlan = clave
        End Sub
    End Structure

    ''' <summary>A pre-enrolled subject (list_mat_preinscritas).</summary>
    Public Structure MAT_PRE_INSCRITAA
        ''' <summary>
        ''' Only clavePlan and autoriz can be rewritten after construction, through the one-argument
        ''' overloads below; the other fields are fixed by New.
        ''' </summary>
        Private claveMat As String
        Private clavePlan As String
        Private modalidad As Integer
        Private autoriz As Short
        Private oportunidad As Short
        Private electiva As Short
        Private areaMat As Short

        Public Sub New(ByVal claveMateria As String, ByVal claveMateriaPlan As String, ByVal modalidad As Integer, ByVal autorizada As Short,
                       ByVal numOportunidad As Short, ByVal electivaLibre As Short, ByVal area As Short)
            Me.claveMat = claveMateria
            Me.clavePlan = claveMateriaPlan
            Me.modalidad = modalidad
            Me.autoriz = autorizada
            Me.oportunidad = numOportunidad
            Me.electiva = electivaLibre
            Me.areaMat = area
        End Sub

        Public ReadOnly Property ClaveMateria() As String
            Get
                Return claveMat
            End Get
        End Property
        ''' <summary>
        ''' ClaveMateriaPlan is a pair of overloads: with no argument it reads the plan key, and
        ''' with one argument the Sub replaces it.
        ''' </summary>
        Public Function ClaveMateriaPlan() As String
            Return clavePlan
        End Function
        Public Sub ClaveMateriaPlan(ByVal clave As String)
            clavePlan = clave
        End Sub
        Public ReadOnly Property ModalidadPreinscripcion() As Integer
            Get
                Return modalidad
            End Get
        End Property
        ''' <summary>
        ''' Autorizada follows the same pattern: the Function reads the stored Short and the
        ''' one-argument Sub overwrites it on this copy.
        ''' </summary>
        Public Function Autorizada() As Short
            Return autoriz
        End Function
        Public Sub Autorizada(ByVal valor As Short)
            autoriz = valor
        End Sub
        Public ReadOnly Property NumOportunidad() As Short
            Get
                Return oportunidad
            End Get
        End Property
        Public ReadOnly Property ElectivaLibre() As Short
            Get
                Return electiva
            End Get
        End Property
        Public ReadOnly Property Area() As Short
            Get
                Return areaMat
            End Get
        End Property
    End Structure

    ''' <summary>A revalidation found for a plan subject (list_mat_revalidadas_encontrada).</summary>
    Public Structure MAT_REV_USADAA
        ''' <summary>
        ''' In MAT_REV_USADAA only edo can change after construction, through the one-argument
        ''' Estado overload; the keys, plan, type and inclusion flag stay as built.
        ''' </summary>
        Private claveMat As String
        Private claveRev As String
        Private edo As EDOMATERIAS
        Private planMat As Short
        Private tipoMat As Short
        Private incluye As Boolean

        Public Sub New(ByVal clave As String, ByVal claveRevalidada As String, ByVal estado As EDOMATERIAS, ByVal plan As Short, ByVal tipoMateria As Short, ByVal incluyente As Boolean)
            Me.claveMat = clave
            Me.claveRev = claveRevalidada
            Me.edo = estado
            Me.planMat = plan
            Me.tipoMat = tipoMateria
            Me.incluye = incluyente
        End Sub

        Public Function Clave() As String
            Return claveMat
        End Function
        Public Function CLaveRevalidada() As String
            Return claveRev
        End Function
        Public Function Estado() As EDOMATERIAS
            Return edo
        End Function
        ''' <summary>
        ''' Writes the state into this copy only; an item taken out of an ArrayList keeps its old
        ''' state until the changed copy replaces it.
        ''' </summary>
        Public Sub Estado(ByVal valor As EDOMATERIAS)
            edo = valor
        End Sub
        Public Function Plan() As Short
            Return planMat
        End Function
        Public Function TipoMateria() As Short
            Return tipoMat
        End Function
        Public Function incluyente() As Boolean
            Return incluye
        End Function
    End Structure

    ''' <summary>A revalidation of the plan (list_matrevalidadas): subject taken → subject it revalidates.</summary>
    Public Structure MAT_REVALIDADAA
        ''' <summary>
        ''' MAT_REVALIDADAA exposes only read-only properties, so changing any field means building
        ''' a new value with New and storing it in place of the old one.
        ''' </summary>
        Private llevada As String
        Private revalidada As String
        Private planMat As Short
        Private tipoMat As Short
        Private incluye As Boolean

        Public Sub New(ByVal materiaLlevada As String, ByVal materiaRevalidada As String, ByVal plan As Short, ByVal tipoMateria As Short, ByVal incluyente As Boolean)
            Me.llevada = materiaLlevada
            Me.revalidada = materiaRevalidada
            Me.planMat = plan
            Me.tipoMat = tipoMateria
            Me.incluye = incluyente
        End Sub

        Public ReadOnly Property MateriaLlevada() As String
            Get
                Return llevada
            End Get
        End Property
        Public ReadOnly Property MateriaRevalidada() As String
            Get
                Return revalidada
            End Get
        End Property
        Public ReadOnly Property Plan() As Short
            Get
                Return planMat
            End Get
        End Property
        Public ReadOnly Property TipoMateria() As Short
            Get
                Return tipoMat
            End Get
        End Property
        Public ReadOnly Property Incluyente() As Boolean
            Get
                Return incluye
            End Get
        End Property
    End Structure

    ''' <summary>An elective subject that a career draws under another department.</summary>
    Public Structure ELECTIVASXDPTO
        ''' <summary>
        ''' No constructor and public fields: a new ELECTIVASXDPTO has both keys Nothing and
        ''' department 0 until the caller assigns them.
        ''' </summary>
        Public clave_carrera As String
        Public clave_materia As String
        Public clave_departamento As Short
    End Structure

    ''' <summary>
    ''' A subject the student may take only by the technical council's authorization (third time,
    ''' last level, optional credits): id_inscripcionxConsejoTecnico, condition type and subjects.
    ''' </summary>
    Public Class INSCRIPCIONXCONSEJO
        ''' <summary>
        ''' Unlike the structures above, this is a class, so every holder of a reference sees the
        ''' same fields. The String fields start as "" rather than Nothing, and the subject list
        ''' starts empty.
        ''' </summary>
        Private mensaje As String = ""
        Private id As Long
        Private tipo As TIPOSCONDICION
        Private nivel As Short
        Private claveMateria As String = ""
        Private claveUnica As String = ""
        Private recurseMateria As String = ""
        Private lMateriasCondicionales As New ArrayList
        ''' <summary>True once the authorization was used (mail sent / applied).</summary>
        Public PUsado As Boolean

        ''' <summary>
        ''' Leaves id 0, tipo NINGUNA (0), nivel 0, PUsado False and an empty subject list; this is
        ''' the object CreaObjeto can later fill from another one.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Delegates to the full constructor with nivel 0 and an empty recurseMateria, so
        ''' Regresa_claveMateriaRev on such an object returns claveMateria.
        ''' </summary>
        Public Sub New(ByVal mensaje As String, ByVal id As Long, ByVal tipo As TIPOSCONDICION, ByVal claveMateria As String, ByVal claveUnica As String)
            Me.New(mensaje, id, tipo, 0, claveMateria, claveUnica, "")
        End Sub

        Public Sub New(ByVal mensaje As String, ByVal id As Long, ByVal tipo As TIPOSCONDICION, ByVal nivel As Short,
                       ByVal claveMateria As String, ByVal claveUnica As String, ByVal recurseMateria As String)
            Me.mensaje = mensaje
            Me.id = id
            Me.tipo = tipo
            Me.nivel = nivel
            Me.claveMateria = claveMateria
            Me.claveUnica = claveUnica
            Me.recurseMateria = recurseMateria
            ' Both full constructors seed the list with the subject key as its first element, so
            ' it has one entry even when claveMateria is Nothing. The parameterless New leaves it
            ' with none.
            lMateriasCondicionales.Add(claveMateria)
        End Sub

        ''' <summary>Copies every field of otro into this object (a new list of subjects).</summary>
        Public Sub CreaObjeto(ByVal otro As INSCRIPCIONXCONSEJO)
            mensaje = otro.mensaje
            id = otro.id
            tipo = otro.tipo
            nivel = otro.nivel
            claveMateria = otro.claveMateria
            claveUnica = otro.claveUnica
            recurseMateria = otro.recurseMateria
            lMateriasCondicionales = New ArrayList(otro.lMateriasCondicionales)
            PUsado = otro.PUsado
        End Sub

        Public Function RegresaClaveMateria() As String
            Return claveMateria
        End Function
        ''' <summary>The subject to recourse when there is one, else the subject itself.</summary>
        Public Function Regresa_claveMateriaRev() As String
            ' Example: claveMateria "A1" with recurseMateria "B2" returns "B2"; with
            ' recurseMateria "" or Nothing it returns "A1".
            Return If(String.IsNullOrEmpty(recurseMateria), claveMateria, recurseMateria)
        End Function
        Public Function RegresaTipoCondicion() As TIPOSCONDICION
            Return tipo
        End Function
        ''' <summary>
        ''' Returns the object's own list rather than a copy, so an Add or Remove by the caller
        ''' changes this object's conditional subjects directly.
        ''' </summary>
        Public Function Regresa_lMateriasCondicionales() As ArrayList
            Return lMateriasCondicionales
        End Function
        Public Function RegresaId() As Long
            Return id
        End Function
    End Class

End Class
