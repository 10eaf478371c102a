Imports System.IO
Imports System.Reflection
Imports Inscripciones

    ''' <summary>
    ''' 027's own helpers and a stand-in's answer reaching the map. Needs the SMTP stand-in
    ''' (127.0.0.1:2525, messages as .eml in /tmp/escolar-correo).
    ''' </summary>
    Public Class InscripcionesDialogosTests

        <Fact>
        Public Sub ElCorreoDeLaFacultadLlegaAlAlumno()
            ' The subject gets a fresh GUID in "N" form (32 hex digits, no dashes), so the search
            ' over every stored .eml file finds only this run's message and never one left by an
            ' earlier run.
            Dim asunto As String = "Materias PreInscritas Autorizadas " & Guid.NewGuid().ToString("N")
            ' Enviar_Correo_v2 returns True when the message was handed over; the first ArrayList
            ' holds the recipients, and the mail reaches the folder checked below only if an SMTP
            ' server is writing messages there.
            Dim enviado As Boolean = New EnviarCorreo.Enviar("015", "Facultad de Ejemplo").Enviar_Correo_v2(
                New ArrayList From {"alumno@facultad.example"}, asunto, "<li>(1234) Algebra</li>", New ArrayList, New ArrayList, False, "", True)
            Assert.True(enviado)
            ' FirstOrDefault gives Nothing when no stored file contains the subject, so a missing
            ' mail fails the next assertion instead of throwing here.
            Dim eml As String = Directory.GetFiles("/tmp/escolar-correo", "*.eml").Select(Function(f) File.ReadAllText(f)).FirstOrDefault(Function(t) t.Contains(asunto))
            Assert.NotNull(eml)
            Assert.Contains("alumno@facultad.example", eml)
            ' With an empty recipient list the same method must return False, here with Nothing
            ' passed for the two lists that were empty ArrayLists above.
            Assert.False(New EnviarCorreo.Enviar("015", "x").Enviar_Correo_v2(New ArrayList, asunto, "", Nothing, Nothing, False, "", True))
        End Sub

        <Fact>
        Public Sub LaLeyendaMuestraLosEstadosDeLasMaterias()
            Using leyenda As New FAnimated
                ' The legend must list exactly 12 states, one of them the text for pre-enrolled
                ' subjects not yet authorized.
                Assert.Equal(12, leyenda.Estados.Count)
                Assert.Contains("PRE-INSCRITAS SIN AUTORIZAR", leyenda.Estados)
            End Using
        End Sub

        <Fact>
        Public Sub LaVistaPreviaDelCorreoSeEscribeEnLaRutaDeTrabajo()
            Dim ruta As String = MComunes.ObtenerRutaArchivo()
            ' Callers append a bare file name to this folder, as done below, so it must end in the
            ' platform's directory separator.
            Assert.EndsWith(Path.DirectorySeparatorChar.ToString(), ruta)
            Assert.True(MComunes.Inserta_Archivo_Texto("<p>ñ</p>", ruta & "correo.html"))
            Assert.Equal("<p>ñ</p>", File.ReadAllText(ruta & "correo.html"))
            ' A path under folders that do not exist must make Inserta_Archivo_Texto return False
            ' rather than throw.
            Assert.False(MComunes.Inserta_Archivo_Texto("x", ruta & "no/existe/correo.html"))
        End Sub

        <Fact>
        Public Sub LaRevalidacionElegidaLlegaAlMapa()
            ' CargarPanelRevalidacionExcluyente shows FRevalidacionExluyente modally, so the
            ' dialog is answered from a timer that is started before the private method is invoked
            ' by reflection.
            Using mapa As New FMapaCurricular(Conexion, "T27", 2030S, 2028S)
                ' Subject 1001 revalidated twice, by 2001 and by 2002; the dialog keeps only the
                ' one the user ticks.
                Dim revalidadas As New ArrayList From {
                    New Compartida.ForAll.MAT_REV_USADAA("1001", "2001", Compartida.ForAll.EDOMATERIAS.REVALIDADA, 1, 1, False),
                    New Compartida.ForAll.MAT_REV_USADAA("1001", "2002", Compartida.ForAll.EDOMATERIAS.REVALIDADA, 1, 1, False)}
                Dim reloj As New Timer With {.Interval = 100}
                AddHandler reloj.Tick, Sub()
                                           Dim f = Application.OpenForms.OfType(Of AutorizacionesMaterias.FRevalidacionExluyente)().FirstOrDefault()
                                           If f Is Nothing Then Exit Sub
                                           ' Stopping first keeps a later tick from acting on the
                                           ' same dialog again while it closes.
                                           reloj.Stop()
                                           Dim lista = CType(f.Controls.OfType(Of CheckedListBox)().First(), CheckedListBox)
                                           ' Index 1 is the second item, the revalidation by 2002;
                                           ' pressing the form's first button then confirms the
                                           ' choice.
                                           lista.SetItemChecked(1, True)
                                           f.Controls.OfType(Of Button)().First().PerformClick()
                                       End Sub
                reloj.Start()
                ' The argument array is kept so args(0) can be read after Invoke, when it must
                ' hold only the chosen revalidation.
                Dim args As Object() = {revalidadas}
                Dim resultado As Boolean = CBool(GetType(FMapaCurricular).GetMethod("CargarPanelRevalidacionExcluyente", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(mapa, args))
                Assert.True(resultado)
                Dim elegidas = CType(args(0), ArrayList)
                Assert.Equal(1, elegidas.Count)
                Assert.Equal("2002", CType(elegidas(0), Compartida.ForAll.MAT_REV_USADAA).CLaveRevalidada())
            End Using
        End Sub

    End Class
