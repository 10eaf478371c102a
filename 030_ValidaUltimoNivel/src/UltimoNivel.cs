/*
 * Decides whether a student may take a subject that belongs to the last level of a program's plan,
 * judged by credits. Es_Ultimo_Nivel2 looks up the plan's last level through a stored procedure
 * and, when the subject's level matches it, calls Valida_Ultimo_Nivel_CORTE2. That method runs the
 * credit check only for facultad "015": it loads a multi-table DataSet, adds up credits already
 * enrolled, and compares the totals in Valida_Creditos_Ultimo_Nivel. A failure is shown in a
 * MessageBox on desktop, or passed back through the ref mensaje when es_web, and is added to the
 * caller's ArrayList. Both database methods open and close the caller's SqlConnection, so it must
 * be closed whenever they are called.
 */
using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace Valida_Ultimo_Nivel
{
    /// <summary>
    /// Keeps no fields; all input and output go through parameters, including several ref values
    /// that it changes in place.
    /// </summary>
    public class UltimoNivel
    {
        /// <summary>
        /// Positions of the result sets returned by Regresa_Datos_Validar_Creditos3. Each value is
        /// cast to int and used as an index into DataSet.Tables, so the order must match the order
        /// in which the procedure returns its tables.
        /// </summary>
        public enum TABLA_CREDITOS
        {
            MATERIA = 0, //MATERIA
            NECESARIOS = 1, //NECESARIOS
            ACTUALES = 2, //ACTUALES
            ULTIMO_NIVEL = 3, //ULTIMO_NIVEL
            PRE_INS = 4, //PRE_INS
            NUM_PRE_INS = 5 //NUM_PRE_INS
        }

        /// <summary>
        /// Outcome of Valida_Ultimo_Nivel_CORTE2. Es_Ultimo_Nivel2 blocks only on FALSO; any other
        /// value lets the student pass.
        /// </summary>
        public enum RETURN_FUNCTION
        {
            FALSO = 0,
            CORRECTO = 1,
            MOSTRAR_MENSAJE = 2
        }

        public enum PROCESO_FINAL_REALIZAR
        {
            INDEFINIDO = -1,
            I_PRE_INSCRIPCION = 0,
            E_PRE_INSCRIPCION = 1,
            I_INSCRIPCION = 2,
            E_INSCRIPCION = 3,
            TODO = 4
        }

        public UltimoNivel()
        {
        }

        /// <summary>
        /// Returns false only when the subject is on the plan's last level and the credit check
        /// gives FALSO. Messages, the mostrar_mensaje flag and new entries in
        /// lInscripcionxConsejoLocal come back through the ref parameters that are passed on to
        /// Valida_Ultimo_Nivel_CORTE2.
        /// </summary>
        public bool Es_Ultimo_Nivel2(short nivel_materia, string carrera, string clave_materia, string clave_unica,
                                     short plan, string ciclo, string periodo,
                                     PROCESO_FINAL_REALIZAR obj_proceso_final_realizar, ref bool mostrar_mensaje, string facultad, SqlConnection sqlconexion,
                                     bool es_web, ref string mensaje, short generacion, ref ArrayList lInscripcionxConsejoLocal)
        {
            RETURN_FUNCTION retorno;
            short ultimo_Nivel;
            ultimo_Nivel = Regresa_Ultimo_Nivel_BD(carrera: carrera, plan: plan, sqlconexion: sqlconexion);
            // -1 means the lookup found no row or failed. In that case no check runs and the
            // student passes.
            if (ultimo_Nivel != -1)
            {
                if (ultimo_Nivel == nivel_materia)
                {
                    retorno = Valida_Ultimo_Nivel_CORTE2(carrera: carrera, plan: plan, claveunica: clave_unica, ciclo: ciclo, periodo: periodo, obj_proceso_final_realizar: obj_proceso_final_realizar, facultad: facultad, clave_materia: clave_materia, nivel_materia: nivel_materia, mostrar_mensaje: ref mostrar_mensaje, es_web: es_web, mensaje: ref mensaje, sqlconexion: sqlconexion, generacion: generacion, lInscripcionXConsejo: ref lInscripcionxConsejoLocal);
                    if (retorno == RETURN_FUNCTION.FALSO)
                    {
                        return false;
                    }
                }
            }
            return true; //SE DEJA PASAR
        }

        /// <summary>
        /// Unlike Es_Ultimo_Nivel2, a failed lookup (-1) gives false here, so an unknown last level
        /// counts as "not last level".
        /// </summary>
        public bool Es_Ultimo_Nivel(short nivel_materia, string carrera, short plan, SqlConnection sqlconexion)
        {
            short ultimo_nivel;
            ultimo_nivel = Regresa_Ultimo_Nivel_BD(carrera: carrera, plan: plan, sqlconexion: sqlconexion);
            if (ultimo_nivel != -1)
            {
                if (ultimo_nivel == nivel_materia)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Returns CORRECTO when the faculty is not checked or the credits are enough. Every other
        /// path reaches FALSO at the end, and the reported message depends on which path was taken.
        /// </summary>
        public RETURN_FUNCTION Valida_Ultimo_Nivel_CORTE2(string carrera, short plan, string claveunica,
                                                          string ciclo, string periodo,
                                                          PROCESO_FINAL_REALIZAR obj_proceso_final_realizar,
                                                          string facultad, string clave_materia, short nivel_materia, ref bool mostrar_mensaje, bool es_web,
                                                          ref string mensaje, SqlConnection sqlconexion, short generacion, ref ArrayList lInscripcionXConsejo)
        {
            // Binary StrComp is an ordinal, case-sensitive match. Any other faculty skips the
            // database and returns CORRECTO at the else branch.
            if (Strings.StrComp(facultad, "015", CompareMethod.Binary) == 0)
            {
                DataSet DS_VALIDAR_CREDITOS;
                // Gets null when the procedure gives no rows in table 0 or when any exception
                // occurs. Both cases lead to the "cannot take last level yet" branch below.
                DS_VALIDAR_CREDITOS = Regresa_Datos_Validar_Creditos_BD(clave_carrera: carrera, plan: plan, claveunica: claveunica, ciclo: ciclo, periodo: periodo, preinscritas: Regresa_Tipo_Proceso_Final(obj_proceso_final_realizar),
                                                                        clave_materia: clave_materia, sqlconexion: sqlconexion, generacion: generacion);
                if (DS_VALIDAR_CREDITOS != null)
                {
                    short creditos = 0;
                    // Row 0 of table 0 is present here, because the data method returns a DataSet
                    // only when that table has rows.
                    if (DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.MATERIA].Rows[0]["creditos"] != DBNull.Value)
                    {
                        creditos = Convert.ToInt16(DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.MATERIA].Rows[0]["creditos"]);
                    }
                    if (DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.NECESARIOS] != null)
                    {
                        // When table 1 has no rows, nothing sets a message and control falls
                        // through to FALSO.
                        if (DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.NECESARIOS].Rows.Count > 0)
                        {
                            // -1 marks a total the database did not supply. The check at the if
                            // below refuses to validate while any of the five is still -1.
                            short creditos_op_cursarnec = -1;
                            short creditos_ob_nec = -1;
                            short creditos_op_actuales = -1;
                            short creditos_ob_actuales = -1;
                            short creditos_ultim_nvel = -1;
                            //LAS MATERIAS QUE ESTE LLEVANDO ACTUALMENTE SE AGREGARAN
                            short OPTATIVOS_LLEVADOS = 0;
                            // These start at 0 because
                            // Regresa_Creditos_Optativos_Oblogatorios_Inscritos adds onto the
                            // values passed in rather than assigning them.
                            short OBLIGATORIOS_LLEVADOS = 0;
                            if (DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.NECESARIOS].Rows[0]["CreditosObligatorios"] != DBNull.Value)
                            {
                                creditos_ob_nec = Convert.ToInt16(DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.NECESARIOS].Rows[0]["CreditosObligatorios"]);
                            }
                            if (DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.NECESARIOS].Rows[0]["CreditosOPtativosCursar"] != DBNull.Value)
                            {
                                creditos_op_cursarnec = Convert.ToInt16(DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.NECESARIOS].Rows[0]["CreditosOPtativosCursar"]);
                            }
                            if (DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.ACTUALES] != null)
                            {
                                // When table 2 has no rows, both current totals stay -1, which
                                // makes the data count as unverifiable.
                                if (DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.ACTUALES].Rows.Count > 0)
                                {
                                    if (DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.ACTUALES].Rows[0]["creditos"] != DBNull.Value)
                                    {
                                        creditos_ob_actuales = Convert.ToInt16(DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.ACTUALES].Rows[0]["creditos"]); //OBLIGATORIOS
                                    }
                                    // Row 1 is read only when table 2 has a second row. A missing
                                    // row or a NULL optional total counts as 0, unlike a NULL
                                    // mandatory total, which stays -1.
                                    if (DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.ACTUALES].Rows.Count > 1 && DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.ACTUALES].Rows[1]["creditos"] != DBNull.Value)
                                    {
                                        creditos_op_actuales = Convert.ToInt16(DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.ACTUALES].Rows[1]["creditos"]); //OPTATIVOS
                                    }
                                    else
                                    {
                                        creditos_op_actuales = 0;
                                    }
                                }
                            }
                            if (DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.ULTIMO_NIVEL] != null)
                            {
                                if (DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.ULTIMO_NIVEL].Rows.Count > 0)
                                {
                                    if (DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.ULTIMO_NIVEL].Rows[0]["creditos"] != DBNull.Value)
                                    {
                                        creditos_ultim_nvel = Convert.ToInt16(DS_VALIDAR_CREDITOS.Tables[(int)TABLA_CREDITOS.ULTIMO_NIVEL].Rows[0]["creditos"]); //CREDITOS DEL ULTIMO NIVEL
                                    }
                                }
                            }
                            // Runs before the -1 check. The sums are only used when all five
                            // totals are present.
                            Regresa_Creditos_Optativos_Oblogatorios_Inscritos(DS: DS_VALIDAR_CREDITOS, optativosLlevados: ref OPTATIVOS_LLEVADOS, obligatoriosLlevados: ref OBLIGATORIOS_LLEVADOS);
                            // The non-short-circuit | gives the same result as || on bools here.
                            // It is true if any single total is missing.
                            if (creditos_op_cursarnec == -1 | creditos_ob_nec == -1 | creditos_op_actuales == -1 | creditos_ob_actuales == -1 | creditos_ultim_nvel == -1)
                            {
                                if (!es_web)
                                {
                                    MessageBox.Show("NO es posible verificar requisitos del ULTIMO NIVEL.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                                }
                                else
                                {
                                    // The web path only fills mensaje. Neither path adds an entry
                                    // to lInscripcionXConsejo, and the method returns FALSO.
                                    mensaje = "NO es posible verificar requisitos del ULTIMO NIVEL.";
                                }
                            }
                            else //SI YA RECABE TODOS LOS DATOS NECESARIOS PARA HACER LA VALIDACION
                            {
                                string mensaje_optativos = "", mensaje_obligatorios = "";
                                bool retorno;
                                retorno = Valida_Creditos_Ultimo_Nivel(creditos_op_necesarios: creditos_op_cursarnec, creditos_ob_necesarios: creditos_ob_nec, creditos_op_actuales: creditos_op_actuales, creditos_ob_actuales: creditos_ob_actuales,
                                                                       creditos_ultim_nvel: creditos_ultim_nvel, mensaje_optativos: ref mensaje_optativos, mensaje_obligatorios: ref mensaje_obligatorios, optativosLlevados: OPTATIVOS_LLEVADOS, obligatoriosLlevados: OBLIGATORIOS_LLEVADOS);
                                // A false result means at least one of the two messages is
                                // non-empty. Muestra_Msg_Creditos_Faltantes then always sets
                                // mostrar_mensaje to true, so the _ULTIMONIVEL entry below is
                                // always added on this path.
                                if (!retorno) //NO CUMPLE CON LOS REQUISITOS DE CREDITOS (MUESTRA SU RESPECTIVO MENSAJE)
                                {
                                    Muestra_Msg_Creditos_Faltantes(mensaje_obligatorios: mensaje_obligatorios, mensaje_optativos: mensaje_optativos, mostrar_mensaje: ref mostrar_mensaje, es_web: es_web, mensaje: ref mensaje);
                                    // The entry records the subject key as both mensaje and
                                    // claveMateria, together with its level.
                                    if (mostrar_mensaje) lInscripcionXConsejo.Add(new Compartida.ForAll.INSCRIPCIONXCONSEJO(mensaje: clave_materia, id: 0, tipo: Compartida.ForAll.TIPOSCONDICION._ULTIMONIVEL, nivel: nivel_materia,
                                                                                                                        claveMateria: clave_materia, claveUnica: "0", recurseMateria: ""));
                                }
                                else
                                {
                                    return RETURN_FUNCTION.CORRECTO;
                                }
                            }
                        }
                    }
                }
                else //NO TIENE LOS CREDITOS NECESARIOS PARA CURSAR ULTIMO NIVEL
                {
                    // Only the desktop path records a _TIPO_OPCIONAL entry and shows the warning.
                    // The web path just returns the text in mensaje.
                    if (!es_web)
                    {
                        lInscripcionXConsejo.Add(new Compartida.ForAll.INSCRIPCIONXCONSEJO(mensaje: clave_materia, id: 0, tipo: Compartida.ForAll.TIPOSCONDICION._TIPO_OPCIONAL, nivel: nivel_materia,
                                                                                           claveMateria: clave_materia, claveUnica: "0", recurseMateria: ""));
                        MessageBox.Show("Todavia no puede llevar ULTIMO NIVEL, de acuerdo al nivel correspondiente en su plan de estudios.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    }
                    else
                    {
                        mensaje = "Todavia no puede llevar ULTIMO NIVEL, de acuerdo al nivel correspondiente en su plan de estudios.";
                    }
                }
            }
            else
            {
                return RETURN_FUNCTION.CORRECTO;
            }
            // Reached when data is missing, when table 1 is empty, or when credits fall short.
            return RETURN_FUNCTION.FALSO;
        }

        private short Regresa_Ultimo_Nivel_BD(string carrera, short plan, SqlConnection sqlconexion)
        {
            DataTable table;
            table = new DataTable();
            SqlDataAdapter adapter = new SqlDataAdapter("Regresa_Ultimo_Nivel", sqlconexion);
            adapter.SelectCommand.CommandType = CommandType.StoredProcedure;
            try
            {
                //==PARAMETROS STORED PROCEDURE==
                adapter.SelectCommand.Parameters.Add(new SqlParameter("@carrera", SqlDbType.Char, 3));
                adapter.SelectCommand.Parameters["@carrera"].Value = carrera;
                adapter.SelectCommand.Parameters.Add(new SqlParameter("@plan", SqlDbType.Int, 4));
                adapter.SelectCommand.Parameters["@plan"].Value = plan;
                //===============================
                sqlconexion.Open();
                adapter.Fill(table);
                adapter.Dispose();
                sqlconexion.Close();
                if (table != null && table.Rows.Count > 0)
                {
                    return Convert.ToInt16(table.Rows[0]["nivel"]);
                }
                else
                {
                    table = null;
                }
            }
            catch (Exception)
            {
                table = null;
            }
            finally
            {
                // Closes the connection on every path, including the early return and the catch,
                // so the same connection can be reused by the next call.
                if (sqlconexion.State == ConnectionState.Open) sqlconexion.Close();
                adapter.Dispose();
            }
            return -1;
        }

        /// <summary>
        /// Runs Regresa_Datos_Validar_Creditos3 and returns the whole DataSet only when table 0 has
        /// rows, otherwise null. The string claveunica and clave_materia go into int parameters, so
        /// text that cannot convert fails during Fill and ends up as null through the catch.
        /// </summary>
        public DataSet Regresa_Datos_Validar_Creditos_BD(string clave_carrera, short plan, string claveunica,
                                                         string ciclo, string periodo, short preinscritas, string clave_materia, SqlConnection sqlconexion, short generacion)
        {
            DataSet ds;
            ds = new DataSet();

            //==PARAMETROS STORED PROCEDURE==
            SqlDataAdapter adapter = new SqlDataAdapter("Regresa_Datos_Validar_Creditos3", sqlconexion);
            adapter.SelectCommand.CommandType = CommandType.StoredProcedure;
            adapter.SelectCommand.Parameters.Add(new SqlParameter("@carrera", SqlDbType.Char, 3));
            adapter.SelectCommand.Parameters["@carrera"].Value = clave_carrera;
            adapter.SelectCommand.Parameters.Add(new SqlParameter("@plan", SqlDbType.Int, 4));
            adapter.SelectCommand.Parameters["@plan"].Value = plan;
            adapter.SelectCommand.Parameters.Add(new SqlParameter("@clave_unica", SqlDbType.Int, 7));
            adapter.SelectCommand.Parameters["@clave_unica"].Value = claveunica;
            adapter.SelectCommand.Parameters.Add(new SqlParameter("@ciclo", SqlDbType.Char, 9));
            adapter.SelectCommand.Parameters["@ciclo"].Value = ciclo;
            adapter.SelectCommand.Parameters.Add(new SqlParameter("@periodo", SqlDbType.Char, 2));
            adapter.SelectCommand.Parameters["@periodo"].Value = periodo;
            adapter.SelectCommand.Parameters.Add(new SqlParameter("@preinscritas", SqlDbType.Int, 1));
            adapter.SelectCommand.Parameters["@preinscritas"].Value = preinscritas;
            adapter.SelectCommand.Parameters.Add(new SqlParameter("@clave_materia", SqlDbType.Int, 5));
            adapter.SelectCommand.Parameters["@clave_materia"].Value = clave_materia;
            adapter.SelectCommand.Parameters.Add(new SqlParameter("@generacion", SqlDbType.Int, 4));
            adapter.SelectCommand.Parameters["@generacion"].Value = generacion;
            //===============================
            try
            {
                sqlconexion.Open();
                adapter.Fill(ds);
                adapter.Dispose();
                sqlconexion.Close();
                // If the procedure returns no result sets, Tables[0] throws
                // IndexOutOfRangeException, and the catch turns this into null as well.
                if (ds != null && ds.Tables[(int)TABLA_CREDITOS.MATERIA].Rows.Count > 0)
                {
                    return ds;
                }
                else
                {
                    ds = null;
                }
            }
            catch (Exception)
            {
                ds = null;
            }
            finally
            {
                if (sqlconexion.State == ConnectionState.Open) sqlconexion.Close();
                adapter.Dispose();
            }
            return ds;
        }

        private short Regresa_Tipo_Proceso_Final(PROCESO_FINAL_REALIZAR obj_proceso_final_realizar)
        {
            //**********************************************
            //*0 = ACTUALES
            //*1 = PRE_INSCRITAS
            //**********************************************
            switch (obj_proceso_final_realizar)
            {
                case PROCESO_FINAL_REALIZAR.I_PRE_INSCRIPCION:
                case PROCESO_FINAL_REALIZAR.E_INSCRIPCION:
                    return 1;
                case PROCESO_FINAL_REALIZAR.I_INSCRIPCION:
                    return 0;
                default:
                    return 0;
            }
        }

        /// <summary>
        /// Returns true only when neither message was set. The caller must pass both messages
        /// empty, because a non-empty message on entry makes the result false. The short operands
        /// are promoted to int, so the sums cannot overflow short.
        /// </summary>
        public bool Valida_Creditos_Ultimo_Nivel(short creditos_op_necesarios,
                                                 short creditos_ob_necesarios, short creditos_op_actuales,
                                                 short creditos_ob_actuales, short creditos_ultim_nvel, ref string mensaje_optativos,
                                                 ref string mensaje_obligatorios, short optativosLlevados, short obligatoriosLlevados)
        {
            // Example: 20 needed, 8 current and 6 enrolled gives 14 < 20, so the message becomes
            // "Tienes: 14 de 20 optativos necesarios."
            if (creditos_op_necesarios > (creditos_op_actuales + optativosLlevados))
            {
                mensaje_optativos = "Tienes: " + (creditos_op_actuales + optativosLlevados) + " de " + creditos_op_necesarios + " optativos necesarios.";
            }
            // Credits of the last level are taken off the mandatory target. Example: 300 needed
            // minus 40 for the last level gives 260. With 240 current and 15 enrolled, 255 < 260,
            // so the message is "Tienes: 255 de 260 obligatorios necesarios."
            if ((creditos_ob_necesarios - creditos_ultim_nvel) > (creditos_ob_actuales + obligatoriosLlevados))
            {
                mensaje_obligatorios = "Tienes: " + (creditos_ob_actuales + obligatoriosLlevados) + " de " + (creditos_ob_necesarios - creditos_ultim_nvel) + " obligatorios necesarios.";
            }
            if (Strings.StrComp(mensaje_obligatorios, "", CompareMethod.Binary) != 0 || Strings.StrComp(mensaje_optativos, "", CompareMethod.Binary) != 0)
            {
                return false;
            }
            else
            {
                return true;
            }
        }

        /// <summary>
        /// Builds one text from the header, two CRLFs and each non-empty part, with mandatory
        /// before optional, and sets mostrar_mensaje. The es_web branches produce identical
        /// results. When both parts are empty, mensaje and mostrar_mensaje are left as they were.
        /// </summary>
        public void Muestra_Msg_Creditos_Faltantes(string mensaje_obligatorios, string mensaje_optativos, ref bool mostrar_mensaje, bool es_web, ref string mensaje)
        {
            // The combined case has to be tested first; otherwise the single-part branches below
            // would report only one of the two shortfalls.
            if (Strings.StrComp(mensaje_obligatorios, "", CompareMethod.Binary) != 0 && Strings.StrComp(mensaje_optativos, "", CompareMethod.Binary) != 0)
            {
                if (!es_web)
                {
                    mensaje = "NO cumples los requisitos en cuanto a Créditos." + "\r\n" + "\r\n" + mensaje_obligatorios + "\r\n" + "\r\n" + mensaje_optativos;
                    mostrar_mensaje = true;
                }
                else
                {
                    mensaje = "NO cumples los requisitos en cuanto a Créditos." + "\r\n" + "\r\n" + mensaje_obligatorios + "\r\n" + "\r\n" + mensaje_optativos;
                    mostrar_mensaje = true;
                }
            }
            else if (Strings.StrComp(mensaje_obligatorios, "", CompareMethod.Binary) != 0)
            {
                if (!es_web)
                {
                    mensaje = "NO cumples los requisitos en cuanto a Créditos." + "\r\n" + "\r\n" + mensaje_obligatorios;
                    mostrar_mensaje = true;
                }
                else
                {
                    mensaje = "NO cumples los requisitos en cuanto a Créditos." + "\r\n" + "\r\n" + mensaje_obligatorios;
                    mostrar_mensaje = true;
                }
            }
            else if (Strings.StrComp(mensaje_optativos, "", CompareMethod.Binary) != 0)
            {
                if (!es_web)
                {
                    mensaje = "NO cumples los requisitos en cuanto a Créditos." + "\r\n" + "\r\n" + mensaje_optativos;
                    mostrar_mensaje = true;
                }
                else
                {
                    mensaje = "NO cumples los requisitos en cuanto a Créditos." + "\r\n" + "\r\n" + mensaje_optativos;
                    mostrar_mensaje = true;
                }
            }
        }

        /// <summary>
        /// Adds column 0 of every row of table 4 to obligatoriosLlevados and of table 5 to
        /// optativosLlevados, on top of the values passed in. Any exception stops the summing and
        /// keeps whatever had been added so far.
        /// </summary>
        private void Regresa_Creditos_Optativos_Oblogatorios_Inscritos(DataSet DS, ref short optativosLlevados, ref short obligatoriosLlevados)
        {
            try
            {
                if (DS.Tables[(int)TABLA_CREDITOS.PRE_INS] != null && DS.Tables[(int)TABLA_CREDITOS.PRE_INS].Rows.Count > 0)
                {
                    for (short i = 0; i <= DS.Tables[(int)TABLA_CREDITOS.PRE_INS].Rows.Count - 1; i++)
                    {
                        // Each step rounds the decimal sum to short with banker's rounding. For
                        // example, 4 + 2.5 gives 6.5, which becomes 6. A DBNull cell makes
                        // Convert.ToDecimal throw, so the remaining rows are skipped.
                        obligatoriosLlevados = Convert.ToInt16(obligatoriosLlevados + Convert.ToDecimal(DS.Tables[(int)TABLA_CREDITOS.PRE_INS].Rows[i][0]));
                    }
                }

                if (DS.Tables[(int)TABLA_CREDITOS.NUM_PRE_INS] != null && DS.Tables[(int)TABLA_CREDITOS.NUM_PRE_INS].Rows.Count > 0)
                {
                    for (short i = 0; i <= DS.Tables[(int)TABLA_CREDITOS.NUM_PRE_INS].Rows.Count - 1; i++)
                    {
                        // The same rounding and failure rules apply here, with the sum going into
                        // the optional total.
                        optativosLlevados = Convert.ToInt16(optativosLlevados + Convert.ToDecimal(DS.Tables[(int)TABLA_CREDITOS.NUM_PRE_INS].Rows[i][0]));
                    }
                }
            }
            catch
            {
            }
        }
    }
}
