/*
 * Sends an HTML email by running msdb.dbo.sp_send_dbmail through a Consulta built from the
 * connection string. enviarCorreo builds the parameters and the EXEC text, then passes them to the
 * private ejecutaConsulta, which runs them and turns any Consulta failure into a coded message.
 * Failures are reported through the ERROR string and the boolean result rather than by exceptions,
 * and in test mode they are also shown in a MessageBox.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace EnviarCorreosPorSQLServer
{
    public class EnviarCorreoSQL
    {
        private Consulta EJECUTA_CONSULTA = null;
        private bool PRUEBAS = false;

        public string ERROR = "";

        public EnviarCorreoSQL(string cadena_conexion, bool pruebas)
        {
            EJECUTA_CONSULTA = new Consulta(cadena_conexion);
            PRUEBAS = pruebas;
        }

        /// <summary>
        /// Prepara y ejecuta Correo Electronico SQL Server. 
        /// </summary>
        /// <param name="recipients">Para: Destinatario (Recipients)</param>
        /// <param name="copy_recipients">CC: Copia a (Copy recipients)</param>
        /// <param name="subject">Asunto</param>
        /// <param name="body">Cuerpo del correo</param>
        public bool enviarCorreo(string recipients, string copy_recipients, string subject, string body)
        {
            // Cleared first so that the result reflects only this call.
            ERROR = "";

            List<SqlParameter> parametros = new List<SqlParameter>();
            parametros.Add(new SqlParameter("@recipients", (object)recipients ?? DBNull.Value));

            string str_copy_recipients = "";
            // Only an exactly empty string skips CC; a null still adds the argument, sent as
            // DBNull.
            if (copy_recipients != "")
            {
                str_copy_recipients = " @copy_recipients = @copy_recipients, ";
                parametros.Add(new SqlParameter("@copy_recipients", (object)copy_recipients ?? DBNull.Value));
            }

            parametros.Add(new SqlParameter("@subject", (object)subject ?? DBNull.Value));
            parametros.Add(new SqlParameter("@body", (object)body ?? DBNull.Value));

            string sql = " EXEC msdb.dbo.sp_send_dbmail "
                        + " @profile_name = 'SQL-Server-Mail', "
                        + " @body_format = 'HTML', "
                        + " @recipients = @recipients, "
                        + str_copy_recipients
                        + " @subject = @subject, "
                        + " @body =  @body; ";

            try
            {
                // The returned table is ignored: database failures come back in ERROR as "(01)" or
                // "(02)", because Consulta catches its own exceptions.
                ejecutaConsulta(sql, parametros.ToArray());
            }
            catch (Exception ex)
            {
                ERROR = "(03) Error al intentar enviar el correo.\r\n" + ex.ToString();
                if (PRUEBAS) MessageBox.Show(ERROR);
            }
            // True only when no step in this call has set ERROR.
            return (ERROR == "");
        }

        /// <summary>
        /// Ejecutar SQL SERVER.
        /// </summary>
        /// <param name="txt_consulta">Texto en sql</param>
        /// <param name="parametros">Parámetros de la consulta</param>
        /// <returns>DataTable</returns>
        private DataTable ejecutaConsulta(string txt_consulta, SqlParameter[] parametros)
        {
            // Rejects very short text, for example "EXEC" (4 characters), with code "(01)".
            if (txt_consulta.Length < 5)
            {
                ERROR = "(01) Consulta Incorrecta: " + txt_consulta;
                if (PRUEBAS) MessageBox.Show(ERROR);
                return new DataTable();
            }

            // Copied because Consulta clears and refills the same DataTable on every call, which
            // would change the returned table later.
            DataTable dtEjecutaConsulta = EJECUTA_CONSULTA.ejecutaConsulta(txt_consulta, parametros).Copy();
            if (EJECUTA_CONSULTA.ERROR != "")
            {
                ERROR = "(02) Error: " + EJECUTA_CONSULTA.ERROR;
                if (PRUEBAS) MessageBox.Show(ERROR);
            }
            return dtEjecutaConsulta;
        }


    }
}
