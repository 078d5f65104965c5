/*
 * Sends one message built from the properties set on a Correo instance. Enviar turns the settings
 * into a System.Net SmtpClient that carries host, port and credentials, and hands it to
 * EmailerMailKit.EmailSender, which does the SMTP work. When asked, it then deletes the attachment
 * files from disk. Destinatario, Asunto, Body, CC, BCC and Adjuntos must be set before Enviar. A
 * null configuration makes either overload return without doing anything.
 */
using System;
using System.Net;
using System.Net.Mail;

namespace Emailer
{
    public class Correo
    {


        public void Enviar(ConfiguracionCorreo _configuracionCorreo, ref string log, bool eliminarAdjuntos)
        {
            if (_configuracionCorreo != null)
            {

                SmtpClient client = new SmtpClient(_configuracionCorreo.host, _configuracionCorreo.puerto);
                client.Credentials = new NetworkCredential(_configuracionCorreo.CredencialMail, _configuracionCorreo.CredencialPassword);
               // The MailKit sender reads Host, Port and Credentials back from this client when it
               // connects, so these lines are where the connection settings take effect.
               EmailerMailKit.EmailSender emailSender = new EmailerMailKit.EmailSender(client, _configuracionCorreo.CorreoDeEnvio);

                emailSender.SendEmail(Destinatario, Asunto, Body, CC, BCC, Adjuntos, ref log);
                // Attachments are deleted only when eliminarAdjuntos is true. A null Adjuntos
                // throws here, and a send failure skips the deletion.
                if (eliminarAdjuntos)
                foreach (String s in Adjuntos)
                {
                    try
                    {
                        System.IO.File.Delete(s);
                    }
                    catch (Exception e)
                    {
                        // A failed delete adds a line to log, and the loop goes on to the next
                        // file.
                        log = log + "No se pude eliminar el archivo adjunto \n";
                    }
                }

            }
        }
        /// <summary>
        /// Same steps as the overload above, but the sender's log lives only in a local and is
        /// discarded, and failed deletions are ignored silently.
        /// </summary>
        public void Enviar(ConfiguracionCorreo _configuracionCorreo, bool eliminarAdjuntos)
        {
            if (_configuracionCorreo != null)
            {

                SmtpClient client = new SmtpClient(_configuracionCorreo.host, _configuracionCorreo.puerto);
                client.Credentials = new NetworkCredential(_configuracionCorreo.CredencialMail, _configuracionCorreo.CredencialPassword);
                EmailerMailKit.EmailSender emailSender = new EmailerMailKit.EmailSender(client, _configuracionCorreo.CorreoDeEnvio);
                string log = "";
                emailSender.SendEmail(Destinatario, Asunto, Body, CC, BCC, Adjuntos, ref log);
                if (eliminarAdjuntos)
                foreach (String s in Adjuntos)
                {
                    try
                    {
                        System.IO.File.Delete(s);
                    }
                    catch 
                    {
                    }
                }

            }
        }
        public String Destinatario { get; set; }
        public String[] CC { get; set; }
        public String Asunto { get; set; }
        public String Body { get; set; }
        public String[] BCC { get; set; }
        public String[] Adjuntos { get; set; }
    }
}
