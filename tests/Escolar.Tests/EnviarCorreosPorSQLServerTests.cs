/*
 * Checks sending mail through the database. A successful HTML send must leave one stored .eml with
 * the expected envelope, To, Cc, sender and HTML body, and one 'sent' row in the Database Mail
 * log. A send with no recipients must return false, put the server's message in ERROR and store
 * nothing.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using EnviarCorreosPorSQLServer;
using Xunit;

namespace Escolar.Tests
{
    // 016: mail through Database Mail (msdb.dbo.sp_send_dbmail in the SQL Server stand-in), which hands it
    // to the SMTP stand-in; both are started by scripts/servicios.sh.
    public class EnviarCorreosPorSQLServerTests
    {
        static readonly string C = Bd.Cadena;

        /// <summary>The message the SMTP stand-in stored with this subject, or null.</summary>
        internal static string Correo(string asunto) =>
            Directory.GetFiles("/tmp/escolar-correo", "*.eml").Select(File.ReadAllText).FirstOrDefault(t => t.Contains("Subject: " + asunto + "\r\n"));

        [Fact]
        public void EnviarCorreo_llega_en_html_con_destinatarios_y_copia_y_queda_registrado()
        {
            // The GUID in the subject keeps this run's message apart from older .eml files in the
            // folder, since Correo returns the first file that matches.
            string asunto = "Prueba 016 " + Guid.NewGuid().ToString("N");
            var correo = new EnviarCorreoSQL(C, false);

            Assert.True(correo.enviarCorreo("alumno@example.org;tutor@example.org", "coordinacion@example.org", asunto, "<p>Inscripcion confirmada</p>"), correo.ERROR);
            Assert.Equal("", correo.ERROR);

            string eml = Correo(asunto);
            Assert.NotNull(eml);
            // The envelope lists the To addresses and then the Cc address. The semicolon list
            // passed in comes back joined with commas.
            Assert.Contains("X-Envelope-To: alumno@example.org, tutor@example.org, coordinacion@example.org\r\n", eml);
            Assert.Contains("To: alumno@example.org, tutor@example.org\r\n", eml);
            Assert.Contains("Cc: coordinacion@example.org\r\n", eml);
            Assert.Contains("From: \"Escolar\" <escolar@localhost>", eml);
            Assert.Contains("Content-Type: text/html", eml);
            Assert.Contains("<p>Inscripcion confirmada</p>", eml);

            // Consulta, the part's query helper, reads the Database Mail log.
            var consulta = new Consulta(C);
            DataTable dt = consulta.ejecutaConsulta("SELECT subject, recipients, copy_recipients, body_format, sent_status FROM sysmail_allitems");
            Assert.Equal("", consulta.ERROR);
            // Exactly one log row may carry this subject, and its recipients column keeps the
            // semicolon form passed to enviarCorreo.
            var fila = Assert.Single(dt.AsEnumerable(), r => (string)r["subject"] == asunto);
            Assert.Equal("alumno@example.org;tutor@example.org", fila["recipients"]);
            Assert.Equal("HTML", fila["body_format"]);
            Assert.Equal("sent", fila["sent_status"]);
        }

        [Fact]
        public void Sin_destinatarios_el_servidor_rechaza_y_ERROR_lo_dice()
        {
            string asunto = "Prueba 016 " + Guid.NewGuid().ToString("N");
            var correo = new EnviarCorreoSQL(C, false);

            // With an empty To and Cc the server procedure refuses. enviarCorreo then returns
            // false, and ERROR holds a '(02) Error: ' prefix plus the server's text naming the
            // recipient parameters.
            Assert.False(correo.enviarCorreo("", "", asunto, "<p>sin destino</p>"));
            Assert.StartsWith("(02) Error: ", correo.ERROR);
            Assert.Contains("@recipients, @copy_recipients, @blind_copy_recipients", correo.ERROR);
            // A refused send must not produce any .eml file.
            Assert.Null(Correo(asunto));

            // Consulta keeps a failed query's text in ERROR instead of throwing.
            var consulta = new Consulta(C);
            // A failing query gives back an empty table, not null.
            Assert.Empty(consulta.ejecutaConsulta("SELECT recipients FROM sysmail_noexiste").Rows);
            Assert.Contains("SqlException", consulta.ERROR);
        }
    }
}
