' Builds the color lookup table that the curricular map form keeps in its col_fondo field, indexed
' first by a career or area code and second by a level from 0 to 11. Carga_Colores_Carreras first
' fills the block from CARRERAS.ARQ through code 12 with white on white, then overwrites single
' cells with specific pairs. Going by the 'Fondo' and 'Letras' notes, the first color in each pair
' is the background and the second is the text. Each color is made by packing red, green and blue
' with RGB and turning that integer back into a Color with ColorTranslator.FromWin32.
Imports System.Data.SqlClient

Partial Public Class FMapaCurricular
    Inherits Form

    ''' <summary>
    ''' Every write goes through Me.col_fondo, the form's field, and never through the col_fondo
    ''' parameter, so the caller's reference only matters if it is that same array. The field must
    ''' already be allocated with a first bound of at least 16 and a second of at least 11, or the
    ''' assignments throw IndexOutOfRangeException. ANCHO_AREAS is used as the red part for codes 7
    ''' and 8, so it must lie between 0 and 255 or RGB throws ArgumentException. Codes 14 and 16
    ''' repeat the literals of codes 6 and 15, so editing one row does not change its twin.
    ''' </summary>
    Private Sub Carga_Colores_Carreras(ByRef col_fondo As COLORxCARRERA(,))
        ' The default pass covers codes from the numeric value of CARRERAS.ARQ up to 12, and CType
        ' turns the literal 12 into the enum so it can serve as the loop bound. Codes 13 through
        ' 16 are filled only by the explicit assignments below. So cells such as (15, 5) through
        ' (15, 11), (16, 5) through (16, 11) and (13, 5) through (13, 10) keep whatever the array
        ' held before this call. Later assignments use plain integers instead of enum members, so
        ' they line up with this loop only through the enum's numeric values.
        For j As CARRERAS = CARRERAS.ARQ To CType(12, CARRERAS)
            ' Twelve levels are covered, from NIVEL_0 to NIVEL_11, matching the 0 to 11 second
            ' index used by the assignments below. Codes 7 through 12 are later given colors only
            ' at levels 0 to 4 and 11. Their levels 5 to 10 therefore keep the white-on-white pair
            ' set here. Codes 1 through 6 get all twelve levels overwritten, so for them this
            ' default is always replaced.
            For i As Compartida.ForAll.NIVELES = NIVELES.NIVEL_0 To NIVELES.NIVEL_11
                ' Each cell gets its own new COLORxCARRERA rather than one shared instance. The
                ' explicit entries below build their colors as RGB(r, g, b) = r + g*256 + b*65536,
                ' the Win32 byte order that FromWin32 expects. For example, RGB(255, 138, 0) = 255
                ' + 35328 = 35583, which FromWin32 turns back into R 255, G 138, B 0. Swapping the
                ' red and blue arguments would give a different color, not the same one.
                Me.col_fondo(j, i) = New COLORxCARRERA(Color.White, Color.White)
            Next
        Next

        'Fondo
        'Letras

        '0=BLANCO_ROJO
        Me.col_fondo(1, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(253, 3, 3)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '1=NARANJA_BLANCO
        Me.col_fondo(1, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 138, 0)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '2=NARANJA_BLANCO
        Me.col_fondo(1, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 138, 0)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '3=NARANJA_BLANCO
        Me.col_fondo(1, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 138, 0)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '4=NARANJA_CREMA
        Me.col_fondo(1, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 138, 0)), ColorTranslator.FromWin32(RGB(250, 201, 143)))

        '5=NARANJA_CREMA
        Me.col_fondo(1, 5) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 138, 0)), ColorTranslator.FromWin32(RGB(250, 201, 143)))

        '6=NARANJA_CREMA
        Me.col_fondo(1, 6) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 138, 0)), ColorTranslator.FromWin32(RGB(250, 201, 143)))

        '7=NEGRO_BLANCO
        Me.col_fondo(1, 7) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 0, 0)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '8=NEGRO_BLANCO
        Me.col_fondo(1, 8) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 0, 0)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '9=NARANJA2_BLANCO
        Me.col_fondo(1, 9) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(254, 167, 64)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '10=NARANJA2_BLANCO
        Me.col_fondo(1, 10) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(254, 167, 64)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '11=NARANJA_CREMA
        Me.col_fondo(1, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 138, 0)), ColorTranslator.FromWin32(RGB(250, 201, 143)))

        '===============================================================================================================
        'ADMON

        '0=AMARILLO_NEGRO
        Me.col_fondo(2, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 254, 0)), ColorTranslator.FromWin32(RGB(0, 0, 0)))

        '1=AMARILLO_NEGRO
        Me.col_fondo(2, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 255, 153)), ColorTranslator.FromWin32(RGB(0, 0, 0)))

        '2=AMARILLO_NEGRO
        Me.col_fondo(2, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 255, 153)), ColorTranslator.FromWin32(RGB(0, 0, 0)))

        '3=AMARILLO_NEGRO
        Me.col_fondo(2, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 255, 153)), ColorTranslator.FromWin32(RGB(0, 0, 0)))

        '4=AMARILLO_AMARILLO
        Me.col_fondo(2, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 0, 0)), ColorTranslator.FromWin32(RGB(255, 255, 0)))

        '5=AMARILLO_AMARILLO
        Me.col_fondo(2, 5) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 0, 0)), ColorTranslator.FromWin32(RGB(255, 255, 0)))

        '6=AMARILLO_AMARILLO
        Me.col_fondo(2, 6) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 0, 0)), ColorTranslator.FromWin32(RGB(255, 255, 0)))

        '7=ARIANJADO_BLANCP
        Me.col_fondo(2, 7) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 204, 0)), ColorTranslator.FromWin32(RGB(0, 0, 0)))

        '8=ARIANJADO_BLANCP
        Me.col_fondo(2, 8) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 204, 0)), ColorTranslator.FromWin32(RGB(0, 0, 0)))

        '9=AMARILLO_NEGRO
        Me.col_fondo(2, 9) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 255, 102)), ColorTranslator.FromWin32(RGB(0, 0, 0)))

        '10=AMARILLO_NEGRO
        Me.col_fondo(2, 10) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 255, 102)), ColorTranslator.FromWin32(RGB(0, 0, 0)))

        '11=ARIANJADO_AMARILLO
        Me.col_fondo(2, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 204, 0)), ColorTranslator.FromWin32(RGB(255, 255, 153)))

        '===============================================================================================================
        'ARC

        '0=ROSADOFUERTE_NEGRO
        Me.col_fondo(3, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(236, 2, 119)), ColorTranslator.FromWin32(RGB(0, 0, 0)))

        '1=ROSADOCLARO_ROSADOCLARO
        Me.col_fondo(3, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 153, 153)), ColorTranslator.FromWin32(RGB(201, 1, 62)))

        '2=ROSADOCLARO_ROSADOCLARO
        Me.col_fondo(3, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 153, 153)), ColorTranslator.FromWin32(RGB(201, 1, 62)))

        '3=ROSADOCLARO_ROSADOCLARO
        Me.col_fondo(3, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 153, 153)), ColorTranslator.FromWin32(RGB(201, 1, 62)))

        '4=CLARITO_BLANCO
        Me.col_fondo(3, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(249, 212, 212)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '5=CLARITO_BLANCO
        Me.col_fondo(3, 5) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(249, 212, 212)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '6=CLARITO_BLANCO
        Me.col_fondo(3, 6) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(249, 212, 212)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '7=FUERTEON_BLANCO
        Me.col_fondo(3, 7) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(236, 2, 119)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '8=FUERTEON_BLANCO
        Me.col_fondo(3, 8) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(236, 2, 119)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '9=SEMIFUERTE_BLANCO
        Me.col_fondo(3, 9) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 153, 153)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '10=SEMIFUERTE_BLANCO
        Me.col_fondo(3, 10) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 153, 153)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '11=ROSADOSEF_ROSADOMENOS
        Me.col_fondo(3, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(236, 2, 119)), ColorTranslator.FromWin32(RGB(249, 212, 212)))

        '===============================================================================================================
        'CPA

        '0=verdeCLakI__negro
        Me.col_fondo(4, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(204, 255, 153)), ColorTranslator.FromWin32(RGB(0, 153, 51)))

        '1=VERdezm_verdeclaki
        Me.col_fondo(4, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 153, 51)), ColorTranslator.FromWin32(RGB(204, 255, 153)))

        '2=VERdezm_verdeclaki
        Me.col_fondo(4, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 153, 51)), ColorTranslator.FromWin32(RGB(204, 255, 153)))

        '3=VeRDEzm_verdeclaki
        Me.col_fondo(4, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 153, 51)), ColorTranslator.FromWin32(RGB(204, 255, 153)))

        '4=negroucla_negro
        Me.col_fondo(4, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 0, 0)), ColorTranslator.FromWin32(RGB(153, 204, 51)))

        '5=negroucla_negro
        Me.col_fondo(4, 5) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 0, 0)), ColorTranslator.FromWin32(RGB(153, 204, 51)))

        '6=negroucla_negro
        Me.col_fondo(4, 6) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 0, 0)), ColorTranslator.FromWin32(RGB(153, 204, 51)))

        '7=NEGROverde_VERdecl
        Me.col_fondo(4, 7) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 0, 0)), ColorTranslator.FromWin32(RGB(204, 255, 153)))

        '8=NEGROverde_VERdecl
        Me.col_fondo(4, 8) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 0, 0)), ColorTranslator.FromWin32(RGB(204, 255, 153)))

        '9=vermenorverdecla
        Me.col_fondo(4, 9) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 153, 51)), ColorTranslator.FromWin32(RGB(177, 241, 139)))

        '10=vermenorverdecla
        Me.col_fondo(4, 10) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 153, 51)), ColorTranslator.FromWin32(RGB(177, 241, 139)))

        '11=VERdezm_V
        Me.col_fondo(4, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 153, 51)), ColorTranslator.FromWin32(RGB(153, 204, 51)))

        '===============================================================================================================
        'CC

        '0=azulFUERTE__azulclaRITO
        Me.col_fondo(5, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(41, 162, 148)), ColorTranslator.FromWin32(RGB(0, 83, 84)))

        '1=azulme_azulclaro
        Me.col_fondo(5, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(108, 192, 191)), ColorTranslator.FromWin32(RGB(0, 130, 144)))

        '2=azulme_azulclaro
        Me.col_fondo(5, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(108, 192, 191)), ColorTranslator.FromWin32(RGB(0, 130, 144)))

        '3=azulme_azulclaro
        Me.col_fondo(5, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(108, 192, 191)), ColorTranslator.FromWin32(RGB(0, 130, 144)))

        '4=AZULM_blanco
        Me.col_fondo(5, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(81, 135, 135)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '5=AZULM_blanco
        Me.col_fondo(5, 5) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(81, 135, 135)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '6=AZULM_blanco
        Me.col_fondo(5, 6) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(81, 135, 135)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '7=AZULoscuro_azulcLARO
        Me.col_fondo(5, 7) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 84, 90)), ColorTranslator.FromWin32(RGB(81, 135, 137)))

        '8=AZULoscuro_azulcLAROOO
        Me.col_fondo(5, 8) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 84, 90)), ColorTranslator.FromWin32(RGB(81, 135, 137)))

        '9=AZULME_AZULCLAR
        Me.col_fondo(5, 9) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 130, 144)), ColorTranslator.FromWin32(RGB(108, 192, 191)))

        '10=AZULME_AZULCLAR
        Me.col_fondo(5, 10) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 130, 144)), ColorTranslator.FromWin32(RGB(108, 192, 191)))

        '11=AZULMEDIO_BLANCO
        Me.col_fondo(5, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 130, 144)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '===============================================================================================================
        'LS

        '0=MOORADooOSACLROO__MOORDOscRO
        Me.col_fondo(6, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(162, 76, 200)), ColorTranslator.FromWin32(RGB(106, 26, 122)))

        '1=MORadoclaro__moradooscuro
        Me.col_fondo(6, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(206, 165, 228)), ColorTranslator.FromWin32(RGB(125, 9, 150)))

        '2=MORadoclaro__moradooscuro
        Me.col_fondo(6, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(206, 165, 228)), ColorTranslator.FromWin32(RGB(125, 9, 150)))

        '3=MORadoclaro__moradooscuro
        Me.col_fondo(6, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(206, 165, 228)), ColorTranslator.FromWin32(RGB(125, 9, 150)))

        '4=MOrado1_blanco
        Me.col_fondo(6, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(106, 26, 122)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '5=MOrado1_blanco
        Me.col_fondo(6, 5) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(106, 26, 122)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '6=MOrado1_blanco
        Me.col_fondo(6, 6) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(106, 26, 122)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '7=MORado2_moRADO1
        Me.col_fondo(6, 7) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(192, 132, 220)), ColorTranslator.FromWin32(RGB(148, 36, 151)))

        '8=MORado2_moRADO11
        Me.col_fondo(6, 8) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(192, 132, 220)), ColorTranslator.FromWin32(RGB(148, 36, 151)))

        '9=MornaO2_moRAdooClaroo
        Me.col_fondo(6, 9) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(148, 36, 151)), ColorTranslator.FromWin32(RGB(206, 165, 228)))

        '10=MornaO2_moRAdooClaroo
        Me.col_fondo(6, 10) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(148, 36, 151)), ColorTranslator.FromWin32(RGB(206, 165, 228)))

        '11=MOrado1_MoradooClaro
        Me.col_fondo(6, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(162, 76, 200)), ColorTranslator.FromWin32(RGB(106, 26, 122)))

        '===============================================================================================================
        'AREAS coordinacion

        '0=café
        Me.col_fondo(7, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(ANCHO_AREAS, 113, 42)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '1=café
        Me.col_fondo(7, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(ANCHO_AREAS, 113, 42)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '2=café
        Me.col_fondo(7, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(ANCHO_AREAS, 113, 42)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '3=café
        Me.col_fondo(7, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(ANCHO_AREAS, 113, 42)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '4=café
        Me.col_fondo(7, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(ANCHO_AREAS, 113, 42)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '11=café
        Me.col_fondo(7, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(ANCHO_AREAS, 113, 42)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '===============================================================================================================
        'AREAS tutorias

        '0=café
        Me.col_fondo(8, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(ANCHO_AREAS, 113, 42)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '1=café
        Me.col_fondo(8, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(ANCHO_AREAS, 113, 42)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '2=café
        Me.col_fondo(8, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(ANCHO_AREAS, 113, 42)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '3=café
        Me.col_fondo(8, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(ANCHO_AREAS, 113, 42)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '4=café
        Me.col_fondo(8, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(ANCHO_AREAS, 113, 42)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '11=café
        Me.col_fondo(8, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(ANCHO_AREAS, 113, 42)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '===============================================================================================================
        'AREAS Administrativas

        '0=NEGROAZULmenor
        Me.col_fondo(9, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(20, 20, 61)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '1=NEGROAZULmenor
        Me.col_fondo(9, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(20, 20, 61)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '2=NEGROAZULmenor
        Me.col_fondo(9, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(20, 20, 61)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '3=NEGROAZULmenor
        Me.col_fondo(9, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(20, 20, 61)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '4=NEGROAZULmenor
        Me.col_fondo(9, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(20, 20, 61)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '11=NEGROAZULmenor
        Me.col_fondo(9, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(20, 20, 61)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '===============================================================================================================
        'Servicio social

        '0=verde azul
        Me.col_fondo(10, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(146, 189, 40)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '1=verde azul
        Me.col_fondo(10, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(146, 189, 40)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '2=verde azul
        Me.col_fondo(10, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(146, 189, 40)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '3=verde azul
        Me.col_fondo(10, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(146, 189, 40)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '4=verde azul
        Me.col_fondo(10, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(146, 189, 40)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '11=verde azul
        Me.col_fondo(10, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(146, 189, 40)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '===============================================================================================================
        'ESPECIAL

        '0=ROJOFF_BLANCO
        Me.col_fondo(11, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 19, 15)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '1=ROJOFF_BLANCO
        Me.col_fondo(11, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 19, 15)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '2=ROJOFF_BLANCO
        Me.col_fondo(11, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 19, 15)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '3=ROJOFF_BLANCO
        Me.col_fondo(11, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 19, 15)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '4=ROJOFF_BLANCO
        Me.col_fondo(11, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 19, 15)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '11=ROJOFF_BLANCO
        Me.col_fondo(11, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(255, 19, 15)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '===============================================================================================================
        'AREAS dESARROLLO

        '0=area de desarrollop
        Me.col_fondo(12, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(227, 184, 48)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '1=area de desarrollop
        Me.col_fondo(12, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(227, 184, 48)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '2=area de desarrollop
        Me.col_fondo(12, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(227, 184, 48)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '3=area de desarrollop
        Me.col_fondo(12, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(227, 184, 48)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '4=area de desarrollop
        Me.col_fondo(12, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(227, 184, 48)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '11=area de desarrollop
        Me.col_fondo(12, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(227, 184, 48)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '===============================================================================================================
        'AREAS adicionales

        '0=VERDE
        Me.col_fondo(13, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(146, 189, 40)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '1=VERDE
        Me.col_fondo(13, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(146, 189, 40)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '2=VERDE
        Me.col_fondo(13, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(146, 189, 40)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '3=VERDE
        Me.col_fondo(13, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(146, 189, 40)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '4=VERDE
        Me.col_fondo(13, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(146, 189, 40)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '11=VERDE
        Me.col_fondo(13, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(146, 189, 40)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '===============================================================================================================
        'Celdas ingles

        'COLOR MOORADoo

        '0=MOORADooOSACLROO__MOORDOscRO
        Me.col_fondo(14, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(162, 76, 200)), ColorTranslator.FromWin32(RGB(106, 26, 122)))

        '1=MORadoclaro__moradooscuro
        Me.col_fondo(14, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(206, 165, 228)), ColorTranslator.FromWin32(RGB(125, 9, 150)))

        '2=MORadoclaro__moradooscuro
        Me.col_fondo(14, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(206, 165, 228)), ColorTranslator.FromWin32(RGB(125, 9, 150)))

        '3=MORadoclaro__moradooscuro
        Me.col_fondo(14, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(206, 165, 228)), ColorTranslator.FromWin32(RGB(125, 9, 150)))

        '4=MOrado1_blanco
        Me.col_fondo(14, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(106, 26, 122)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '5=MOrado1_blanco
        Me.col_fondo(14, 5) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(106, 26, 122)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '6=MOrado1_blanco
        Me.col_fondo(14, 6) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(106, 26, 122)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '7=MORado2_moRADO1
        Me.col_fondo(14, 7) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(192, 132, 220)), ColorTranslator.FromWin32(RGB(148, 36, 151)))

        '8=MORado2_moRADO11
        Me.col_fondo(14, 8) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(192, 132, 220)), ColorTranslator.FromWin32(RGB(148, 36, 151)))

        '9=MornaO2_moRAdooClaroo
        Me.col_fondo(14, 9) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(148, 36, 151)), ColorTranslator.FromWin32(RGB(206, 165, 228)))

        '10=MornaO2_moRAdooClaroo
        Me.col_fondo(14, 10) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(148, 36, 151)), ColorTranslator.FromWin32(RGB(206, 165, 228)))

        '11=MOrado1_MoradooClaro
        Me.col_fondo(14, 11) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(162, 76, 200)), ColorTranslator.FromWin32(RGB(106, 26, 122)))

        '===============================================================================================================
        'Celdas ESTADISTICA

        '0=azUl_bLANCO
        Me.col_fondo(15, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 128, 192)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '1=azUl_bLANCO
        Me.col_fondo(15, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 128, 192)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '2=VERDElo_bLANCO
        Me.col_fondo(15, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 255, 64)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '3=azUl_bLANCO
        Me.col_fondo(15, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 128, 192)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '4=VERDElo_bLANCO
        Me.col_fondo(15, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 255, 64)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '===============================================================================================================
        'Celdas ESTADISTICA PLAN DE 2005 PRIMER PLAN DE ESTUDIOS de la facultad 190 y de la extensión

        '0=azUl_bLANCO
        Me.col_fondo(16, 0) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 128, 192)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '1=azUl_bLANCO
        Me.col_fondo(16, 1) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 128, 192)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '2=VERDElo_bLANCO
        Me.col_fondo(16, 2) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 255, 64)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '3=azUl_bLANCO
        Me.col_fondo(16, 3) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 128, 192)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

        '4=VERDElo_bLANCO
        Me.col_fondo(16, 4) = New COLORxCARRERA(ColorTranslator.FromWin32(RGB(0, 255, 64)), ColorTranslator.FromWin32(RGB(255, 255, 255)))

    End Sub

End Class
