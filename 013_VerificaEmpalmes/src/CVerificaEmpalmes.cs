/*
 * Checks whether a class a student wants to enroll in clashes with classes already on their
 * record, and returns the name of the first class that clashes. Verifica_Empalme loads the
 * student's current enrollments through a stored procedure, then walks each enrolled row. A row is
 * tested only when it shares at least one day with the new class. Each such pair is turned into
 * two HORARIO values and classified by Existe_Horario_Empalmado, and four of the HORA results
 * count as a clash. Compara_HInscribir_HInscritos_2 runs the same test on two schedules given
 * directly, with no database access.
 */
using System;
using System.Data;
using Microsoft.VisualBasic;
using System.Windows.Forms;
using System.Data.SqlClient;
using System.Data.OleDb;
using Verifica_Empalmes.My;

namespace Verifica_Empalmes
{
    public class CVerificaEmpalmes 
    {
        /// <summary>
        /// Holds one schedule as raw strings. The times are parsed as numbers and the validity
        /// dates as dates only when Existe_Horario_Empalmado and VerificaMateriasModulares compare
        /// them, so bad text fails there, not here.
        /// </summary>
        public struct HORARIO
        {
            public string horaInicio;
            public string horaFin;
            public string vigenciaInicio;
            public string vigenciaFin;
            public bool modular;

            #region Constructor

            public HORARIO(string horaInicio, string horaFin, string vigenciaInicio,string vigenciaFin, bool modular)
            {
                this.horaInicio = horaInicio;
                this.horaFin = horaFin;
                this.vigenciaInicio = vigenciaInicio;
                this.vigenciaFin = vigenciaFin;
                this.modular = modular;
             
            }

            #endregion Constructor
        }

        /// <summary>
        /// Result of comparing a new time range against an enrolled one. Both callers treat
        /// ESTA_ENMEDIO, ESTA_ANTES_HORA_INICIAL_DESPUES_HORA_FINAL, ESTA_IGUAL and ABARCA_UNA_HORA
        /// as a clash, and the other three values as no clash.
        /// </summary>
        public enum HORA : int
        {
            ESTA_FUERA_HORAS = 0,
            ESTA_ENMEDIO = 1,
            ESTA_DESPUES_HORA_FINAL = 2,
            ESTA_ANTES_HORA_INICIAL = 3,
            ESTA_ANTES_HORA_INICIAL_DESPUES_HORA_FINAL = 4,
            ESTA_IGUAL = 5,
            ABARCA_UNA_HORA = 6
        };

        /// <summary>
        /// Stores the given string as the "conexion" setting, which
        /// Consulta_InscripcionesxClaveUnica_BD reads each time it opens a connection, so it
        /// replaces the default for every later query.
        /// </summary>
        public CVerificaEmpalmes(System.String cadena)
        {
            My.MySettingsProperty.Settings.ChangeConnectionString = cadena;
        }

        /// <summary>
        /// Returns the name of the first enrolled class that clashes, or "" when nothing clashes,
        /// when the student has no enrollments, or when the query reports an error. A nonzero
        /// obj_edo_inscripcion_insertado is needed for any check to run.
        /// </summary>
        public String Verifica_Empalme(System.String hora_inicio_inscribir, System.String hora_final_inscribir,System.String dias_inscribir, System.String clave_unica, System.String ciclo_inscribir, System.String periodo_inscribir, System.Int16 obj_edo_inscripcion_insertado, System.Int16 plan, System.String carrera, System.Int16 generacion, System.String vigencia_i, System.String vigencia_f, System.Boolean modular)
        {
            System.Boolean hubo_error = false;
            System.String materia = "";

            System.Data.DataSet DT_inscripciones = Consulta_InscripcionesxClaveUnica_BD(clave_unica, ciclo_inscribir, periodo_inscribir, ref hubo_error, plan, carrera, generacion);
            if (!hubo_error)
            {
                // A null dataset, which is returned when no rows come back, is handled inside the
                // comparison and yields "".
                materia = Compara_HInscribir_HInscritos(hora_inicio_inscribir, hora_final_inscribir,  dias_inscribir, vigencia_i, vigencia_f, modular, DT_inscripciones, obj_edo_inscripcion_insertado);
                if (materia != "")
                    return materia;
            }
            return materia;
        }

