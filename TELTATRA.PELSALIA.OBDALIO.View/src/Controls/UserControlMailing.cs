namespace TELTATRA.PELSALIA.OBDALIO.View.Controls
{
    using System;
    using System.Linq;
    using System.Net;
    using System.Net.Mail;
    using System.Windows.Forms;
    using TELTATRA.PELSALIA.OBDALIOControllerFactory;
    using TELTATRA.PELSALIA.Services;
    using Message = TELTATRA.PELSALIA.Base.App.Message;

    /// <summary>
    /// The receivers of a mailing about an import or a tour, typed as addresses separated by
    /// ';'. SendMails sends one mail to each receiver through HtmlMail; Save hands the mailing,
    /// unsent, to the desktop's mail program.
    /// </summary>
    public class UserControlMailing : UserControl
    {
        private readonly Label labelReceivers;
        private readonly TextBox textBoxReceivers;

        public OBDALIO_Import Import { get; private set; }

        public Tour Tour { get; private set; }

        public UserControlMailing()
        {
            labelReceivers = new Label { Text = "Empfänger", Dock = DockStyle.Left, Width = 90, TextAlign = System.Drawing.ContentAlignment.MiddleLeft };
            textBoxReceivers = new TextBox { Dock = DockStyle.Fill };
            Controls.Add(textBoxReceivers);
            Controls.Add(labelReceivers);
            Height = textBoxReceivers.PreferredHeight;
        }

        public void Fill(OBDALIO_Import Import, Tour Tour)
        {
            this.Import = Import;
            this.Tour = Tour;
        }

        private string[] Receivers
        {
            get { return textBoxReceivers.Text.Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries).Select(receiver => receiver.Trim()).Where(receiver => receiver.Length > 0).ToArray(); }
        }

        /// <summary>
        /// False, with a message, when there is no receiver, an address is not valid or a mail
        /// could not be sent.
        /// </summary>
        public bool SendMails(string Subject, string Text)
        {
            if (!HasValidReceivers())
                return false;
            foreach (string receiver in Receivers)
            {
                HtmlMail mail = CreateMail(Subject, Text);
                mail.AddReceiver(new MailAddress(receiver));
                if (!mail.Send())
                {
                    Message.ShowError(receiver);
                    return false;
                }
            }
            return true;
        }

        public void Save(string Subject, string Text)
        {
            if (!HasValidReceivers())
                return;
            HtmlMail mail = CreateMail(Subject, Text);
            foreach (string receiver in Receivers)
                mail.AddReceiver(new MailAddress(receiver));
            mail.OpenWithDefaultMailClient();
        }

        private bool HasValidReceivers()
        {
            if (Receivers.Length == 0 || !Receivers.All(HtmlMail.IsValidEmailAddress))
            {
                Message.ShowError(Properties.Resources.Message_WrongEmailFormat);
                return false;
            }
            return true;
        }

        /// <summary>
        /// The text is written as HTML with its line breaks kept.
        /// </summary>
        private static HtmlMail CreateMail(string Subject, string Text)
        {
            return new HtmlMail()
            {
                Subject = Subject,
                HtmlBody = WebUtility.HtmlEncode(Text ?? string.Empty).Replace("\r\n", "\n").Replace("\n", "<br>")
            };
        }
    }
}
