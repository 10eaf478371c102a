' Declares the nested value types and enumerations that the FMapaCurricular form uses. The
' structures hold department column positions and colors, an indexed list of schedule buttons, a
' subject's colors, credit counters, subject counts per department and authorization requests. The
' enumerations give names to numeric codes for study programs, authorization states, outcomes,
' months and areas. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports Crom.Controls
Imports Inscripciones.Compartida.ForAll
Imports Inscripciones.Calcular_Ciclo_Periodo
Imports Inscripciones.Inserta_Kardex_Directo
Imports Inscripciones.AutorizacionesMaterias
Imports Inscripciones.MateriasInscribir
Imports Inscripciones.Calcular_No_Oportunidad
Imports Inscripciones.Ajustar_Nivel
Imports Inscripciones.Generar_Nivel_Actual
Imports Inscripciones.Calcular_NivelPlanEstudios

Partial Public Class FMapaCurricular
    Inherits System.Windows.Forms.Form

#Region "Estructuras"
    Private Structure POS_DPTOS
        Friend clave_area As Short
        Friend color_fondo As System.Drawing.Color
        Friend color_letra As System.Drawing.Color
        Friend dpto As Short
        Friend matxdptos As Short
        Friend nombre As String
        Friend posx_dptos As Integer
        Friend usada As Boolean

        ''' <summary>
        ''' The constructor starts with usada False, an empty name, white background and white font
        ''' color, and clave_area 0.
        ''' </summary>
        Friend Sub New(ByVal dpto1 As Short, ByVal posx_dptos1 As Integer, ByVal matxdptos1 As Short)
            dpto = dpto1
            posx_dptos = posx_dptos1
            matxdptos = matxdptos1
            usada = False
            nombre = ""
            color_fondo = System.Drawing.Color.White
            color_letra = System.Drawing.Color.White
            clave_area = 0
        End Sub
    End Structure

    Private Structure BOTONESXHORARIO
        Friend arr_horarios As ControlArray

        ''' <summary>
        ''' The indice argument isn't read. A Structure's default value leaves arr_horarios as
        ''' Nothing, so this constructor has to run before Insertar or any indexed method is called.
        ''' </summary>
        Friend Sub New(ByVal indice As Short)
            arr_horarios = New ControlArray("Buttons")
        End Sub

        ''' <summary>
        ''' Each indexed method casts the stored control to Button, so indice must refer to a button
        ''' that was already inserted.
        ''' </summary>
        Friend Sub AsignaColor(ByVal indice As Short, ByVal color As System.Drawing.Color)
            CType(arr_horarios(indice), System.Windows.Forms.Button).BackColor = color
        End Sub

        Friend Sub Insertar(ByVal boton As System.Windows.Forms.Button)
            arr_horarios.Add(boton)
        End Sub

        ''' <summary>
        ''' InsertaValor and RegresaValor store the value in the button's Text, so the shown label
        ''' and the stored value are the same string.
        ''' </summary>
        Friend Sub InsertaValor(ByVal indice As Short, ByVal valor As String)
            CType(arr_horarios(indice), System.Windows.Forms.Button).Text = valor
        End Sub

        Friend Function RegresaValor(ByVal indice As Short) As String
            Return CType(arr_horarios(indice), System.Windows.Forms.Button).Text
        End Function
    End Structure

    Private Structure COLORxMATERIA
        Friend clave_materia As String
        Friend col_fondo As System.Drawing.Color
        Friend col_letra As System.Drawing.Color

        Friend Sub New(ByVal f As System.Drawing.Color, ByVal l As System.Drawing.Color, ByVal clave As String)
            col_fondo = f
            col_letra = l
            clave_materia = clave
        End Sub
    End Structure

    Public Structure CREDITOS
        Friend creditos_materia_servicio_social As Short
        Friend creditos_ob_actuales As Short
        Friend creditos_ob_necesarios As Short
        Friend creditos_op_actuales As Short
        Friend creditos_op_necesarios As Short
        Friend creditos_pre_insc_ob As Short
        Friend creditos_pre_insc_op As Short
        Friend creditos_ultim_nvel As Short
        Friend numero_preinscritas As Short

        ''' <summary>
        ''' VB structures can't declare a parameterless constructor, so this one takes a Boolean and
        ''' ignores it. It sets the current and required credit counts and the last-level credits to
        ''' -1, and the pre-enrollment counters to 0. A plain Default CREDITOS leaves every field at
        ''' 0 instead.
        ''' </summary>
        Public Sub New(ByVal a As Boolean)
            creditos_op_necesarios = -1
            creditos_ob_necesarios = -1
            creditos_op_actuales = -1
            creditos_ob_actuales = -1
            creditos_ultim_nvel = -1
            creditos_pre_insc_ob = 0
            creditos_pre_insc_op = 0
            numero_preinscritas = 0
            creditos_materia_servicio_social = 0
        End Sub
    End Structure

    Public Structure NUM_MATXDEP
        Friend departamento As Short
        Friend num_col As Short
        Friend numero As Short

        Friend Sub New(ByVal dpto As Short, ByVal num As Short, ByVal num_col1 As Short)
            departamento = dpto
            numero = num
            num_col = num_col1
        End Sub
    End Structure

    Public Structure SOLICITUDES_AUTORIZACIONES
        Public claveMateria As String
        Public claveMateriaSolicitud As String
        ''' <summary>
        ''' claveGrupo is typed Object while the constructor takes a String, so values set through
        ''' the constructor are strings but the field accepts any type.
        ''' </summary>
        Public claveGrupo As Object

        Public Sub New(ByVal claveMateria As String, ByVal claveMateriaSolicitud As String, ByVal claveGrupo As String)
            Me.claveMateria = claveMateria
            Me.claveMateriaSolicitud = claveMateriaSolicitud
            Me.claveGrupo = claveGrupo
        End Sub
    End Structure
