/*
 * Works out, for each program (carrera) of a grade, the level a cohort of each study plan reaches
 * in a given school cycle and period, and whether that plan has reached its final level. Iniciar
 * and Iniciar2 store the given connection string in settings and load a two-table DataSet through
 * Consulta_PlanesEstudios_TE: table 0 holds plan rows, newest clave_plan_estudios first, and table
 * 1 holds program keys. Calcular_PlanesActivos or Calcular_PlanesActivos2 then walk programs and
 * their plan rows, compute a level per row and collect Struct_Planes values in an ArrayList. The
 * caller's periodo_lectivo is passed by ref and overwritten when a row's plan equals plan_alumno.
 * Errors are shown in a MessageBox, and whatever was gathered so far is returned.
 */
using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Calcular_NivelPlanEstudios
{
    /// <summary>
    /// Holds no fields; each call builds its own connection and working data.
    /// </summary>
    public class calcular
    {
        /// <summary>
        /// Returns an empty list when the query fails or yields no tables; otherwise it returns one
        /// entry per plan row examined, in program order.
        /// </summary>
        public ArrayList Iniciar(string cadena, char clave_grado, bool todos_planes, string carrera,
                                 string ciclo, string periodo, ref char periodo_lectivo, short plan_alumno)
        {
            // The setter writes the "conexion" setting, so the conexion value read below,
            // including by RetornaDetallesPeriodos, uses cadena.
            My.MySettingsProperty.Settings.ChangeConnectionString = cadena;
            ArrayList planes = new ArrayList();
            DataSet DS = new DataSet();
            // The connection is not opened here; Consulta_PlanesEstudios_TE opens and closes it.
            SqlConnection Conn = new SqlConnection(My.MySettingsProperty.Settings.conexion.ToString());

            DS = Consulta_PlanesEstudios_TE(Conn, clave_grado, todos_planes, carrera);
            if (DS != null && DS.Tables.Count > 0)
            {
                planes = Calcular_PlanesActivos(DS, ciclo, periodo, ref periodo_lectivo, plan_alumno);
            }
            return planes;
        }

        /// <summary>
        /// Because rows come newest plan first, the first matching row of a program is recorded
        /// with ultimo_plan true and later rows with false. A program's scan stops at the first
        /// plan found finished, so older plans after it are not listed.
        /// </summary>
        private ArrayList Calcular_PlanesActivos(DataSet DS, string ciclo, string periodo, ref char periodo_lectivo, short plan_alumno)
        {
            string claveCarrera = "";
            // nivelFinal and contador are not reset between programs; every Regresa_Nivel_Actual
            // call overwrites nivelFinal through ref.
            short registrosCarrera = 0, i = 0, ii = 0, nivelFinal = 0, nivelActual = 0, contador = 0;
            ArrayList planes = new ArrayList();

            try
            {
                // Obtener carreras
                for (i = 0; i <= DS.Tables[1].Rows.Count - 1; i++)
                {
                    claveCarrera = DS.Tables[1].Rows[i]["clave_carrera"].ToString();
                    // Reset per program so its first matching plan row is recognised as the
                    // newest.
                    registrosCarrera = 0;
                    // Obtener  planes incluidos en el resultado
                    for (ii = 0; ii <= DS.Tables[0].Rows.Count - 1; ii++)
                    {
                        // Rows belonging to other programs are skipped by this string comparison
                        // of keys.
                        if (claveCarrera == DS.Tables[0].Rows[ii]["clave_carrera"].ToString())
                        {
                            registrosCarrera = (short)(registrosCarrera + 1);
                            if (registrosCarrera == 1)
                            {
                                // The call returns the computed level and, through ref nivelFinal,
                                // the number after the hyphen in orden_niveles. Example:
                                // orden_niveles "1-8" and a computed level of 9 gives 9 >= 8, so
                                // the plan is recorded as finished.
                                nivelActual = Regresa_Nivel_Actual(DS.Tables[0].Rows[ii], ref nivelFinal, ref contador, ciclo, periodo, ref periodo_lectivo, plan_alumno);
                                if (nivelActual >= nivelFinal)
                                {
                                    // Terminado
                                    planes.Add(new Struct_Planes(claveCarrera, Conversions.ToShort(DS.Tables[0].Rows[ii]["clave_plan_estudios"]), nivelActual, true, true));
                                    // Leaves the inner loop, so no older plan of this program is
                                    // added once its newest plan is finished.
                                    break;
                                }
                                else
                                {
                                    // Activo
                                    planes.Add(new Struct_Planes(claveCarrera, Conversions.ToShort(DS.Tables[0].Rows[ii]["clave_plan_estudios"]), nivelActual, false, true));
                                }
                            }
                            else
                            {
                                if (registrosCarrera == 2)
                                {
                                    // The return value replaces the final level that the call set
                                    // through ref, so the test below parses the final level from
                                    // orden_niveles again.
                                    nivelFinal = Regresa_Nivel_Actual(DS.Tables[0].Rows[ii], ref nivelFinal, ref contador, ciclo, periodo, ref periodo_lectivo, plan_alumno);
                                }
                                else
                                {
                                    nivelFinal = Regresa_Nivel_Actual(DS.Tables[0].Rows[ii], ref nivelFinal, ref contador, ciclo, periodo, ref periodo_lectivo, plan_alumno);
                                }
                                // Parses the text after the first hyphen. Example: "1-6" gives 6,
                                // so a computed level of 7 marks the plan finished and ends this
                                // program's scan.
                                if (nivelFinal >= Conversions.ToDouble(DS.Tables[0].Rows[ii]["orden_niveles"].ToString().Substring(DS.Tables[0].Rows[ii]["orden_niveles"].ToString().IndexOf("-") + 1)))
                                {
                                    // Terminado
                                    planes.Add(new Struct_Planes(claveCarrera, Conversions.ToShort(DS.Tables[0].Rows[ii]["clave_plan_estudios"]), nivelFinal, true, false));
                                    break;
                                }
                                else
                                {
                                    // Activo
                                    planes.Add(new Struct_Planes(claveCarrera, Conversions.ToShort(DS.Tables[0].Rows[ii]["clave_plan_estudios"]), nivelFinal, false, false));
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Any exception, such as a non-numeric orden_niveles, is displayed, and the
                // entries added before it are still returned.
                MessageBox.Show(ex.ToString());
            }
            return planes;
        }

        /// <summary>
        /// orden_niveles must contain a hyphen, or Substring(0, -1) throws. The level starts as the
        /// number before the hyphen and is replaced only when the row's periodo_lectivo is "S" or
        /// "A".
        /// </summary>
        private short Regresa_Nivel_Actual(DataRow row, ref short nivel_final, ref short contador, string ciclo, string periodo, ref char periodo_lectivo, short plan_alumno)
        {
            short nivel;
            nivel = Conversions.ToShort(row["orden_niveles"].ToString().Substring(0, row["orden_niveles"].ToString().IndexOf("-")));
            nivel_final = Conversions.ToShort(row["orden_niveles"].ToString().Substring(row["orden_niveles"].ToString().IndexOf("-") + 1));
            short ano = 0;
            short mes = 0;
            short ano_plan = Conversions.ToShort(row["clave_plan_estudios"]);
            // ciclo is read as a four-digit year, one separator character and a second four-digit
            // year. S1 and AN take the first year with month 8, S2 the second year with month 1,
            // VE the second year with month 6, and IV the first year with month 12. Any other code
            // leaves year and month at 0.
            if (periodo == "S1")
            {
                ano = Conversions.ToShort(ciclo.Substring(0, 4));
                mes = 8;
            }
            else if (periodo == "S2")
            {
                ano = Conversions.ToShort(ciclo.Substring(5, 4));
                mes = 1;
            }
            else if (periodo == "VE")
            {
                ano = Conversions.ToShort(ciclo.Substring(5, 4));
                mes = 6;
            }
            else if (periodo == "AN")
            {
                ano = Conversions.ToShort(ciclo.Substring(0, 4));
                mes = 8;
            }
            else if (periodo == "IV")
            {
                ano = Conversions.ToShort(ciclo.Substring(0, 4));
                mes = 12;
            }
            short toca_ano;
            // The plan key is used as the plan's starting year, so this is the number of years
            // elapsed since it.
            toca_ano = (short)(ano - ano_plan);
            if (Operators.ConditionalCompareObjectEqual(row["periodo_lectivo"], "S", false))
            {
                // Semester plans advance two levels a year plus one in the second half of the
                // year. Example: ciclo 2019-2020, plan 2017. S1 gives year 2019, month 8, two
                // years elapsed and level 5; S2 gives year 2020, month 1, three years and level 6.
                if (mes > 6 && mes <= 12)
                {
                    nivel = (short)(toca_ano * 2 + 1);    // 2 por q cda año tiene 2 niveles
                }
                else
                {
                    nivel = (short)(toca_ano * 2);
                }
            }
            else if (Operators.ConditionalCompareObjectEqual(row["periodo_lectivo"], "A", false))
            {
                if (mes > 6 && mes <= 12)
                {
                    // Annual plans advance one level a year, plus one from July to December.
                    nivel = (short)(toca_ano + 1);    // 1 por q cda año tiene 1 niveles
                }
                else
                {
                    nivel = toca_ano;
                }
            }
            // Only the row of the student's own plan writes the caller's periodo_lectivo. A later
            // matching row would overwrite an earlier one.
            if (ano_plan == plan_alumno)
            {
                periodo_lectivo = Conversions.ToChar(row["periodo_lectivo"]);
            }
            return nivel;
        }

        /// <summary>
        /// Sends one batch of two SELECTs, so Fill creates table 0 (plans of the grade, minus three
        /// excluded program keys and optionally limited to one program) and table 1 (program keys).
        /// It returns null after showing the error if the query fails.
        /// </summary>
        private DataSet Consulta_PlanesEstudios_TE(SqlConnection sqlconexion, char clave_grado, bool todos_planes, string carrera)
        {
            string planes_estudios = "";
            if (todos_planes == true)
            {
                // The descending plan order is what both calculators rely on to treat the first
                // row of a program as its newest plan.
                planes_estudios = "select clave_plan_estudios, p.clave_carrera, total_periodos,periodo_lectivo,orden_niveles, area_especializacion  from planesestudios p left join Carreras c on p.clave_carrera =  c.clave_carrera " +
                    " where clave_grado = @clave_grado and p.clave_carrera not in('999', '888', '998')  order by clave_plan_estudios desc,clave_carrera " +
                    " select distinct clave_carrera from carreras ";
            }
            else
            {
                planes_estudios = "select clave_plan_estudios, p.clave_carrera, total_periodos,periodo_lectivo,orden_niveles, area_especializacion  from planesestudios p left join Carreras c on p.clave_carrera =  c.clave_carrera " +
                    " where clave_grado = @clave_grado and p.clave_carrera not in('999', '888', '998') and p.clave_carrera = @carrera  order by clave_plan_estudios desc,clave_carrera " +
                    " select distinct clave_carrera from carreras ";
            }
            SqlDataAdapter da = new SqlDataAdapter(planes_estudios, sqlconexion);
            DataSet ds = new DataSet();
            da.SelectCommand.CommandType = CommandType.Text;
            // The grade is sent as a one-character string parameter, not concatenated into the
            // SQL.
            da.SelectCommand.Parameters.AddWithValue("@clave_grado", clave_grado.ToString());
            if (!todos_planes)
            {
                // A null carrera is sent as an empty string so the parameter always has a value.
                da.SelectCommand.Parameters.AddWithValue("@carrera", carrera ?? "");
            }

            try
            {
                // Because the connection is opened here rather than by Fill, it stays open until
                // the explicit Close calls below.
                sqlconexion.Open();
                da.Fill(ds);
                if (ds == null && !(ds.Tables[0].Rows.Count > 0)) return null;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString());
                // Closes the connection on the failure path before returning null.
                if (sqlconexion.State == ConnectionState.Open) sqlconexion.Close();
                return null;
            }

            // Closes on success; the adapter is then disposed, and the filled DataSet stays usable
            // on its own.
            if (sqlconexion.State == ConnectionState.Open) sqlconexion.Close();
            if (da != null)
            {
                da.Dispose();
                da = null;
            }

            return ds;
        }

        /// <summary>
        /// Chooses one period type for the whole data set through Analizar_Periodos_Lectivos. It
        /// then records, for each plan row, the calculated level, a start-to-current level range
        /// and whether the calculated level reaches the plan's final level. A program's scan ends
        /// at the student's plan row.
        /// </summary>
        private ArrayList Calcular_PlanesActivos2(DataSet DS, string ciclo, string periodo, ref char periodo_lectivo,
                                                  short plan_alumno, DataTable DT_Plan_Estudios, DataTable DT_Planes_Estudios)
        {
            short nivelCalculado = 0, nivelFinalCarrera = 0;
            ArrayList planes = new ArrayList();
            // rangoNiveles carries the previous row's range (X start, Y calculated level) into the
            // next call. nivelFinalUltimoPlanCarrera keeps the start level of the program's newest
            // plan.
            Point rangoNiveles = new Point(); bool ultimoPlan = false; short nivelFinalUltimoPlanCarrera = 0;
            char periodoLectivo;

            try
            {
                // Analizar_Periodos_Lectivos returns a boxed char, converted back here.
                periodoLectivo = Conversions.ToChar(Analizar_Periodos_Lectivos(DS, plan_alumno));

                foreach (DataRow row in DS.Tables[1].Rows)
                {
                    string carrera = Conversions.ToString(row["clave_carrera"]);
                    // Set per program so its first matching row is handled as the newest plan.
                    ultimoPlan = true;

                    foreach (DataRow row_planes in DS.Tables[0].Rows)
                    {
                        if (carrera == row_planes["clave_carrera"].ToString())
                        {
                            // For the newest plan the previous-level arguments are 0. For older
                            // plans they are the previous row's calculated level (rangoNiveles.Y)
                            // and the newest plan's start level. The call overwrites rangoNiveles
                            // and nivelFinalCarrera through ref.
                            nivelCalculado = Regresa_Nivel_Actual2(ref nivelFinalCarrera, ref periodo_lectivo, ref rangoNiveles, row_planes, ciclo, periodo,
                                                                   plan_alumno, ultimoPlan, (short)(ultimoPlan ? 0 : rangoNiveles.Y), DT_Plan_Estudios, DT_Planes_Estudios,
                                                                   Conversions.ToShort(row_planes["clave_plan_estudios"]), (short)(ultimoPlan ? 0 : nivelFinalUltimoPlanCarrera),
                                                                   periodoLectivo);
                            // Compares this row's level with this row's final level, both set by the call above.
                            bool esNivelFinal = nivelCalculado >= nivelFinalCarrera;
                            planes.Add(new Struct_Planes(carrera, Conversions.ToShort(row_planes["clave_plan_estudios"]), nivelCalculado, esNivelFinal, ultimoPlan, rangoNiveles, periodoLectivo));
                            if (ultimoPlan)
                            {
                                ultimoPlan = false;
                                // Saves the newest plan's start level, taken from orden_niveles,
                                // for the program's older rows.
                                nivelFinalUltimoPlanCarrera = (short)rangoNiveles.X;
                            }
                        }
                        // Reaching the student's plan in the current program ends the scan of its
                        // plans, so older editions are skipped.
                        if (carrera == row_planes["clave_carrera"].ToString() && Operators.ConditionalCompareObjectEqual(row_planes["clave_plan_estudios"], plan_alumno, false)) break;
                    }
                }
            }
            catch (Exception ex)
            {
                // Exceptions are displayed, and the entries added so far are returned.
                MessageBox.Show(ex.ToString());
            }

            return planes;
        }

        /// <summary>
        /// Gets the current year and month from the period's start date in the database and
        /// computes the level from years elapsed since the plan year. Through ref it sets
        /// nivelFinal to the number after the hyphen in orden_niveles and rangoNiveles to (start
        /// level, calculated level).
        /// </summary>
        private short Regresa_Nivel_Actual2(ref short nivelFinal, ref char periodo_lectivo, ref Point rangoNiveles, DataRow row, string ciclo,
                                            string periodo, short planAlumno, bool ultimoPlan, short nivelFinalAnterior,
                                            DataTable DT_Plan_Estudios, DataTable DT_Planes_Estudios,
                                            short planVerificar, short nivelUltimoPlan, char periodoLectivoActual)
        {
            short nivelCalculado = 0, nivel;
            Ajustar_Nivel.CAjustarNivel ajustarNiveles = new Ajustar_Nivel.CAjustarNivel();
            // Runs one stored-procedure query per plan row processed.
            DataTable DTDetallesPeriodo = RetornaDetallesPeriodos(ciclo, periodo);
            short anoActual = 0, mesActual = 0;
            // If the procedure returns no rows, year and month stay 0, and the level comes out
            // negative for any positive plan year.
            RegresaAnioMesActualxTipoPeriodo(ref anoActual, ref mesActual, ciclo, DTDetallesPeriodo);
            short anioPlan = Conversions.ToShort(row["clave_plan_estudios"]);
            short nivelFinalPlan = Conversions.ToShort(row["orden_niveles"].ToString().Substring(row["orden_niveles"].ToString().IndexOf("-") + 1));

            if (!ultimoPlan)
            {
                // Regresar el nivel inicial por ajuste
                nivel = ajustarNiveles.Regresa_Nivel_Ajustado(planAlumno, (short)-(ultimoPlan ? 1 : 0), nivelUltimoPlan, DT_Plan_Estudios, DT_Planes_Estudios, planVerificar);
            }
            else
            {
                nivel = Conversions.ToShort(row["orden_niveles"].ToString().Substring(0, row["orden_niveles"].ToString().IndexOf("-")));
            }

            nivelCalculado = Regresa_Nivel_ActualxPeriodo_Lectivo(mesActual, anoActual, anioPlan, periodo, periodoLectivoActual);   // Regresa nivel actual si las fecha fueran actuales 
            // Older plans start one above the previous row's calculated level. Example: previous
            // level 5 gives a start of 6.
            if (!ultimoPlan) nivel = (short)(nivelFinalAnterior + 1);
            // The caller's periodo_lectivo gets the type chosen for the whole data set, not this
            // row's own column.
            if (anioPlan == planAlumno) periodo_lectivo = periodoLectivoActual;
            rangoNiveles = new Point(nivel, nivelCalculado);
            nivelFinal = nivelFinalPlan;
            return nivelCalculado;
        }

        /// <summary>
        /// Levels per year are 1 for 'A', 2 for 'S' and 3 for 'C'. Any other type gives 0, leaving
        /// only the second-half bump. Example: start date August 2019, plan 2017, 'S': 2 * 2 = 4,
        /// then +1 for month 8, giving 5; in January it would be 4.
        /// </summary>
        private short Regresa_Nivel_ActualxPeriodo_Lectivo(short mesActual, short añoActual, short añoPlan, string periodo, char periodoLectivoUsar)
        {
            short aniosTranscurridos = (short)(añoActual - añoPlan), modificador = 0;
            short nivel = 0;

            switch (periodoLectivoUsar)
            {
                case 'A':
                    modificador = 1;
                    break;
                case 'S':
                    modificador = 2;
                    break;
                case 'C':
                    modificador = 3;
                    break;
            }

            nivel = (short)(aniosTranscurridos * modificador);
            if (mesActual > 6 && mesActual <= 12) nivel += 1;
            return nivel;
        }

        /// <summary>
        /// Leaves both refs unchanged when the table is null or empty. Otherwise it uses the first
        /// row's FechaInicio.
        /// </summary>
        private void RegresaAnioMesActualxTipoPeriodo(ref short anioActual, ref short mesActual, string ciclo, DataTable DTDetallesPeriodo)
        {
            if (DTDetallesPeriodo != null && DTDetallesPeriodo.Rows.Count > 0)
            {
                anioActual = (short)Conversions.ToDate(DTDetallesPeriodo.Rows[0]["FechaInicio"]).Year;
                mesActual = (short)Conversions.ToDate(DTDetallesPeriodo.Rows[0]["FechaInicio"]).Month;
            }
        }

        /// <summary>
        /// Fill opens and closes the connection itself, and the using block disposes it. It reads
        /// the connection string from settings, so Iniciar2 must have stored it first.
        /// </summary>
        private DataTable RetornaDetallesPeriodos(string ciclo, string periodo)
        {
            DataTable DT = new DataTable();
            using (SqlConnection connection = new SqlConnection(My.MySettingsProperty.Settings.conexion.ToString()))
            {
                SqlCommand command = new SqlCommand("RetornaDetallesPeriodos", connection);
                command.CommandType = CommandType.StoredProcedure;
                command.Parameters.Add(new SqlParameter("@ciclo", ciclo));
                command.Parameters.Add(new SqlParameter("@periodo", periodo));
                SqlDataAdapter adapter = new SqlDataAdapter(command);
                adapter.Fill(DT);
            }
            return DT;
        }

        /// <summary>
        /// Follows the same path as Iniciar but uses Calcular_PlanesActivos2. The two tables are
        /// passed on to the level adjuster for older plans.
        /// </summary>
        public ArrayList Iniciar2(string cadena, char clave_grado, bool todos_planes, string carrera,
                                  string ciclo, string periodo, ref char periodo_lectivo, short plan_alumno,
                                  DataTable DT_Plan_Estudios, DataTable DT_Planes_Estudios)
        {
            My.MySettingsProperty.Settings.ChangeConnectionString = cadena;
            ArrayList planes = new ArrayList();
            DataSet DS = new DataSet();
            SqlConnection Conn = new SqlConnection(My.MySettingsProperty.Settings.conexion.ToString());

            DS = Consulta_PlanesEstudios_TE(Conn, clave_grado, todos_planes, carrera);
            if (DS != null && DS.Tables.Count > 0)
            {
                planes = Calcular_PlanesActivos2(DS, ciclo, periodo, ref periodo_lectivo, plan_alumno, DT_Plan_Estudios, DT_Planes_Estudios);
            }
            return planes;
        }

        /// <summary>
        /// Collects the periodo_lectivo of every plan row scanned, across programs in table 1
        /// order, up to and including the first row of planBuscar. It returns 'S' if all of them
        /// are "S" and 'A' if all are "A". Otherwise it returns planBuscar's own type, or 'S' when
        /// that plan was not found. Example: rows "S", "A", then planBuscar's row "A" are mixed, so
        /// 'A' is returned.
        /// </summary>
        private object Analizar_Periodos_Lectivos(DataSet DS, short planBuscar)
        {
            string carrera = "";
            ArrayList periodosLectivosCarrera = new ArrayList();
            char periodoLectivoDefecto = 'S';
            bool planEncontrado = false;
            for (short i = 0; i <= DS.Tables[1].Rows.Count - 1; i++)
            {
                carrera = DS.Tables[1].Rows[i]["clave_carrera"].ToString();
                for (short ii = 0; ii <= DS.Tables[0].Rows.Count - 1; ii++)
                {
                    if (carrera == DS.Tables[0].Rows[ii]["clave_carrera"].ToString())
                    {
                        periodosLectivosCarrera.Add(DS.Tables[0].Rows[ii]["periodo_lectivo"].ToString());
                        // Compares the plan key numerically after converting its text to a double.
                        if (planBuscar == Conversions.ToDouble(DS.Tables[0].Rows[ii]["clave_plan_estudios"].ToString()))
                        {
                            periodoLectivoDefecto = Conversions.ToChar(DS.Tables[0].Rows[ii]["periodo_lectivo"].ToString());
                            planEncontrado = true;
                            break;
                        }
                    }
                }
                // Stops the program loop once the plan is found, so later programs add nothing to
                // the list.
                if (planEncontrado) break;
            }
            char retorno;
            short iSem = 0, iAn = 0;
            retorno = 'S';
            if (periodosLectivosCarrera.Count > 0)
            {
                for (short i = 0; i <= periodosLectivosCarrera.Count - 1; i++)
                {
                    // Static Equals calls the stored string's Equals, so this compares by value.
                    if (Equals(periodosLectivosCarrera[i], "A"))
                    {
                        iAn += 1;
                    }
                    else
                    {
                        if (Equals(periodosLectivosCarrera[i], "S")) iSem += 1;
                    }
                }
                // Rows whose type is neither "S" nor "A" count toward neither total, so any such
                // row makes the list mixed.
                if (iSem == periodosLectivosCarrera.Count)
                {
                    retorno = 'S';
                }
                else if (iAn == periodosLectivosCarrera.Count)
                {
                    retorno = 'A';
                }
                else
                {
                    retorno = periodoLectivoDefecto;
                }
            }
            return retorno;
        }

        /// <summary>
        /// Holds one result per plan row. The five-argument constructor, used by
        /// Calcular_PlanesActivos, leaves rango_niveles at (0, 0) and periodoLectivo at '\0',
        /// because : this() zeroes all fields first.
        /// </summary>
        public struct Struct_Planes
        {
            public string carrera;
            public short plan;
            public short nivel;
            public bool es_nivel_final;
            public bool ultimo_plan;
            public char periodoLectivo;
            /// <summary>
            /// X is the plan's start level and Y its calculated level, as set by
            /// Regresa_Nivel_Actual2.
            /// </summary>
            public Point rango_niveles;

            public Struct_Planes(string carrera1, short plan1, short nivel1, bool es_nivel_final1, bool ultimo_plan1,
                                 Point rango, char periodoLectivo) : this()
            {
                this.carrera = carrera1;
                this.plan = plan1;
                this.nivel = nivel1;
                this.es_nivel_final = es_nivel_final1;
                this.ultimo_plan = ultimo_plan1;
                this.rango_niveles = rango;
                this.periodoLectivo = periodoLectivo;
            }

            public Struct_Planes(string carrera1, short plan1, short nivel1, bool es_nivel_final1, bool ultimo_plan1) : this()
            {
                this.carrera = carrera1;
                this.plan = plan1;
                this.nivel = nivel1;
                this.es_nivel_final = es_nivel_final1;
                this.ultimo_plan = ultimo_plan1;
            }
        }
    }
}
