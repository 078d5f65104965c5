/*
 * Sends HTML mail through System.Net.Mail.SmtpClient, with the client and sender address given at
 * construction. The first SendEmail takes one CC and one BCC address; the second takes arrays and
 * turns on SSL. Both set ServicePointManager to TLS 1.2, which affects the whole process.
 */
using System;
using System.Net;
using System.Net.Mail;

namespace Emailer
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

        public void SendEmail(string emailTo, string subject, string message, string cc, string bcc, String[] attachment)
        {
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12; ;
            var email = new MailMessage(_emailFrom, emailTo, subject, message) { IsBodyHtml = true };
            // new MailAddress throws on null, empty or malformed input, so cc and bcc must each
            // hold one valid address.
            email.CC.Add(new MailAddress(cc));
            email.Bcc.Add(new MailAddress(bcc));
            if (attachment.Length > 0)
            {

                foreach (String file in attachment)
                {
                    email.Attachments.Add(new Attachment(file));
                }
            }
            _smtpClient.Send(email);
        }
        public void SendEmail(string emailTo, string subject, string message,string[] cc,string[] bcc, String[] attachment)
        {
           
            var email = new MailMessage(_emailFrom, emailTo, subject, message) { IsBodyHtml = true };
            // cc, bcc and attachment must not be null; an empty array simply skips its loop.
            if (cc.Length > 0)
            {
                
                foreach (String address in cc)
                {
                    email.CC.Add(new MailAddress(address));
                }
            }
            if (bcc.Length > 0)
            {
                
                foreach (String address in bcc)
                {
                    email.Bcc.Add(new MailAddress(address));
                }
            }
            if (attachment.Length > 0)
            {
                
                foreach (String file in attachment)
                {
                    email.Attachments.Add(new Attachment(file));
                }
            }
            // EnableSsl is set on the shared client, so it stays on for later sends through the
            // same instance, including ones made by the first overload.
            _smtpClient.EnableSsl = true;
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12; ;
            _smtpClient.Send(email);

        }
    }
}
