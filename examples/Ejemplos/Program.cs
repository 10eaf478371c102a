/*
 * Runs one library chosen by the first command-line argument, a part number such as "013", and
 * passes it the remaining arguments. Each case either prints the library's result to the console
 * or runs one of its forms or dialogs. Cadena reads the connection string for the cases that use
 * the database. Arg fills in defaults for trailing optional arguments, while required positions
 * are indexed directly, so leaving one out throws IndexOutOfRangeException. Main returns 0 after
 * any known part and 2 for an unknown one.
 */
using System;
using System.Linq;
using System.Windows.Forms;

namespace Ejemplos
{
    // One case per library that no part of the code base calls yet: it creates the part's real
    // class with the arguments given and shows or prints what it returns.
    static class Program
    {
        /// <summary>
        /// Windows Forms needs a single-threaded apartment for its dialogs and hosted controls, and
        /// several cases open them.
        /// </summary>
        [STAThread]
        static int Main(string[] args)
        {
            // This must run before any control is created, which is why it comes before the
            // switch.
            Application.EnableVisualStyles();
            // With no arguments, parte is "", which matches no case, so it falls to the default
            // branch.
            string parte = args.Length > 0 ? args[0] : "";
            // Positions shift by one, so for "013 8 10 135 …" a[0] is "8".
            string[] a = args.Skip(1).ToArray();
            switch (parte)
            {
                case "023":
                    Console.WriteLine(new Belbedex.ExistingDataDialog().Cargar_Dialogo());
                    break;
                case "033":
                    // Every text has a default, so "Ejemplos 033" runs with no further arguments.
                    Console.WriteLine(new Mensajes.FMsg1(System.Drawing.Color.LightYellow, Arg(a, 0, "AVISO"), Arg(a, 1, "¿Desea continuar?"), Arg(a, 2, ""), Arg(a, 3, "")).Resultado_Msg1());
                    break;
                case "039":
                    // With three arguments the simplifier runs without a window, and its three
                    // results are printed separated by "--" lines. With fewer arguments the
                    // interactive form opens instead.
                    if (a.Length >= 3)
                    {
                        var s = new CompactaHorario.Simplifica(a[0], a[1], a[2]);
                        Console.WriteLine(s.DIAS + "\n--\n" + s.HORAS + "\n--\n" + s.SALONES);
                    }
                    else
                        Application.Run(new CompactaHorario.FormCompactaHorario());
                    break;
                case "002":   // clave_unica generacion ciclo periodo plan carrera [facultad] [usuario]
                    // a[0] to a[5] are required, and short.Parse throws FormatException on
                    // non-numeric generacion or plan. a[6] and a[7] default to "" and "EJEMPLO".
                    Console.WriteLine(new Inscribir_Curso_Basico.FInscribir(a[0], short.Parse(a[1]), a[2], a[3], short.Parse(a[4]), Cadena(), a[5], Arg(a, 6, ""), Arg(a, 7, "EJEMPLO")).Inscribir_Curso_Basico());
                    break;
                case "011":   // clave_unica [carrera]
                    Application.Run(new MuestraInfoTitulacion.FormMuestraInforTitulacion(Cadena(), a[0], Arg(a, 1, "")));
                    break;
                case "013":   // hora_inicio hora_final dias clave_unica ciclo periodo plan carrera generacion
                    // The 1, the two "" values and false are fixed here; only the nine positional
                    // arguments vary. An empty result means no overlap was found.
                    string empalme = new Verifica_Empalmes.CVerificaEmpalmes(Cadena()).Verifica_Empalme(a[0], a[1], a[2], a[3], a[4], a[5], 1, short.Parse(a[6]), a[7], short.Parse(a[8]), "", "", false);
                    Console.WriteLine(empalme == "" ? "sin empalme" : "empalma con: " + empalme);
                    break;
                case "007":   // carpeta_de_dlls url_de_actualizaciones
                    Application.Run(new ActualizadorDLLS.FormActualizaciones(a[0], a[1]));
                    break;
                case "035":   // [nombre_hoja]: the workbook goes to $EXCEL_STANDIN_DIR (else My Documents)
                    // Both using blocks dispose the grid and the exporter even if the export
                    // throws.
                    using (var dgv = new DataGridView { AllowUserToAddRows = false })
                    using (var excel = new CExcel.FExcel2())
                    {
                        // AllowUserToAddRows is false, so the grid has no trailing blank row and
                        // exactly the three rows below are exported.
                        dgv.Columns.Add("clave", "Clave");
                        dgv.Columns.Add("nombre", "Nombre");
                        dgv.Rows.Add(217, "ANA PEREZ");
                        dgv.Rows.Add(305, "LUIS GOMEZ");
                        dgv.Rows.Add(412, "EVA RUIZ");
                        excel.ExportarDatosExcel(dgv, 1, Arg(a, 0, "Alumnos"));
                    }
                    break;
                case "003":   // clave_grado carrera ciclo periodo plan_alumno: level per plan edition by fixed dates (Iniciar), then by the period's dates (Iniciar2)
                {
                    // lectivo is passed by ref to both calls, so Iniciar2 receives whatever value
                    // Iniciar left in it. a[0][0] takes the first character of clave_grado and
                    // throws if that argument is empty.
                    var calculo = new Calcular_NivelPlanEstudios.calcular();
                    char lectivo = ' ';
                    // The query returns the same edition columns that CAjustarNivel reads
                    // (clave_plan_estudios, and orden_niveles as "start-end"), filtered by carrera
                    // a[1] through a parameter.
                    var planes = (System.Data.DataTable)new SqlHelper.ConsultorSQL(Cadena()).Ejecutar("SELECT clave_plan_estudios, orden_niveles FROM PlanesEstudios WHERE clave_carrera = @carrera",
                        false, SqlHelper.Enumeradores.TipoResultado.DataTable, new System.Collections.Generic.Dictionary<string, object> { { "@carrera", a[1] } });
                    // The array initializer runs both calculations before anything is printed, so
                    // the Iniciar list is printed first and the Iniciar2 list second.
                    foreach (var lista in new[] { calculo.Iniciar(Cadena(), a[0][0], false, a[1], a[2], a[3], ref lectivo, short.Parse(a[4])),
                                                  calculo.Iniciar2(Cadena(), a[0][0], false, a[1], a[2], a[3], ref lectivo, short.Parse(a[4]), null, planes) })
                        foreach (Calcular_NivelPlanEstudios.calcular.Struct_Planes p in lista)
                            Console.WriteLine($"{p.carrera} plan {p.plan}: nivel {p.nivel}, final {p.es_nivel_final}, último plan {p.ultimo_plan}, niveles {p.rango_niveles.X}-{p.rango_niveles.Y}");
                    break;
                }
                case "034":   // clave_unica carrera plan generacion area ciclo periodo
                {
                    var niveles = new Generar_Nivel_Actual.NivelesFacade(Cadena(), "");
                    // Only Ciclo and Periodo are set; DetalleMeses keeps its "" default because no
                    // CiclosEscolares row is read.
                    var ciclo = new Calcular_Ciclo_Periodo.CicloEscolar { Ciclo = a[5], Periodo = a[6] };
                    // clave_unica is parsed as long, while plan, generacion and area are parsed as
                    // short, so an area larger than 32767 throws OverflowException.
                    long clave = long.Parse(a[0]);
                    short plan = short.Parse(a[2]), generacion = short.Parse(a[3]), area = short.Parse(a[4]);
                    // The five calls run left to right in the order they appear in the
                    // interpolated strings.
                    Console.WriteLine($"inicial {niveles.GetNivelInicial(a[1], plan)}, final {niveles.GetNivelFinal(a[1], plan)}, actual {niveles.GetNivelActual(clave, a[1], plan, generacion, area, ciclo)}, " +
                                      $"a llevar {niveles.GetNivelLlevar(clave, a[1], plan, generacion, area, ciclo)}, generación {niveles.GetNivelGeneracion(a[1], plan, area, generacion, ciclo)}");
                    break;
                }
                case "016":   // para [copia] [asunto] [cuerpo_html]: Database Mail; lands in the SMTP stand-in's folder
                {
                    var correo = new EnviarCorreosPorSQLServer.EnviarCorreoSQL(Cadena(), false);
                    // If the send fails, the library's ERROR text is printed instead of "enviado".
                    Console.WriteLine(correo.enviarCorreo(a[0], Arg(a, 1, ""), Arg(a, 2, "Prueba"), Arg(a, 3, "<p>Hola</p>")) ? "enviado" : correo.ERROR);
                    break;
                }
                case "028":   // para1 para2 [asunto] [contenido_html] [ruta/] [archivo1*archivo2]: through the SMTP server of 028's settings
                    // The result only selects between "enviado" and "no enviado"; no error text is
                    // shown.
                    Console.WriteLine(new EnviarArchivosAdjuntos.Enviar().Envia_Correo(a[0], a[1], Arg(a, 2, "Prueba"), Arg(a, 3, "<p>Hola</p>"), Arg(a, 4, ""), Arg(a, 5, ""), false) ? "enviado" : "no enviado");
                    break;
                case "010":   // usuarios|grupos|procedimiento: Load asks for the database to grant on (127.0.0.1,1433 / escolar)
                    // Any first argument other than "grupos" or "procedimiento", including none,
                    // opens the users form. The cast to Form gives the nested conditional a common
                    // type.
                    Application.Run(Arg(a, 0, "usuarios") == "grupos" ? new Administracion_DLLS.FGeneraCodigoxGrupos(Cadena())
                        : Arg(a, 0, "usuarios") == "procedimiento" ? new Administracion_DLLS.FGeneraCodigoxProcedimiento(Cadena())
                        : (Form)new Administracion_DLLS.FGeneraCodigoxUsuarios(Cadena()));
                    break;
                case "005":   // shows the .DBF dialog; choosing NAME.DBF shows the read's error: Mono has no OLE DB (nor the VFP provider)
                {
                    var importacion = new Importacion_Archivo_Aspirantes.FormImportacion();
                    try
                    {
                        System.Data.DataTable aspirantes = importacion.Busca_Y_Obtener_Tabla_Aspirantes();
                        // CANCELADO is checked first, so a cancelled dialog prints "CANCELADO"
                        // even when the table is null.
                        Console.WriteLine(importacion.CANCELADO ? "CANCELADO" : aspirantes == null ? "sin aspirantes" : aspirantes.Rows.Count + " aspirantes");
                    }
                    catch (NotImplementedException e) { Console.WriteLine("no se pudo leer el archivo: " + e.Message + " (CANCELADO=" + importacion.CANCELADO + ")"); }
                    break;
                }
                case "018":   // the fingerprint controls' events, raised through their multicasters as the reader would (no ActiveX on Mono)
                {
                    var muestra = new AxDPSDKOPSLib.AxFPGetSampleX();
                    var verifica = new AxDPSDKOPSLib.AxFPVerifyTemplateX();
                    // The handlers are attached before the multicasters raise the events, so each
                    // raised event prints one line.
                    muestra.DevConnected += (s, e) => Console.WriteLine("AxFPGetSampleX: lector conectado");
                    muestra.Done += (s, e) => Console.WriteLine("AxFPGetSampleX: muestra de " + ((byte[])e.pSample).Length + " bytes");
                    verifica.Error += (s, e) => Console.WriteLine("AxFPVerifyTemplateX: error " + e.errcode);
                    verifica.Done += (s, e) => Console.WriteLine("AxFPVerifyTemplateX: verificada = " + e.verifyOk);
                    new AxDPSDKOPSLib.AxFPGetSampleXEventMulticaster(muestra).DevConnected();
                    // The three-byte sample array makes the Done handler print "muestra de 3
                    // bytes".
                    new AxDPSDKOPSLib.AxFPGetSampleXEventMulticaster(muestra).Done(new byte[] { 1, 2, 3 });
                    // Done takes this array by ref, so it has to be a variable; an empty int array
                    // is enough.
                    Array info = new int[0];
                    new AxDPSDKOPSLib.AxFPVerifyTemplateXEventMulticaster(verifica).Error(DPSDKOPSLib.AIErrors.Er_NoDevice);
                    new AxDPSDKOPSLib.AxFPVerifyTemplateXEventMulticaster(verifica).Done(true, ref info, DPSDKOPSLib.AISecureModeMask.SecureMode_None);
                    // Run is called on a control that has no live ActiveX instance, so the
                    // expected exception is caught and its message printed.
                    try { verifica.Run(); } catch (AxHost.InvalidActiveXStateException e) { Console.WriteLine("Run sin control ActiveX: " + e.Message); }
                    break;
                }
                case "019":   // [clave_unica ciclo periodo carrera plan]: ListaAprobadas's parameters as the report engine stand-in holds them
                {
                    var lista = (Install_SIAE.ListaAprobadas)new Install_SIAE.CachedListaAprobadas().CreateReport();
                    // Each value falls back to its default separately, so giving only clave_unica
                    // keeps the other four.
                    string[] valores = { Arg(a, 0, "116821"), Arg(a, 1, "2011-2012"), Arg(a, 2, "S1"), Arg(a, 3, "004"), Arg(a, 4, "1998") };
                    lista.Parameter_clave_unica.CurrentValues.AddValue(valores[0]);
                    lista.Parameter_clave_ciclo_escolar.CurrentValues.AddValue(valores[1]);
                    lista.Parameter_periodo.CurrentValues.AddValue(valores[2]);
                    lista.Parameter_clave_carrera.CurrentValues.AddValue(valores[3]);
                    lista.Parameter_clave_plan_estudios.CurrentValues.AddValue(valores[4]);
                    Console.WriteLine(lista.FullResourceName);
                    // ParameterFields is read by position 0 to 4, and CurrentValues[0] is cast to
                    // a discrete value. Each field therefore needs the single value added above.
                    for (int i = 0; i < valores.Length; i++)
                        Console.WriteLine("  parámetro " + i + " = " + ((CrystalDecisions.Shared.ParameterDiscreteValue)lista.DataDefinition.ParameterFields[i].CurrentValues[0]).Value);
                    Console.WriteLine(new Install_SIAE.Impresion_ActasFinales().FullResourceName + ", " + new Install_SIAE.Constancia_ServicioSocial().FullResourceName);
                    break;
                }
                case "024":   // salida.pdf [clave_unica] [nombre] [materia=calificación ...]: the report card as a PDF
                {
                    var boleta = new BoletaCalificaciones.Rendering.BoletaCalificacionesDocumento { ClaveUnica = Arg(a, 1, "116821"), NombreAlumno = Arg(a, 2, "Ana López Ruiz"), CicloPeriodo = "2011-2012 S1" };
                    boleta.Columnas.Add(new BoletaCalificaciones.Rendering.BoletaColumna { Campo = "materia", Encabezado = "MATERIA", AnchoCm = 10, EsFlexible = true });
                    boleta.Columnas.Add(new BoletaCalificaciones.Rendering.BoletaColumna { Campo = "final", Encabezado = "FINAL", AnchoCm = 2 });
                    // Arguments from the fourth on are materia=calificación pairs; with three or
                    // fewer, the two built-in pairs are used. "Química=7" becomes "Química" and
                    // "7". A pair with no '=' puts the same text in both cells.
                    foreach (string m in a.Length > 3 ? a.Skip(3) : new[] { "Cálculo Diferencial=9.5", "Física I=8.5" })
                    {
                        var renglon = new BoletaCalificaciones.Rendering.BoletaRenglon();
                        renglon.Celdas.Add(new BoletaCalificaciones.Rendering.BoletaCelda { Texto = m.Split('=')[0] });
                        renglon.Celdas.Add(new BoletaCalificaciones.Rendering.BoletaCelda { Texto = m.Split('=').Last() });
                        boleta.Renglones.Add(renglon);
                    }
                    // A relative name is resolved against the current directory, and an existing
                    // file is overwritten.
                    System.IO.File.WriteAllBytes(Arg(a, 0, "boleta.pdf"), BoletaCalificaciones.Rendering.BoletaCalificacionesPdfRenderer.Render(boleta));
                    Console.WriteLine(System.IO.Path.GetFullPath(Arg(a, 0, "boleta.pdf")));
                    break;
                }
                case "037":   // clave_unica materia carrera plan ciclo periodo [grado] [tipo_examen]: the key(s) to enrol and the status
                {
                    short estado = 0;
                    // grado defaults to "L" and tipo_examen to "3". estado is passed by ref and
                    // printed after the call. The form is disposed when the using block ends.
                    using (var f = new ExisteMateriaPlanEstudios.FExistePlanEstudios(Cadena(), a[0], a[1], a[2], short.Parse(a[3]), a[4], a[5], Arg(a, 6, "L"), short.Parse(Arg(a, 7, "3"))))
                        Console.WriteLine($"clave(s) '{f.Regresa_Clave_Materia(ref estado)}', estado {estado}");
                    break;
                }
                case "038":   // clave_unica carrera plan generacion [area]: saves the statistics row (EstadisticasCeneval)
                    // area defaults to "0" when it is not given.
                    Console.WriteLine(new EstadisticasCeneval.Calcular(a[0], a[1], short.Parse(a[2]), short.Parse(a[3]), short.Parse(Arg(a, 4, "0")), Cadena()).IniciaCalculo());
                    break;
                case "006":   // ciclo periodo rpe [actividades=si|no]: with a professor preselected it runs by itself (012's menu opens it with none)
                    // actividades is true only when a[3] is "si" or omitted; "no" or any other
                    // text gives false.
                    Application.Run(new HorarioCompletoProfesor.FormHorarioCompleto(Cadena(), a[0], a[1], a[2], Arg(a, 3, "si") == "si"));
                    break;
                case "021":   // clave_unica carrera plan generacion ciclo periodo [grupo] [usuario] [grado]: Normal opens the map (027) in staff mode, Paquetes the irregular enrolment
                    // a[4] and a[5] are passed twice, in both ciclo/periodo slots. The group, the
                    // user (the current Windows account) and the grado "L" have defaults.
                    // ShowDialog blocks until the dialog closes, without Application.Run.
                    new SeleccionaInscripcion.FSeleccionaInscripcion(a[0], Cadena(), a[1], short.Parse(a[2]), Arg(a, 6, "SupervisoresEscolarVisual"), Arg(a, 7, Environment.UserName),
                        a[4], a[5], a[4], a[5], Arg(a, 8, "L"), false, short.Parse(a[3])).ShowDialog();
                    break;
                default:
                    // The non-zero exit code lets a calling script tell an unknown part from a run
                    // that completed.
                    Console.Error.WriteLine("uso: Ejemplos <parte> [argumentos]");
                    return 2;
            }
            // Parsing and indexing errors are not caught anywhere in Main, so they end the process
            // instead of reaching this line.
            return 0;
        }

        /// <summary>
        /// The "escolar" entry is read on every call. If it is missing, the indexer returns null
        /// and .ConnectionString throws, but only in cases that call Cadena.
        /// </summary>
        static string Cadena() => System.Configuration.ConfigurationManager.ConnectionStrings["escolar"].ConnectionString;

        /// <summary>
        /// Only a missing position uses the default; an argument given as "" is kept as "".
        /// </summary>
        static string Arg(string[] a, int i, string porOmision) => a.Length > i ? a[i] : porOmision;
    }
}
