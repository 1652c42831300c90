/*
 * Shows the active license in read-only fields and lets the user import a license file or start a
 * license or user order. The constructor fetches the instance from License.GetInstance, and
 * SetDataBinding copies its values into the controls. The import handler installs the new license,
 * fetches the instance again and re-runs SetDataBinding before it checks validity. Both order
 * buttons open the setup wizard in change-license mode with CustomClient; on OK they hand the
 * chosen license and the wizard's client to LicenseOrder, which shows the order mail.
 */
using System;
using System.Data.Objects;
using System.Drawing.Printing;
using System.Windows.Forms;
using TELTATRA.PELSALIA.App.Security;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using TELTATRA.PELSALIA.OBDALIO.View.Wizards;
using TELTATRA.PELSALIA.OBDALIOControllerFactory;
using Message = TELTATRA.PELSALIA.Base.App.Message;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    public partial class FormLicense : Form
    {
        #region Fields

        private const string USER_ORDERFORM_ONLINE_URI = "http://orders.example/?user";
        /// <summary>
        /// License shown by the form; it is fetched again after each import so the display follows
        /// the license that SetLicense installed.
        /// </summary>
        private License activeLicense;

        #endregion

        #region Constructors & Destructors

        public FormLicense()
        {
            // Must run before SetDataBinding, which writes into the controls created here.
            InitializeComponent();
            activeLicense = License.GetInstance();
            SetDataBinding();
        }

        #endregion

        #region Commands

        #region Property Command

        /// <summary>
        /// Set by the caller before an order button is used; both order handlers pass it unchanged
        /// to the setup wizard.
        /// </summary>
        public Client CustomClient { get; set; }

        #endregion

        #endregion

        #region Control Behaviour

        #region Methods

        /// <summary>
        /// This is a one-way copy, not real data binding: the controls hold snapshots and change
        /// only when this method is called again. The user-order button and the product id both
        /// depend on IsServerVersion, so a non-server license disables ordering users. Dates use
        /// the current culture's short date format.
        /// </summary>
        private void SetDataBinding()
        {
            this.textIOLicenseType.Value = activeLicense.LicenseType;
            this.textIOMaximumCountOfUsers.Value = activeLicense.MaximumCountOfUsers.ToString(); ;
            this.buttonOrderUsers.Enabled = activeLicense.IsServerVersion();
            this.maskedTextBoxProductId.Text = Serial.GetProductId(activeLicense.IsServerVersion());
            this.maskedTextBoxLicenseKey.Text = activeLicense.ActivationKey;
            this.textIOActivationDate.Value = activeLicense.ActivationDate.ToShortDateString();
            this.textIOLicenseIsValidUntilDate.Value = activeLicense.GetLicenseExpiringDate().ToShortDateString();
        }

               
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void buttonOk_Click(object sender, EventArgs e)
        {
            // Closes only if every child control validates; otherwise the form stays open and the
            // missing-input message is shown.
            if (ValidateChildren()) { Close(); }
            else
                Message.ShowMissingMandatoryInput();
        }

        private void buttonOrderLicense_Click(object sender, EventArgs e)
        {
            FormSetupWizard license = new FormSetupWizard(SetupMode.ChangeLicense, false, string.Empty, this.CustomClient);
            // The wizard is modal; an order is built only when it returns OK, and any other result
            // does nothing.
            if (license.ShowDialog() == DialogResult.OK)
            {
                LicenseOrder order = new LicenseOrder(license.GetSelectedLicense(), license.Client); order.ShowOrderMail();
            }
        }

        private void buttonOrderUsers_Click(object sender, EventArgs e)
        {
            FormSetupWizard license = new FormSetupWizard(SetupMode.ChangeLicense, false, string.Empty, this.CustomClient);
            // Same flow as ordering a license: no order unless the wizard returns OK.
            if (license.ShowDialog() == DialogResult.OK)
            {
                LicenseOrder order = new LicenseOrder(license.GetSelectedLicense(), license.Client); order.ShowOrderMail();
            }
        }

        private void buttonImportLicenseData_Click(object sender, EventArgs e)
        {
            OpenFileDialog openFileDialog = new OpenFileDialog();
            openFileDialog.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal);
            openFileDialog.Filter = Resources.OpenDialogFilter_XmlFiles + "|";
            openFileDialog.FilterIndex = 0;
            openFileDialog.RestoreDirectory = true;
            openFileDialog.Multiselect = false;
            // Cancelling the file dialog leaves the license and display untouched.
            if (openFileDialog.ShowDialog() == DialogResult.OK)
            {
                // The license is installed and displayed before it is checked, so a file that
                // fails validation still replaces the active license; the message boxes below only
                // report the result.
                License.SetLicense(License.LoadFromXml(openFileDialog.FileName));
                activeLicense = License.GetInstance();
                SetDataBinding();                
                License.Validation Check = activeLicense.IsValid();
                // Each failure shows its message and returns early. Any other validation result
                // falls through to the success message.
                if (Check == License.Validation.WrongActivationKey)
                {
                    MessageBox.Show(Resources.Message_WrongActivationKey, Resources.MessageBoxCaption_LicenseError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
                else if (Check == License.Validation.WrongChecksumHash)
                {
                    MessageBox.Show(Resources.Message_WrongChecksumHash, Resources.MessageBoxCaption_LicenseError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
                else if (Check == License.Validation.Expired)
                {
                    // Unlike the two other failures, expiry uses the information icon.
                    MessageBox.Show(Resources.Message_LicenseExpired, Resources.MessageBoxCaption_LicenseError, MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return;
                }
                MessageBox.Show(
                    string.Format(Resources.Message_LicenseSuccessfulImported, activeLicense.LicenseType),
                    Resources.MessageBoxCaption_ImportData, MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        #endregion

        #endregion
    }
}
