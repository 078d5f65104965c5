/*
 * Holds SMTP settings: host, port, login, sender address, plus CC and BCC strings that
 * Correo.Enviar does not read.
 */
namespace Emailer
{
    public class ConfiguracionCorreo
    {
        public int puerto { get; set; }
        public string host { get; set; }
        public string CredencialMail { get; set; }
        public string CredencialPassword { get; set; }
        public string CorreoDeEnvio { get; set; }
        public string CC { get; set; }
        public string BCC { get; set; }
    }
}
