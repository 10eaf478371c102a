/*
 * Sends an HTML e-mail with optional file attachments over SMTP, using the port, host and SSL flag
 * from the application settings. Each instance holds the sender account and password, taken from
 * the settings by the parameterless constructor or given by the caller. Envia_Correo checks both
 * recipients, builds the message, attaches the files listed in one string, sends it and returns a
 * Boolean for the outcome. When pruebas is true it also shows the outcome in a message box.
 */
using System;

using System.Net.Mail;
using System.Windows.Forms;

namespace EnviarArchivosAdjuntos
{
    public class Enviar
    {
        // Server, sender and password come from the settings (Properties/Settings.settings).
        private static readonly short PORT = Properties.Settings.Default.PORT;
        private static readonly string HOST = Properties.Settings.Default.HOST;
        private static readonly string CORREO_ENVIO = Properties.Settings.Default.CORREO_ENVIO;
        private static readonly string PASS = Properties.Settings.Default.PASS;

        /// <summary>
        /// Used both as the From address and as the SMTP login name.
        /// </summary>
        private string correoEnvia;
        private string password;

        /// <summary>
        /// Uses the sender account and password of the settings.
        /// </summary>
        public Enviar()
        {
            correoEnvia = CORREO_ENVIO;
            password = PASS;
        }

        public Enviar(string correoEnvia, string password)
        {
            this.correoEnvia = correoEnvia;
            this.password = password;
        }


        /// <summary>
        /// Returns false when either recipient is null or empty, or when building the attachments
        /// or sending throws. Returns true only after Send returns.
        /// </summary>
        public Boolean Envia_Correo( string correoCopia1, string correoCopia2, string asunto,  string contenido, string ruta,  string archivos, Boolean pruebas)
        {
            MailMessage correo = new MailMessage();
            Attachment archivador = null;

            System.Net.Mail.SmtpClient envia = new System.Net.Mail.SmtpClient();

            envia.Port = PORT;
            envia.Host = HOST;
            envia.Credentials = new System.Net.NetworkCredential(correoEnvia, password);
            envia.EnableSsl = Properties.Settings.Default.SSL;

            // The checks run before any address is added, so a missing recipient returns without
            // touching the network.
            if(string.IsNullOrEmpty(correoCopia1))
            {
                if (pruebas == true) MessageBox.Show("falta correoCopia1", "Error", MessageBoxButtons.OK);
                return false;
            }
            else if(string.IsNullOrEmpty(correoCopia2))
            {
                if (pruebas == true) MessageBox.Show("falta correoCopia2", "Error", MessageBoxButtons.OK);
                return false;
            }
            else
            {
                correo.From = new MailAddress(correoEnvia);
                correo.To.Add(correoCopia1);
                correo.To.Add(correoCopia2);
                // For asunto "Informe" the subject becomes "correo: Informe".
                correo.Subject = "correo: " + asunto;
                correo.Body = contenido;
                correo.IsBodyHtml = true;
                correo.Priority = MailPriority.High;

                try
                {
                    if (archivos != null && (archivos != ""))
                    {
                        // Without a '*', the whole string is one file name.
                        if (archivos.Contains("*") == false)
                        {
                            // ruta is joined to the name with no separator added, so it must end
                            // in one, as "C:\docs\" plus "a.pdf".
                            archivador = new Attachment(ruta + archivos, System.Net.Mime.MediaTypeNames.Application.Octet);
                            correo.Attachments.Add(archivador);
                        }
                        else
                        {
                            short i;
                            string archivo = "";

                            // Splits on '*' by hand. For "a.pdf*b.txt", the inner loop collects
                            // "a.pdf" and stops with i=5 on the '*', and i then becomes 6. The
                            // next pass collects "b.txt" and ends with i=10, the last index, so
                            // the loop breaks. A trailing '*' also ends the loop after the last
                            // name.
                            for (i = 0; i < archivos.Length; )
                            {
                                archivo = "";
                                for (int j = i; j < archivos.Length; j++)
                                {
                                    if (archivos[j] == '*')
                                    {
                                        // The checked casts throw OverflowException past the range
                                        // of short (beyond 32767 characters), which the catch
                                        // turns into false.
                                        i = checked((short) j);
                                        break;
                                    }
                                    archivo += archivos[j];
                                    i = checked((short) j);
                                }
                                archivador = new Attachment(ruta + archivo, System.Net.Mime.MediaTypeNames.Application.Octet);
                                correo.Attachments.Add(archivador);
                                if (i < archivos.Length-1) i++;
                                else break;
                            }
                        }
                    }

                   
                    // Send throws on an SMTP failure, which lands in the catch below.
                    envia.Send(correo);
                    if (pruebas == true) MessageBox.Show("Su mensaje de correo ha sido enviado.", "Correo enviado", MessageBoxButtons.OK);
                }
                catch (Exception ex)
                {
                    if (pruebas == true) MessageBox.Show("Error: " + ex.Message, "Error al enviar correo", MessageBoxButtons.OK); 
                    // Disposing on failure releases the files opened by the attachments.
                    if (archivador != null) { archivador.Dispose(); archivador = null; }
                    if (correo != null) { correo.Dispose(); correo = null; }
                    return false;
                }

                //Limpiar adjunto
                if (archivador != null) 
                {
                    // archivador holds only the last attachment created. The others are released
                    // through the Attachments collection and the message disposal below.
                    archivador.ContentStream.Close();
                    if (archivador.ContentStream != null) archivador.ContentStream.Dispose();
                    if (archivador != null) { archivador.Dispose(); archivador = null; }
                }

                if (correo.Attachments != null) correo.Attachments.Dispose();
                if (correo != null) { correo.Dispose(); correo = null; }
                envia = null;
                //Fin limpiar adjunto

                return true;
                
            }
        }
    }
}
