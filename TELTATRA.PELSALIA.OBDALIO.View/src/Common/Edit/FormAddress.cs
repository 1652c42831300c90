/*
 * Edits one address entity in a modal dialog. A constructor loads the entity or takes one from the
 * caller, then SetDataBinding ties each input control to one of its properties so edits reach the
 * entity as they are typed, and fills the title and country lists. On closing with OK, the child
 * controls are validated and the entity is saved, or the close is refused with a message. Any
 * other close reloads the entity, discarding the bound edits.
 */
namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    using System;
    using System.Windows.Forms;
    using TELTATRA.PELSALIA.Base;
    using TELTATRA.PELSALIA.Base.Client;
    using TELTATRA.PELSALIA.OBDALIO.View.Properties;

    public partial class FormAddress : Form
    {
        /// <summary>
        /// Starts as a new entity, but both constructors replace it before any binding is made.
        /// </summary>
        public Address Address { get; set; } = EntityObject<Address>.GetNew();

        /// <summary>
        /// InitializeComponent must run before SetDataBinding, because the bindings attach to the
        /// controls it creates.
        /// </summary>
        public FormAddress(int AddressId)
        {
            InitializeComponent();

            this.Address = EntityObject<Address>.Get(AddressId);
            this.SetDataBinding();
        }

        /// <summary>
        /// Binds the caller's instance itself, so edits show up in it at once and a cancel relies
        /// on Reload to undo them.
        /// </summary>
        public FormAddress(Address Address)
        {
            InitializeComponent();

            this.Address = Address;
            this.SetDataBinding();
        }

        /// <summary>
        ///     Setzt das Databinding zur Adress-Entität.
        /// </summary>
        private void SetDataBinding()
        {
            // Fenstertitel
            string name = Resources.Expression_New;
            // An entity with ID 0 keeps the "new" caption; a stored one prefers CompanyName, then
            // Name, and otherwise gets no suffix.
            if (this.Address.ID != 0)
            {
                if (!string.IsNullOrEmpty(this.Address.CompanyName))
                {
                    name = this.Address.CompanyName;
                }
                else if (!string.IsNullOrEmpty(name) && !string.IsNullOrEmpty(this.Address.Name))
                {
                    name = this.Address.Name;
                }
                else
                {
                    name = string.Empty;
                }
            }
            // An empty name leaves the designer's title untouched, so no dangling " - " is
            // appended.
            if (!string.IsNullOrEmpty(name))
            {
                Text += " - " + name;
            }

            // Felder
            this.textIOName.DataBindings.Add("Value", this.Address, "Name", false, DataSourceUpdateMode.OnPropertyChanged);
            // OnPropertyChanged writes every change into the entity immediately, which is why
            // closing without OK must reload rather than just drop the dialog.
            this.textIODescription.DataBindings.Add("Value", this.Address, "Description", false, DataSourceUpdateMode.OnPropertyChanged);
            this.textIOCustomerNumber.DataBindings.Add("Value", this.Address, "CustomerNumber", false, DataSourceUpdateMode.OnPropertyChanged);
            this.comboBoxTitle.DataBindings.Add("Text", this.Address, "Title", false, DataSourceUpdateMode.OnPropertyChanged);
            this.textIOCompanyName.DataBindings.Add("Value", this.Address, "CompanyName", false, DataSourceUpdateMode.OnPropertyChanged);
            this.textIOCompanyAddon.DataBindings.Add("Value", this.Address, "CompanyAddon", false, DataSourceUpdateMode.OnPropertyChanged);
            this.textIOAdressline1.DataBindings.Add("Value", this.Address, "AddressLine1", false, DataSourceUpdateMode.OnPropertyChanged);
            this.textIOAdressline2.DataBindings.Add("Value", this.Address, "AddressLine2", false, DataSourceUpdateMode.OnPropertyChanged);
            this.textIOAdressline3.DataBindings.Add("Value", this.Address, "AddressLine3", false, DataSourceUpdateMode.OnPropertyChanged);
            this.textIOPoBox.DataBindings.Add("Value", this.Address, "PoBox", false, DataSourceUpdateMode.OnPropertyChanged);
            this.textIOZipCode.DataBindings.Add("Value", this.Address, "ZipCode", false, DataSourceUpdateMode.OnPropertyChanged);
            this.textIOPlace.DataBindings.Add("Value", this.Address, "Place", false, DataSourceUpdateMode.OnPropertyChanged);
            this.textIOState.DataBindings.Add("Value", this.Address, "State", false, DataSourceUpdateMode.OnPropertyChanged);
            this.comboBoxCountry.DataBindings.Add("Text", this.Address, "Country", false, DataSourceUpdateMode.OnPropertyChanged);
            this.checkBoxIsNotationUsa.DataBindings.Add("Checked", this.Address, "IsNotationUsa", false, DataSourceUpdateMode.OnPropertyChanged);
            // Display only: no update mode is given and the box is read-only, so it just reflects
            // the entity's composed address.
            this.textBoxFullPostAdressPreview.DataBindings.Add("Text", this.Address, "FullPostAdress");

            // Comboboxen
            this.comboBoxTitle.Items.AddRange((object[])Title.GetNameList(false));
            // Autocomplete on the country box draws its suggestions from these items.
            this.comboBoxCountry.Items.AddRange((object[])Country.GetEnglishNameList());
        }

        #region Control-Ereignisbehandlung

        /// <summary>
        ///     Bricht den Dialog ab (einziger Einstiegspunkt für diese Operation). Fenster wird geschlossen.
        /// </summary>
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            // Setting the result before Close makes FormClosing take the reload branch.
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        ///     Speichert die Änderungen am Dialog und schliesst den Dialog (einziger Einstiegspunkt für diese Operation).
        ///     Fenster wird geschlossen.
        /// </summary>
        private void buttonOk_Click(object sender, EventArgs e)
        {
            // There is no Close call here: setting a non-None result on a modal form closes it,
            // and FormClosing then validates and saves.
            this.DialogResult = DialogResult.OK;
        }

        /// <summary>
        ///     Dialog speichern, wenn DialogResult.OK und Gültigkeit sonst Entität wieder aus der Datenbank aktualisieren
        ///     (da undo-szenario)
        /// </summary>
        private void FormAdress_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (this.DialogResult == DialogResult.OK)
            {
                // Runs validation on each child control and returns false if any of them fails.
                if (this.ValidateChildren())
                {
                    this.Address.Save();
                }
                else
                {
                    Base.App.Message.ShowMissingMandatoryInput();
                    // Refusing the close keeps the dialog open with the entered values so they can
                    // be completed.
                    e.Cancel = true;
                }
            }
            else
            {
                // Also reached through the window's close box or Escape, since any result other
                // than OK reverts the entity.
                this.Address.Reload();
            }
        }

        #endregion
    }
}