        /// <summary>
        /// Hace la consulta si el alumno se esta empalmando en su inscripcion.
        /// </summary>
        private DataSet Consulta_InscripcionesxClaveUnica_BD(System.String clave_unica, System.String ciclo_inscribir, System.String periodo_inscribir, ref System.Boolean hubo_error, System.Int16 plan, System.String carrera, System.Int16 generacion)
        {
            // The connection string is read here, at call time, so a change made through the
            // constructor applies to this query.
            SqlConnection conexion = new SqlConnection(My.MySettingsProperty.Settings.conexion);
            DataSet DataSet_Datos =null;

            SqlDataAdapter dataAdapter = new SqlDataAdapter("Consulta_InscripcionesxClaveUnica4", conexion);
            dataAdapter.SelectCommand.CommandType = System.Data.CommandType.StoredProcedure;

            // clave_unica arrives as a string but is bound to an Int parameter, so text that is
            // not an integer fails when the command runs and ends in the catch block.
            dataAdapter.SelectCommand.Parameters.Add("@clave_unica", SqlDbType.Int, 7);
            dataAdapter.SelectCommand.Parameters["@clave_unica"].Value = clave_unica;
            dataAdapter.SelectCommand.Parameters.Add("@ciclo", SqlDbType.Char, 9);
            dataAdapter.SelectCommand.Parameters["@ciclo"].Value = ciclo_inscribir;
            dataAdapter.SelectCommand.Parameters.Add("@periodo", SqlDbType.Char, 2);
            dataAdapter.SelectCommand.Parameters["@periodo"].Value = periodo_inscribir;
            dataAdapter.SelectCommand.Parameters.Add("@plan", SqlDbType.Int, 4);
            dataAdapter.SelectCommand.Parameters["@plan"].Value = plan;
            dataAdapter.SelectCommand.Parameters.Add("@carrera", SqlDbType.Char, 3);
            dataAdapter.SelectCommand.Parameters["@carrera"].Value = carrera;
            dataAdapter.SelectCommand.Parameters.Add("@generacion", SqlDbType.Int, 4);
            dataAdapter.SelectCommand.Parameters["@generacion"].Value = generacion;

            try
            {
                conexion.Open();

                if (!(DataSet_Datos == null))
                {
                    DataSet_Datos.Dispose();
                    DataSet_Datos = null;
                }

                DataSet_Datos = new DataSet();

                // Fill loads one table per result set. The comparison step later expects table 0
                // to hold the enrolled schedules and table 1 to map clave_materia to nombre.
                dataAdapter.Fill(DataSet_Datos);
                dataAdapter.Dispose();

                conexion.Close();

                if (((DataSet_Datos != null)))
                {
                    if (DataSet_Datos.Tables.Count > 0)
                    {
                        if (DataSet_Datos.Tables[0].Rows.Count > 0)
                        {
                            // A first cell equal to -1 is the procedure's error signal. It is
                            // tested with VB object comparison so that a boxed numeric of any type
                            // is compared by value.
                            if (Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectNotEqual(DataSet_Datos.Tables[0].Rows[0][0], -1, false))
                            {
                                hubo_error = false;
                                return DataSet_Datos;
                            }
                            else if (Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectEqual(DataSet_Datos.Tables[0].Rows[0][0], -1, false))
                            {
                                hubo_error = true;
                                return null;
                            }
                        }
                        else if (DataSet_Datos.Tables[0].Rows.Count == 0)
                        {
                            // No rows is a normal case: there is no error, but the result is null,
                            // and the caller turns that into "no clash".
                            hubo_error = false;
                            return null;
                        }
                    }
                }
            }
            catch (System.Exception ex)
            {
                // The exception is shown to the user and is not rethrown. Control then falls
                // through to the cleanup below, which returns null with the error flag set.
                hubo_error = true;
                System.Windows.Forms.MessageBox.Show("Ocurrió un Error al Consultar las Horarios", "ERROR", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
            }

            if (conexion.State == System.Data.ConnectionState.Open)
            {
                conexion.Close();
            }
            dataAdapter.Dispose();
            conexion.Close();
            // This point is reached after an exception, or when Fill produced no tables, and both
            // cases are reported as errors.
            hubo_error = true;
            return null;
        }

        /// <summary>
        /// Compara la hora de inicio de la inscripcion por clave unica contra la hora de inicio de las materias que quiere inscribir.
        /// </summary>
        private System.String Compara_HInscribir_HInscritos(System.String hora_inicio_inscribir, System.String hora_final_inscribir, System.String dias_inscribir, System.String vigencia_i, System.String vigencia_f, System.Boolean modular, DataSet DT_inscripciones, System.Int16 obj_edo_inscripcion_insertado)
        {
            HORARIO materiaInscrita;
            HORARIO materiaXInscribir;
            HORA estado = HORA.ESTA_FUERA_HORAS;
            System.String dias = "";

            // With obj_edo_inscripcion_insertado equal to 0, no row is examined and the result is
            // always "".
            if (obj_edo_inscripcion_insertado != 0)
            {
                if (((DT_inscripciones != null) && DT_inscripciones.Tables[0].Rows.Count > 0))
                {
                    for (ushort i = 0; (i <= (DT_inscripciones.Tables[0].Rows.Count - 1)); i++)
                    {
                        // The enrolled row's days go first and the new class's days go second, so
                        // each character of dias_inscribir is searched for in the row's day
                        // string.
                        dias = DT_inscripciones.Tables[0].Rows[i]["dias"].ToString();
                        if (Existe_Dias(dias, dias_inscribir))
                        {
                            materiaInscrita = new HORARIO(DT_inscripciones.Tables[0].Rows[i]["hora_inicio"].ToString(), DT_inscripciones.Tables[0].Rows[i]["hora_final"].ToString(), DT_inscripciones.Tables[0].Rows[i]["vigencia_inicial"].ToString(), DT_inscripciones.Tables[0].Rows[i]["vigencia_final"].ToString(), System.Convert.ToBoolean(DT_inscripciones.Tables[0].Rows[i]["modular"]));
                            materiaXInscribir = new HORARIO(hora_inicio_inscribir, hora_final_inscribir, vigencia_i, vigencia_f, modular);
                            // The enrolled row becomes materiaInscrita and the new class becomes
                            // materiaXInscribir. The argument order matters, because the range
                            // checks are not symmetric.
                            estado = this.Existe_Horario_Empalmado(materiaInscrita, materiaXInscribir);

                            switch (estado)
                            {
                                case HORA.ESTA_ENMEDIO:
                                case HORA.ESTA_ANTES_HORA_INICIAL_DESPUES_HORA_FINAL:
                                case HORA.ESTA_IGUAL:
                                case HORA.ABARCA_UNA_HORA:
                                    // The loop stops at the first clashing row, so only one class
                                    // name is ever returned, even if several rows clash.
                                    return Regresa_Materia(DT_inscripciones.Tables[1], DT_inscripciones.Tables[0].Rows[i]["clave_materia"].ToString());
                            }
                        }
                    }
                }
            }
            return "";
        }

        /// <summary>
        /// Applies the same day and time test to two schedules supplied by the caller. The first
        /// schedule plays the enrolled role and the second the new one. It returns true on a clash,
        /// and false when there is no clash or when obj_edo_inscripcion_insertado is 0.
        /// </summary>
        public System.Boolean Compara_HInscribir_HInscritos_2(System.String hora_inicio_inscribir1, System.String hora_final_inscribir1, System.String dias_inscribir1, System.String vigencia_i1, System.String vigencia_f1, System.Boolean modular1, System.Int16 obj_edo_inscripcion_insertado, System.String hora_inicio_inscribir2, System.String hora_final_inscribir2, System.String dias_inscribir2, System.String vigencia_i2, System.String vigencia_f2, System.Boolean modular2)
        {
            HORARIO materiaInscrita;
            HORARIO materiaXInscribir;
            HORA estado = HORA.ESTA_FUERA_HORAS;

            if (obj_edo_inscripcion_insertado != 0)
            {
                if (Existe_Dias(dias_inscribir1, dias_inscribir2))
                {
                    materiaInscrita = new HORARIO(hora_inicio_inscribir1, hora_final_inscribir1, vigencia_i1, vigencia_f1, modular1);
                    materiaXInscribir = new HORARIO(hora_inicio_inscribir2, hora_final_inscribir2, vigencia_i2, vigencia_f2, modular2);
                    estado = Existe_Horario_Empalmado(materiaInscrita, materiaXInscribir);

                    switch (estado)
                    {
                        case HORA.ESTA_ENMEDIO:
                        case HORA.ESTA_ANTES_HORA_INICIAL_DESPUES_HORA_FINAL:
                        case HORA.ESTA_IGUAL:
                        case HORA.ABARCA_UNA_HORA:
                            return true;
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// Devuelve el nombre de la materia cuya clave se especifico.
        /// </summary>
        private System.String Regresa_Materia(DataTable DT_Materias, System.String clave_materia)
        {
            // Both keys are trimmed and compared ordinally, so padded char columns still match.
            // The first match wins, and an empty table or no match gives "".
            for (ushort i = 0; (i <= (DT_Materias.Rows.Count - 1)); i++)
            {
                if ((System.String.CompareOrdinal(DT_Materias.Rows[i]["clave_materia"].ToString().Trim(), clave_materia.Trim()) == 0))
                {
                    return DT_Materias.Rows[i]["nombre"].ToString().Trim();
                }
            }
            return "";
        }

        /// <summary>
        /// Verifica si al comparar los dias del alumno contra los dias del parcial hay empalme.
        /// </summary>
        internal System.Boolean Existe_Dias(System.String dias_inscritos, System.String dias_horarios)
        {
            // Each character of dias_horarios is treated as one day code. For example, "LMV"
            // against "MJ" finds 'M' and returns true. An empty dias_horarios never enters the
            // loop and returns false.
            for (ushort i = 0; (i <= (dias_horarios.Length - 1)); i++)
            {
                if ((dias_inscritos.Contains(dias_horarios[i].ToString())))
                {
                    return true;
                }
            }
            return false;
        }

        internal HORA Existe_Horario_Empalmado(HORARIO materiaInscrita, HORARIO materiaXInscribir)
        {
            System.Double hora_i_i = System.Convert.ToDouble(materiaInscrita.horaInicio) * 60;
            System.Double hora_f_i = System.Convert.ToDouble(materiaInscrita.horaFin) * 60;
            System.Double hora_i_p = System.Convert.ToDouble(materiaXInscribir.horaInicio) * 60;
            System.Double hora_f_p = System.Convert.ToDouble(materiaXInscribir.horaFin) * 60;

            // This flag is true only when both subjects are modular and their
            // validity ranges do not overlap (one ends on or before the other starts). In that
            // case the time comparison is skipped and the result is ESTA_FUERA_HORAS, so modular
            // subjects in separate date ranges never clash.
            System.Boolean modularesEnFechasSeparadas =  VerificaMateriasModulares(materiaInscrita, materiaXInscribir);

            if (!modularesEnFechasSeparadas)
            {
                // The order of the checks decides the label. For example, with enrolled 8–10: new
                // 8–10 gives ESTA_IGUAL, and 9–10 gives ESTA_ENMEDIO. New 10–11 fails the
                // containment test (11 > 10) and the before test (11 > 8), then matches the after
                // test (10 >= 10), giving ESTA_DESPUES_HORA_FINAL. Back-to-back classes therefore
                // do not clash.
                if ((hora_i_p == hora_i_i) && (hora_f_p == hora_f_i))
                    return HORA.ESTA_IGUAL;

                else if ((hora_i_p >= hora_i_i) && (hora_f_p <= hora_f_i))
                    return HORA.ESTA_ENMEDIO;

                else if ((hora_f_p <= hora_i_i))
                    return HORA.ESTA_ANTES_HORA_INICIAL;

                else if (hora_i_p >= hora_f_i)
                    return HORA.ESTA_DESPUES_HORA_FINAL;

                else if ((hora_i_p <= hora_i_i) && (hora_f_p >= hora_f_i))
                    return HORA.ESTA_ANTES_HORA_INICIAL_DESPUES_HORA_FINAL;

                else if (((hora_i_i <= hora_i_p) && (hora_i_p <= hora_f_i)) || ((hora_i_i <= hora_f_p) && (hora_f_p <= hora_f_i)))
                    return HORA.ABARCA_UNA_HORA;
            }

            return HORA.ESTA_FUERA_HORAS;
        }

        /// <summary>
        /// Returns true only when both schedules are modular and their date ranges do not overlap.
        /// Ranges that merely touch, where one ends on the same date the other starts, count as
        /// separate. Convert.ToDateTime parses with the current culture, so dates in a different
        /// format throw here.
        /// </summary>
        private bool VerificaMateriasModulares(HORARIO materiaInscrita, HORARIO materiaXInscribir)
        {
            if (materiaInscrita.modular && materiaXInscribir.modular)
            {
                if (
                        (DateTime.Compare(Convert.ToDateTime(materiaInscrita.vigenciaInicio), Convert.ToDateTime(materiaXInscribir.vigenciaFin)) >= 0) ||
                        (DateTime.Compare(Convert.ToDateTime(materiaInscrita.vigenciaFin), Convert.ToDateTime(materiaXInscribir.vigenciaInicio)) <= 0)
                    )

                    return true;
            }

            return false;
        }
    }
}
