using System.Net;
using System.Net.Mail;
using System.Text;
using TELTATRA.PELSALIA.Services;
using License = TELTATRA.PELSALIA.App.Security.License;

namespace TELTATRA.PELSALIA.Base.App
{
    /// <summary>
    /// The order of a licence: a mail to the distributor naming the licence wanted and the client
    /// who orders it. It opens in the desktop's mail program, to be checked and sent from there.
    /// </summary>
    public class LicenseOrder
    {
        private readonly License license;
        private readonly Client.Client client;

        public LicenseOrder(License License, Client.Client Client)
        {
            license = License;
            client = Client;
        }

        /// <summary>
        /// The client's contact person sends the mail; without a valid address the distributor's
        /// own address stands in, because a mail needs a sender.
        /// </summary>
        public void ShowOrderMail()
        {
            Distributor distributor = Distributor.GetFromCurrentCulture();
            string senderEmail = client?.ContactPerson?.EmailAddress;
            HtmlMail mail = new HtmlMail()
            {
                Sender = new MailAddress(HtmlMail.IsValidEmailAddress(senderEmail) ? senderEmail : distributor.Mail),
                Subject = Properties.Resources.LicenseOrder_OrderMailSubject,
                HtmlBody = GetOrderText()
            };
            mail.AddReceiver(new MailAddress(distributor.Mail));
            mail.OpenWithDefaultMailClient();
        }

        private string GetOrderText()
        {
            StringBuilder text = new StringBuilder();
            AppendLine(text, license.ProductName);
            AppendLine(text, license.LicenseType);
            AppendLine(text, license.PeriodTimeInMonths + " Monate");
            if (license.IsServerVersion())
                AppendLine(text, license.MaximumCountOfUsers + " Benutzer");
            text.Append("<br>");
            AppendLine(text, client?.OwnerAdress?.FullPostAdress);
            text.Append("<br>");
            AppendLine(text, client?.ContactPerson?.FullPersonData);
            return text.ToString();
        }

        private static void AppendLine(StringBuilder Text, string Line)
        {
            if (!string.IsNullOrEmpty(Line))
                Text.Append(WebUtility.HtmlEncode(Line).Replace(System.Environment.NewLine, "<br>")).Append("<br>");
        }
    }
}
