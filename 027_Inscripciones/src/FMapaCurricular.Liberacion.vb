' Declares the private value types the form keeps its area, department, color and course data in,
' and the handler that releases the form's resources once it is disposed. On the Disposed event
' the handler disposes the dataset and SQL connection first. It then drops the arrays and the
' color table and detaches each picture box's image before disposing the box. Last, it passes each
' course list to Libera_Lista, which empties the list and sets the field holding it to Nothing.
Imports Compartida.ForAll
Imports Compartida.ForAll.CModDatosAlumno
Imports Inscripciones.RevalidacionesTemporales

Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Partial Public Class FMapaCurricular
    Inherits System.Windows.Forms.Form

    Private Structure AREASxDEPART
        Friend Area As Short
        Friend Depa() As Short
        Friend matxdptos As Short
        Friend num_col() As Short
        Friend Num_max() As Short
        Friend numcol_iarea As Short
        Friend pos_ini() As Short
        ''' <summary>
        ''' ReDim with upper bound 2 gives Depa, Num_max, pos_ini and num_col three slots each,
        ''' indexed 0 to 2, so one area holds exactly three department codes and index 3 would
        ''' throw. The area enum is stored as its Short value, and every counter starts at zero.
        ''' </summary>
        Friend Sub New(ByVal area As AREAS, ByVal depa0 As Short, ByVal depa1 As Short, ByVal depa2 As Short)
            ReDim Me.Depa(2)
            ReDim Me.Num_max(2)
            ReDim Me.pos_ini(2)
            ReDim Me.num_col(2)
            Me.Area = CShort(area)
            Me.Depa(0) = depa0
            Me.Depa(1) = depa1
            Me.Depa(2) = depa2
            Me.Num_max(0) = 0
            Me.Num_max(1) = 0
            Me.Num_max(2) = 0
            Me.pos_ini(0) = 0
            Me.pos_ini(1) = 0
            Me.pos_ini(2) = 0
            Me.num_col(0) = 0
            Me.num_col(1) = 0
            Me.num_col(2) = 0
            Me.numcol_iarea = 0
            Me.matxdptos = 0
        End Sub
    End Structure
    Private Structure COLORxCARRERA
        Friend col_fondo As Color
        Friend col_letra As Color
        ''' <summary>
        ''' Pairs a background color with a text color.
        ''' </summary>
        Friend Sub New(ByVal f As Color, ByVal l As Color)
            Me.col_fondo = f
            Me.col_letra = l
        End Sub
    End Structure
    Private Structure MAT_REGRESAR
        Friend clave As String
        Friend nombre As String

        ''' <summary>
        ''' Holds a course key together with its name.
        ''' </summary>
        Friend Sub New(ByVal clave1 As String, ByVal nombre1 As String)
            Me.clave = clave1
            Me.nombre = nombre1
        End Sub
    End Structure
    Private Structure POS_AREAS
        Friend area As Short
        Friend color_fondo As Color
        Friend color_letra As Color
        Friend matxareas As Short
        Friend nombre As String
        Friend posx_areas As Integer
        Friend usada As Boolean
        ''' <summary>
        ''' A new entry starts unused, with an empty name and both colors white, until those fields
        ''' are assigned.
        ''' </summary>
        Friend Sub New(ByVal area1 As Short, ByVal posx_areas1 As Integer, ByVal matxareas1 As Short)
            Me.area = area1
            Me.posx_areas = posx_areas1
            Me.matxareas = matxareas1
            Me.usada = False
            Me.nombre = ""
            Me.color_fondo = Color.White
            Me.color_letra = Color.White
        End Sub
    End Structure
#Region " Declaraciones "
    Private WithEvents marcado2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents Timer1 As System.Windows.Forms.Timer
#End Region

    ''' <summary>
    ''' Every resource is tested for Nothing first, so a field that was never assigned is skipped
    ''' rather than raising NullReferenceException.
    ''' </summary>
    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        'Conjunto de datos
        If DS_datosAlumno IsNot Nothing Then
            ' Setting the field to Nothing after Dispose means a second pass through this handler
            ' finds Nothing and skips the dataset.
            DS_datosAlumno.Dispose()
            DS_datosAlumno = Nothing
        End If

        'Conexiones
        If SqlConnection IsNot Nothing Then
            ' The connection field is likewise set to Nothing after Dispose, so a second pass
            ' skips it.
            SqlConnection.Dispose()
            SqlConnection = Nothing
        End If

        'Arreglos
        Me.Array_botones = Nothing
        Me.C_SQL = Nothing

        If Me.C_Materia IsNot Nothing Then
            Me.C_Materia.Dispose()
            Me.C_Materia = Nothing
        End If
        ' Each department slot is reset to DEPART.TALL before the array reference itself is
        ' dropped.
        If Me.arrint_depart IsNot Nothing Then
            For I As Short = 0 To CShort(Me.arrint_depart.Length - 1)
                Me.arrint_depart(I) = DEPART.TALL
            Next
            Me.arrint_depart = Nothing
        End If
        If Me.col_fondo IsNot Nothing Then
            ' The nested loop walks career values from ARQ up to 4 and levels NIVEL_0 through
            ' NIVEL_11, setting each color cell to Nothing. The array must span at least those
            ' bounds, or the indexer throws IndexOutOfRangeException.
            For i_carrera As CARRERAS = CARRERAS.ARQ To CType(4, CARRERAS)
                For i_niveles As NIVELES = NIVELES.NIVEL_0 To NIVELES.NIVEL_11
                    Me.col_fondo(CInt(i_carrera), CInt(i_niveles)) = Nothing
                Next
            Next
            Me.col_fondo = Nothing
        End If

        'PictureBox
        If Me.pb_aprobadas_1a IsNot Nothing Then
            ' Each box's Image is set to Nothing before the box is disposed, so the box no longer
            ' refers to the bitmap. The bitmap object itself is not disposed by this code.
            Me.pb_aprobadas_1a.Image = Nothing
            Me.pb_aprobadas_1a.Dispose()
        End If
        If Me.pb_aprobadas_2a IsNot Nothing Then
            Me.pb_aprobadas_2a.Image = Nothing
            Me.pb_aprobadas_2a.Dispose()
        End If
        If Me.pb_aprobadas_3a IsNot Nothing Then
            Me.pb_aprobadas_3a.Image = Nothing
            Me.pb_aprobadas_3a.Dispose()
        End If
        If Me.pb_comun IsNot Nothing Then
            Me.pb_comun.Image = Nothing
            Me.pb_comun.Dispose()
        End If
        If Me.pb_llevadas_actualmente IsNot Nothing Then
            Me.pb_llevadas_actualmente.Image = Nothing
            Me.pb_llevadas_actualmente.Dispose()
        End If
        If Me.pb_revalidadas IsNot Nothing Then
            Me.pb_revalidadas.Image = Nothing
            Me.pb_revalidadas.Dispose()
        End If
        If Me.pb_optativas IsNot Nothing Then
            Me.pb_optativas.Image = Nothing
            Me.pb_optativas.Dispose()
        End If
        If Me.pb_pre_inscritas IsNot Nothing Then
            Me.pb_pre_inscritas.Image = Nothing
            Me.pb_pre_inscritas.Dispose()
        End If
        If Me.pb_reprobadas_1 IsNot Nothing Then
            Me.pb_reprobadas_1.Image = Nothing
            Me.pb_reprobadas_1.Dispose()
        End If
        If Me.pb_reprobadas_2 IsNot Nothing Then
            Me.pb_reprobadas_2.Image = Nothing
            Me.pb_reprobadas_2.Dispose()
        End If
        If Me.pb_rec_cur2 IsNot Nothing Then
            Me.pb_rec_cur2.Image = Nothing
            Me.pb_rec_cur2.Dispose()
        End If
        If Me.pb_pre_inscritas IsNot Nothing Then
            Me.pb_pre_inscritas.Image = Nothing
            Me.pb_pre_inscritas.Dispose()
        End If
        If Me.pb_pre_inscritas_no IsNot Nothing Then
            Me.pb_pre_inscritas_no.Image = Nothing
            Me.pb_pre_inscritas_no.Dispose()
        End If

        ' Each list is passed by reference, so the field passed in is both emptied and left as
        ' Nothing.
        Me.Libera_Lista(Me.list_mat_opta_oblig)
        Me.Libera_Lista(Me.list_mat_preinscritas)
        Me.Libera_Lista(Me.list_mat_preinscritas_inicial)
        Me.Libera_Lista(Me.list_mat_preinscritasxsesion)
        Me.Libera_Lista(Me.list_materias)
        Me.Libera_Lista(Me.list_matfaltantesynivel)
        Me.Libera_Lista(Me.list_matinscritas)
        Me.Libera_Lista(Me.list_matrequisito)
        Me.Libera_Lista(Me.list_matrevalidadas)
        Me.Libera_Lista(Me.list_matsiguientes)
    End Sub

    ''' <summary>
    ''' Sets each element to Nothing, clears the list, then sets the caller's variable to Nothing,
    ''' which reaches the caller only because the parameter is ByRef. For an empty list the loop
    ''' bounds are 0 To -1, so the loop runs no iterations. A list that is already Nothing is left
    ''' untouched.
    ''' </summary>
    Private Sub Libera_Lista(ByRef lista As ArrayList)
        If lista IsNot Nothing Then
            For I As Integer = 0 To (lista.Count - 1)
                lista(I) = Nothing
            Next
            lista.Clear()
            lista = Nothing
        End If
    End Sub
End Class
