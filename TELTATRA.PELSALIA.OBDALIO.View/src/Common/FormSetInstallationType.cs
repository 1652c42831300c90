/*
 * Asks whether to install the single-user or the server edition. Apply returns OK, and
 * GetLLicenseType then maps the radio buttons to a License.InstallationTypes value.
 */
using System;
using System.Windows.Forms;
using TELTATRA.PELSALIA.App.Security;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
    public partial class FormSetInstallationType : Form
    {
        public FormSetInstallationType()
        {
            InitializeComponent();
        }

        public License.InstallationTypes GetLLicenseType()
        {
            // Any state other than single-user, which the designer preselects, counts as server
            // edition.
            if (radioButtonSingleUserEdition.Checked)
            {
                return (License.InstallationTypes.SingleUserEdition);
            }
            return (License.InstallationTypes.ServerEdition);
        }

        private void buttonApply_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }    }
}
