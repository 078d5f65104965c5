/*
 * Sends HTML mail with MimeKit and MailKit, using a System.Net SmtpClient only as a holder for
 * host, port and credentials. Each SendEmail builds a MimeMessage and adds recipients and
 * attachment files through a BodyBuilder. It then opens a new MailKit connection, authenticates,
 * sends, and disposes the client in a finally block. The first overload takes cc and bcc as
 * address-list strings. The second takes arrays, accepts several addresses in emailTo, and records
 * progress in a ref log string.
 */
using System;
using System.Collections.Generic;
using System.Net.Mail;

namespace EmailerMailKit
{
    public class EmailSender
    {
        private SmtpClient _smtpClient { get; set; }
        private string _emailFrom { get; set; }
        public EmailSender(SmtpClient smtpClient, string emailFrom)
        {
            _smtpClient = smtpClient;
            _emailFrom = emailFrom;
        }
        /// <summary>
        /// cc and bcc must be non-null because Trim is called on them; a string that is blank after
        /// trimming adds no recipients.
        /// </summary>
        public void SendEmail(string emailTo, string subject, string message, string cc, string bcc, String[] attachment)
        {
            var email = new MimeKit.MimeMessage();
            email.From.Add(new MimeKit.MailboxAddress("", _emailFrom));
            email.To.Add(new MimeKit.MailboxAddress("", emailTo));
            email.Subject = subject;
            var bodyBuilder = new MimeKit.BodyBuilder();
            bodyBuilder.HtmlBody = message;

            if (!cc.Trim().Equals(""))
            { 
                // Parse accepts a whole address list, so a string with two comma-separated
                // addresses adds two Cc entries; malformed input throws and stops the send.
                foreach (MimeKit.InternetAddress address in MimeKit.InternetAddressList.Parse(cc))
                {
                    email.Cc.Add(address);
                }
            }
            if (!bcc.Trim().Equals("")) {
                foreach (MimeKit.InternetAddress address in MimeKit.InternetAddressList.Parse(bcc))
                {
                    email.Bcc.Add(address);
                }
            }
           
           
            if (attachment.Length > 0)
            {
                foreach (String file in attachment)
                {
                    // Adding by path reads the file from disk, so a missing file throws before any
                    // connection is opened.
                    bodyBuilder.Attachments.Add(file);
                }
            }
            // ToMessageBody builds the body from what the builder holds now, so it must come after
            // every attachment is added.
            email.Body = bodyBuilder.ToMessageBody();
            MailKit.Net.Smtp.SmtpClient emailClient = new MailKit.Net.Smtp.SmtpClient();
            try
            {
                // The callback accepts the server certificate only when validation reports no
                // policy errors.
                emailClient.ServerCertificateValidationCallback = (s, c, h, e) => e == System.Net.Security.SslPolicyErrors.None;
                //de esta forma no provoca error en el servidor para que no se autentique
                emailClient.AuthenticationMechanisms.Remove("XOAUTH2");
                //conexion para que no marque erro de timeout
                emailClient.Timeout = 10000; // 10 seconds

                // Connects on the port configured in the SmtpClient.
                emailClient.Connect(_smtpClient.Host, _smtpClient.Port, MailKit.Security.SecureSocketOptions.Auto);
                // For a NetworkCredential, GetCredential returns the credential itself, giving the
                // user name and password set in Correo.Enviar.
                emailClient.Authenticate(_smtpClient.Credentials.GetCredential(_smtpClient.Host,_smtpClient.Port,null).UserName, _smtpClient.Credentials.GetCredential(_smtpClient.Host, _smtpClient.Port, null).Password);

                emailClient.Send(email);
                emailClient.DisconnectAsync(true);
            }
            finally
            {
                // Disposing in finally releases the connection even when connect, authenticate or
                // send throws, and the exception still reaches the caller.
                emailClient.Dispose();
            }
        }
        /// <summary>
        /// Sends the message and appends a line to log for each step. A bad CC or BCC entry is
        /// logged and skipped, but an attachment, connect, authentication or send failure is thrown
        /// to the caller.
        /// </summary>
        public void SendEmail(string emailTo, string subject, string message, string[] cc, string[] bcc, String[] attachment,ref string log)
        {
            var email = new MimeKit.MimeMessage();
            email.From.Add(new MimeKit.MailboxAddress("", _emailFrom));

            // emailTo is parsed as an address list, so one string may carry several To recipients.
            foreach (MimeKit.InternetAddress address in MimeKit.InternetAddressList.Parse(emailTo))
            {
                email.To.Add(address);
            }
            log = log+ "Para = " + email.To.ToString(true) + "  \n";
            
            email.Subject = subject;
            var bodyBuilder = new MimeKit.BodyBuilder();
            bodyBuilder.HtmlBody = message;
          

           // A null or empty cc skips this block. Each entry is parsed on its own, so a bad entry
           // is logged with its exception and the others are still added.
           if( cc != null)
             if( cc.Length > 0)
            {
                foreach (String entry in cc)
                {
                    if (!entry.Trim().Equals(""))
                    {
                        try
                        {
                            foreach (MimeKit.InternetAddress address in MimeKit.InternetAddressList.Parse(entry))
                            {
                                email.Cc.Add(address);
                            }
                            // The whole Cc list so far is logged after each entry, so with two
                            // entries the first address appears in both log lines.
                            log = log + "--Con copia = " + email.Cc.ToString(true) + "  \n";
                        }
                        catch (Exception e)
                        {
                            log = log + "--Error al agregar con copia= " + entry + e + "  \n";

                        }
                    }
                }

            }
            // Handled the same way as cc, except successful BCC additions are not written to the
            // log.
            if (bcc != null)
                if (bcc.Length > 0)
            {
                foreach (String entry in bcc)
                {
                    if (!entry.Trim().Equals(""))
                    {
                        try
                        {
                            foreach (MimeKit.InternetAddress address in MimeKit.InternetAddressList.Parse(entry))
                            {
                                email.Bcc.Add(address);
                            }
                        }
                        catch (Exception e)
                        {
                            log = log + "--Error al agregar bcc= " + entry + e + "  \n";

                        }
                    }
                }

            }
            // A null attachment array throws here. An attachment that fails is logged and thrown to
            // the caller, so no mail goes out without it.
            if (attachment.Length > 0)
            {
                try {
                    foreach (String file in attachment)
                    {
                        bodyBuilder.Attachments.Add(file);
                    }
                } catch (Exception e)
                {
                    log = log + "--Error al agregar bcc= " + cc + e + "  \n";
                    throw;
                }

            }
            email.Body = bodyBuilder.ToMessageBody();

            // A new MailKit client is made on every call; its timeout of 50000 ms is five times
            // the first overload's.
            MailKit.Net.Smtp.SmtpClient emailClient = new MailKit.Net.Smtp.SmtpClient();
           
            {
                try
                {
                    emailClient.ServerCertificateValidationCallback = (s, c, h, e) => e == System.Net.Security.SslPolicyErrors.None;
                    //de esta forma no provoca error en el servidor para que no se autentique
                    emailClient.AuthenticationMechanisms.Remove("XOAUTH2");
                    //conexion para que no marque erro de timeout
                    emailClient.Timeout = 50000; // 50 seconds
                    // Each log line is written before its step, so when an exception escapes, the
                    // last "Se procederá" line without a matching success line shows which step
                    // failed.
                    log = log + "--Se procederá a conectar con el host"+ _smtpClient.Host+ "  \n";
                    // SecureSocketOptions.Auto lets MailKit choose the TLS mode from the port and
                    // what the server offers.
                    emailClient.Connect(_smtpClient.Host, _smtpClient.Port, MailKit.Security.SecureSocketOptions.Auto);
                    log = log + "--Host Conectado\n";
                    log = log + "--Se procederá a la autenticación puerto + " + _smtpClient.Port +" \n";
                    emailClient.Authenticate(_smtpClient.Credentials.GetCredential(_smtpClient.Host, _smtpClient.Port, null).UserName, _smtpClient.Credentials.GetCredential(_smtpClient.Host, _smtpClient.Port, null).Password);
                    log = log + "--Autenticado Correctamente\n";
                    log = log + "--Se procederá a enviar el correo\n";
                    
                    emailClient.Send(email);
                    log = log + "--Correo Enviado \n";
                    log = log + "--Se procederá a desconectar del servidor \n";
                    emailClient.DisconnectAsync(true);
                    log = log + "--Desconectado Correctamente \n";
                }
                finally
                {
                    emailClient.Dispose();
                }
            }
        }
       
    }
}
