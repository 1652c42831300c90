namespace TELTATRA.PELSALIA.Services
{
    using System;
    using System.Collections.Generic;
    using System.Diagnostics;
    using System.IO;
    using System.Linq;
    using System.Net.Mail;
    using System.Text;

    /// <summary>
    /// A mail with an HTML body. Send hands it to the SMTP server that the program's configuration
    /// file names (system.net/mailSettings/smtp: host, port and the default sender).
    /// OpenWithDefaultMailClient writes it as an unsent .eml file and opens that with the
    /// desktop's mail program.
    /// </summary>
    public class HtmlMail
    {
        private readonly List<MailAddress> receivers = new List<MailAddress>();

        public MailAddress Sender { get; set; }

        public string Subject { get; set; } = string.Empty;

        public string HtmlBody { get; set; } = string.Empty;

        public void AddReceiver(MailAddress Receiver)
        {
            receivers.Add(Receiver);
        }

        /// <summary>
        /// True for a plain address such as "name@example.org"; null, empty text and display
        /// names ("Name &lt;name@example.org&gt;") are not valid.
        /// </summary>
        public static bool IsValidEmailAddress(string EmailAddress)
        {
            if (string.IsNullOrWhiteSpace(EmailAddress))
                return false;
            try
            {
                return new MailAddress(EmailAddress).Address == EmailAddress.Trim();
            }
            catch (FormatException)
            {
                return false;
            }
        }

        /// <summary>
        /// False when the server is not reachable or refuses the mail, or no server is configured.
        /// </summary>
        public bool Send()
        {
            using (MailMessage message = CreateMailMessage())
            using (SmtpClient smtpClient = new SmtpClient())
            {
                try
                {
                    smtpClient.Send(message);
                    return true;
                }
                catch (SmtpException)
                {
                    return false;
                }
                catch (InvalidOperationException)
                {
                    return false;
                }
            }
        }

        /// <summary>
        /// The header X-Unsent makes mail programs open the file as a draft to be sent.
        /// </summary>
        public void OpenWithDefaultMailClient()
        {
            string folder = Path.Combine(Path.GetTempPath(), "HtmlMail", Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(folder);
            using (MailMessage message = CreateMailMessage())
            using (SmtpClient smtpClient = new SmtpClient() { DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, PickupDirectoryLocation = folder })
            {
                message.Headers.Add("X-Unsent", "1");
                smtpClient.Send(message);
            }
            OpenWithDesktop(Directory.GetFiles(folder, "*.eml").Single());
        }

        /// <summary>
        /// Opens a file with the program the desktop associates with it. Mono's shell execute fails
        /// for documents on Linux, so there the desktop's opener xdg-open is started directly.
        /// </summary>
        internal static Process OpenWithDesktop(string Filename)
        {
            if (Environment.OSVersion.Platform == PlatformID.Unix)
                return Process.Start(new ProcessStartInfo("xdg-open", "\"" + Filename + "\"") { UseShellExecute = false });
            return Process.Start(Filename);
        }

        private MailMessage CreateMailMessage()
        {
            MailMessage message = new MailMessage();
            if (Sender != null)
                message.From = Sender;
            foreach (MailAddress receiver in receivers)
                message.To.Add(receiver);
            message.Subject = Subject;
            message.SubjectEncoding = Encoding.UTF8;
            message.Body = HtmlBody;
            message.BodyEncoding = Encoding.UTF8;
            message.IsBodyHtml = true;
            return message;
        }
    }
}
