using System;
using System.Windows.Forms;
using System.ComponentModel;

using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.App;

using TELTATRA.PELSALIA.OBDALIO.View.Properties;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    public partial class FormClient : Form
    {
        #region Object variables

        Client client;

        #endregion Object variables

        #region Properties

        /// <summary>
        /// Recieve Client.
        /// </summary>
        public Client Client
        {
            get => client;
            set
            {
                if (value != client)
                    client = value;
            }
        }

        #endregion Properties

        #region Methods

        public FormClient(int ClientId)
        {
            InitializeComponent();

            //  Retrieve all Client data for given ClientId
            Client = Client.Get(ClientId);

            //  Apply data binding for all controls with underlying Client
            SetDataBinding();
        }

        // Apply two-way data binding for all controls with underlying Client
        private void SetDataBinding()
        {
            var s = Resources.Expression_New;
            // An ID of 0 marks a new client, so the title shows the new-record text instead of a
            // name.
            if (Client.ID != 0) s = Client.Name.CurrentCulture;
            Text += " - " + s;

            // Textboxes - no data conversion
            textIOName.DataBindings.Add("Value", Client, "Name.CurrentCulture");
            textIODescription.DataBindings.Add("Value", Client, "Description.CurrentCulture");

            // The owner address is not data-bound, so this text is set here and again after each
            // selection.
            textBoxOwnerAdress.Text = Client.OwnerAdress.FullPostAdress;
        }

        // Save data when dialog has finished
        private void FormClient_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Only a close with DialogResult OK saves; any other close leaves the client unsaved.
            if (DialogResult == DialogResult.OK)
            {
                if (ValidateChildren())
                    Client.Save();
                else
                {
                    TELTATRA.PELSALIA.Base.App.Message.ShowMissingMandatoryInput();
                    // Cancelling the close keeps the dialog open so the missing input can be
                    // entered.
                    e.Cancel = true;
                }
            }
        }

        // Open dialog to select the owner address of this client
        private void buttonSelectOwnerAdress_Click(object sender, EventArgs e)
        {
            var p = new FormObjectList(typeof(Address), Client.OwnerAdressId, "", "");
            p.ShowDialog();
            // An ID of 0 means nothing was picked, so the current address stays.
            if (p.SelectedObjectId != 0)
            {
                Client.OwnerAdress = Address.Get(p.SelectedObjectId);
                textBoxOwnerAdress.Text = Client.OwnerAdress.GetFullShippingAdress();
            }
            // A form shown with ShowDialog is not disposed on close.
            p.Dispose();
        }

        #endregion Methods
    }
}
