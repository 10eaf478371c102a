/*
 * Sends mail with two text attachments through Enviar and reads the delivered message back with
 * EnviarCorreosPorSQLServerTests.Correo, matching it by a unique subject. Carpeta creates a fresh
 * temporary folder with known file contents, and B64 produces the base64 text each attachment is
 * expected to carry. A second test checks that a missing recipient or a refused login returns
 * false and delivers nothing.
 */
using System;
using System.IO;
using System.Text;
using EnviarArchivosAdjuntos;
using Xunit;

namespace Escolar.Tests
{
    // 028: mail with attachments through the SMTP server of its settings (the SMTP stand-in on 127.0.0.1:2525,
    // account escolar@localhost / escolar, started by scripts/servicios.sh).
    public class EnviarArchivosAdjuntosTests
    {
        static string Carpeta()
        {
            // The path ends with the separator so that ruta plus a file name forms a full path
            // here. The same string is passed as the attachment folder.
            string ruta = Path.Combine(Path.GetTempPath(), "adjuntos-028-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
            Directory.CreateDirectory(ruta);
            File.WriteAllText(ruta + "boleta.txt", "Calificaciones del semestre");
            File.WriteAllText(ruta + "horario.csv", "lunes;7-9;A101");
            return ruta;
        }

        /// <summary>
        /// The contents are short enough that their base64 text fits on one encoded line, so a
        /// plain substring search finds it.
        /// </summary>
        static string B64(string s) => Convert.ToBase64String(Encoding.UTF8.GetBytes(s));

        [Fact]
        public void Envia_Correo_llega_con_dos_destinatarios_prioridad_alta_y_los_adjuntos_de_la_lista()
        {
            // A GUID in the subject lets Correo pick this message out from mail left by earlier
            // runs.
            string asunto = "Prueba 028 " + Guid.NewGuid().ToString("N");
            string ruta = Carpeta();

            // Attachment names are joined with "*" and resolved against ruta.
            Assert.True(new Enviar().Envia_Correo("alumno@example.org", "tutor@example.org", asunto, "<p>Adjunto su boleta</p>", ruta, "boleta.txt*horario.csv", false));

            string eml = EnviarCorreosPorSQLServerTests.Correo("correo: " + asunto);
            Assert.NotNull(eml);
            // The envelope sender is the account from the default settings, since no credentials
            // are passed to the constructor.
            Assert.Contains("X-Envelope-From: escolar@localhost\r\n", eml);
            // Both recipients appear in a single To header.
            Assert.Contains("To: alumno@example.org, tutor@example.org\r\n", eml);
            Assert.Contains("X-Priority: 1", eml);
            Assert.Contains("text/html", eml);
            Assert.Contains("<p>Adjunto su boleta</p>", eml);
            Assert.Contains("filename=boleta.txt", eml);
            Assert.Contains(B64("Calificaciones del semestre"), eml);
            Assert.Contains("filename=horario.csv", eml);
            Assert.Contains(B64("lunes;7-9;A101"), eml);
        }

        [Fact]
        public void Sin_segundo_destinatario_o_con_clave_mala_no_se_envia()
        {
            string asunto = "Prueba 028 " + Guid.NewGuid().ToString("N");
            string ruta = Carpeta();

            // An empty second recipient makes Envia_Correo return false.
            Assert.False(new Enviar().Envia_Correo("alumno@example.org", "", asunto, "<p>x</p>", ruta, "boleta.txt", false));
            // The server refuses the login (535), so nothing is sent.
            Assert.False(new Enviar("escolar@localhost", "otra").Envia_Correo("alumno@example.org", "tutor@example.org", asunto, "<p>x</p>", ruta, "boleta.txt", false));
            // Neither failed attempt delivered a message with this subject.
            Assert.Null(EnviarCorreosPorSQLServerTests.Correo("correo: " + asunto));
        }
    }
}