#End Region

#Region "Enumeraciones"
    ''' <summary>
    ''' ARQ starts at 1 and each later member adds one. So GRA = 2, IND = 3, and M_RAC = 21; 0 has
    ''' no name.
    ''' </summary>
    Private Enum CARRERAS
        ARQ = 1
        GRA
        IND
        EDI
        DUR
        DRB
        M_ACGP
        E_AVGP
        M_HAM
        M_GDP
        M_ARQ
        M_DG
        E_DM
        ESTO
        MCH
        MCHAC
        E_DIG
        M_AV
        M_GD
        M_EQ
        M_RAC
    End Enum

    ''' <summary>
    ''' The values are RECHAZADA = 0, ACEPTADA = 1 and PENDIENTE = 2.
    ''' </summary>
    Private Enum ESTATUS_AUTORIZACION
        RECHAZADA = 0
        ACEPTADA
        PENDIENTE
    End Enum

    Public Enum FUNC_AUT
        SALIR = 0
        CONTINUAR
        GOTO_ACTUALIZA
    End Enum

    Public Enum AUTORIZARXENVIO_CORREO
        ''' <summary>
        ''' Error is a VB keyword, so it must be bracketed. The values run from 0 to 3.
        ''' </summary>
        [ERROR] = 0
        NADA
        TODO
        SIN_AUTORIZACIONES
    End Enum

    ''' <summary>
    '''  Este tópico define la enumeración de los meses del ciclo actual.
    ''' </summary>
    Public Enum MESES_CICLO_ACTUAL
#Region "Valores de los meses del ciclo actual."
        ''' <summary>
        ''' The values equal calendar month numbers, so they can be compared directly with
        ''' Date.Month.
        ''' </summary>
        ENERO = 1
        AGOSTO = 8
#End Region
    End Enum

    ''' <summary>
    '''  Este tópico define la enumeración de los meses del ciclo más 1.
    ''' </summary>
    Public Enum MESES_CICLO_MAS_1
#Region "Valores de los meses del ciclo más 1."
        MAYO = 5
        JUNIO = 6
        JULIO = 7
        DIC = 12
#End Region
    End Enum

    ''' <summary>
    ''' No member is 0, so the enum's default value matches none of these cases, not even NADA.
    ''' </summary>
    Public Enum CASOS_IDELECTIVA
        NADA = -1
        ACT_REVTMP_ACT_PRE = 1
        ELI_REVTMP_ACT_PRE = 2
        ELI_PRE_INS_REVTMP_PRE = 3
        ACT_PRE = 4
    End Enum

    ''' <summary>
    ''' The values run from TALL = 0 to SEM = 10, which fits zero-based array indexing.
    ''' </summary>
    Public Enum INDICE_AREAS
        TALL = 0
        HUM
        EST
        TEC
        DUI
        SS
        PEN
        INO
        GEST
        ART
        SEM
    End Enum

    Public Enum CASO_ESPECIAL
        SALIR = 0
        SEGUIR = 1
    End Enum

    ''' <summary>
    ''' The values start at 1, so a default of 0 is not a named state.
    ''' </summary>
    Public Enum EDO_SALIDA
        SIN_DATOS = 1 ' No se encontraron datos.
        NO_HAY_DATOS = 2 ' El alumno no esta registrado.
        SIN_PAGO = 3 ' No se ha pagado.
    End Enum

    ''' <summary>
    ''' With MUESTRO_ERROR = -1, INCORRECTO = 0 and CORRECTO = 1, an unassigned variable reads as
    ''' INCORRECTO.
    ''' </summary>
    Public Enum EDO_MSG_ERROR
        MUESTRO_ERROR = -1
        INCORRECTO
        CORRECTO
    End Enum

    ''' <summary>
    ''' The numbering differs from INDICE_AREAS: TEC is 1 here but 3 there, and HUM is 2 here but 1
    ''' there. Converting between the two enums by number doesn't keep the area.
    ''' </summary>
    Public Enum AREAS_LIC
        TAL
        TEC
        HUM
        EST
        DUI
        SS
    End Enum

    ''' <summary>
    ''' POS = 6 makes PEN..SEM equal 7..11, one above their INDICE_AREAS values (6..10). The numbers
    ''' 1–5 used by AREAS_LIC are skipped.
    ''' </summary>
    Public Enum AREAS_POS
        TAL = 0
        POS = 6
        PEN
        INO
        GES
        ART
        SEM
    End Enum

#End Region

End Class
