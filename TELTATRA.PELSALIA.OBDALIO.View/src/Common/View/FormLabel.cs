/*
 * Shows one dangerous-good label read-only and lets the user request it by mail. Assigning Label
 * runs SetDataBinding, which adds layout and name to the caption, binds the name, layout and image
 * controls, and fills the package-size field once from GetSizeExpression. The request button fills
 * an HTML template from the label's properties and opens it in the default mail client, addressed
 * to the distributor for the current culture.
 */
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.Base.Templates;
using TELTATRA.PELSALIA.Services;
using TELTATRA.PELSALIA.Services.HTML;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using System;
using System.Net.Mail;
using System.Windows.Forms;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.View
{
    public partial class FormLabel : Form
    {
        #region Fields

        private DangerousGoodLabel label;

        #endregion
        #region Properties

        public DangerousGoodLabel Label
        {
            get { return label; }
            // Bindings are only added when a different object is assigned, and being protected,
            // this setter can only be used from this form or a subclass.
            protected set
            {
                if (label != value)
                {
                    label = value;
                    SetDataBinding();
                }
            }
        }

        #endregion
        #region Constructors

        public FormLabel(DangerousGoodLabel Label)
        {
            InitializeComponent();

            // This runs after InitializeComponent because the setter's binding step needs the
            // controls that InitializeComponent creates.
            this.Label = Label;
        }

        private void SetDataBinding()
        {
            if (Label != null)
            {
                Text += " - " + Label.Layout + " " + Label.Name;
                textIOName.DataBindings.Add("Value", Label, "Name");
                textIOLayout.DataBindings.Add("Value", Label, "Layout");
                pictureBoxImage.DataBindings.Add("Image", label, "Image");
                // The field is filled by a single assignment rather than a binding, so later
                // changes to the size or size type do not update it.
                textIOPackageSize.Value = GetSizeExpression();
            }
            else
                MessageBox.Show(Resources.Message_NoObjectGiven, this.Name, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
        }

        #endregion

        /// <summary>
        /// For example, width 100, height 50 and unit symbol "mm" give "100 x 50 mm", followed by
        /// the localized size-type wording in parentheses. Any other SizeType adds no suffix.
        /// </summary>
        private string GetSizeExpression()
        {
            string expression =
                    label.PackageSize.Width.ToString() + " x " + label.PackageSize.Height.ToString() + " " + label.PackageSizeUnit.Symbol;
            switch (label.SizeType)
            {
                case LabelSizeType.WidthByHeight:
                    expression += " (" + Resources.Expression_WidthByHeight + ")";
                    break;
                case LabelSizeType.HeightByWidth:
                    expression += " (" + Resources.Expression_HeightByWidth + ")";
                    break;
                case LabelSizeType.EdgeLengthByEdgeLength:
                    expression += " (" + Resources.Expression_EdgeLengthByEdgeLength + ")";
                    break;
                default:
                    break;
            }

            return expression;
        }
        #region EventHandling

        private void buttonRequestLabel_Click(object sender, EventArgs e)
        {
            HtmlModifier htmlModifier = new HtmlModifier();

            htmlModifier.LoadHtmlFromString(TemplateManager.GetHtmlTemplate("labelrequest.html"));

            htmlModifier.SetElementInnerHtmlByPropertyNamesAndTypes(this.Label);

            string distributorEmail = Distributor.GetFromCurrentCulture().Mail;

            // If the current user has no person or no email address, the distributor address is
            // used, so sender and receiver are then the same.
            string senderEmail = User.Get(Properties.Settings.Default.CurrentUserId).Person?.EmailAddress;
            if (string.IsNullOrEmpty(senderEmail))
                senderEmail = distributorEmail;

            HtmlMail mail = new HtmlMail()
            {
                Sender = new MailAddress(senderEmail)
            };
            mail.AddReceiver(new MailAddress(distributorEmail));
            mail.HtmlBody = htmlModifier.HtmlDocument.DocumentNode.InnerHtml;
            // The subject is taken from the template's head/title element, so the template must
            // contain one.
            mail.Subject = htmlModifier.HtmlDocument.DocumentNode.SelectSingleNode("//head/title").InnerText;
            mail.OpenWithDefaultMailClient();
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        #endregion
    }
}
