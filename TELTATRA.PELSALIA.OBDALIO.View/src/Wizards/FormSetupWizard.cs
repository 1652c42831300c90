using System;
using System.Collections.Generic;
using System.Windows.Forms;

using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;

using IO = TELTATRA.PELSALIA.Base.IO;
using Microsoft.WindowsAPICodePack.Dialogs;
using System.Linq;
using System.Text;
using TELTATRA.PELSALIA.OBDALIO.View.Common.Edit;

namespace TELTATRA.PELSALIA.OBDALIO.View.Wizards
{
    public partial class FormSetupWizard : Form
    {
        /// <summary>
        /// Set once in the constructor; it decides which pages are removed, whether the order page
        /// can be added back, and the Next caption on the last page.
        /// </summary>
        private SetupMode setupMode;
        /// <summary>
        /// Read only in FirstLaunch mode, where false removes the import page.
        /// </summary>
        private bool showSimplyShippingDataImport;
        /// <summary>
        /// Upper-case type name such as DEMO or LIGHT. It stays null until the constructor receives
        /// a type or a license radio becomes checked, and it keeps its last value whenever no radio
        /// is checked.
        /// </summary>
        private string selectedLicenseType;
        /// <summary>
        /// Count of shipping papers for the user being imported. OnImportUserStateChanged stores it
        /// so OnImportProgressStateChanged can print "n of total".
        /// </summary>
        private int countOfShippingPapers;
        /// <summary>
        /// Its Culture feeds RegionInfo for every price label; a currency symbol of CHF selects the
        /// CHF price and any other symbol the EUR price.
        /// </summary>
        private TELTATRA.PELSALIA.Base.App.Distributor distributor = Base.Client.Country.GetApplicableDistributor(System.Globalization.CultureInfo.DefaultThreadCurrentCulture);
        /// <summary>
        /// These three lists are replaced in the constructor by a split of the current product's
        /// license products and are the only source of prices; the empty initial lists matter only
        /// until then.
        /// </summary>
        private List<TELTATRA.PELSALIA.Base.App.LicenseProduct> singleUserLicenseProductList = new List<TELTATRA.PELSALIA.Base.App.LicenseProduct>();
        private List<TELTATRA.PELSALIA.Base.App.LicenseProduct> serverEditionBasicLicenseProductList = new List<TELTATRA.PELSALIA.Base.App.LicenseProduct>();
        private List<TELTATRA.PELSALIA.Base.App.LicenseProduct> serverEditionUserLicenseProductList = new List<TELTATRA.PELSALIA.Base.App.LicenseProduct>();
        /// <summary>
        /// One slot per tab index, sized while all designer pages still exist. Pages are only
        /// removed, or the order page re-added, so every later index fits; slots stay null for
        /// pages without mandatory controls.
        /// </summary>
        private List<Control>[] MandatoryFields;

        /// <summary>
        /// The client that the address, contact and import steps edit and that the Next button
        /// saves on the last page.
        /// </summary>
        public TELTATRA.PELSALIA.Base.Client.Client Client { get; set; }

        /// <summary>
        /// Indicates if the signatory working title is shown
        /// </summary>
        public bool HasSignatoryWorkingTitle { get; set; } = true;

        /// <summary>
        /// Indicates if the paid license types can be selected
        /// </summary>
        public bool IsSalesOrderPossible { get; set; } = true;

        /// <summary>
        /// Indicates if a given SimplyShipping data import has been performed
        /// </summary>
        public bool HasSimplyShippingDataImportPerformed { get; set; } = false;

        /// <summary>
        /// Indicates if a trial license is possible
        /// </summary>
        public bool IsTrialEnabled { get; set; } = false;

        /// <summary>
        /// A non-empty OrderLicenseType preselects that type in place of the running license's
        /// type; a non-null CustomClient is edited instead of a client loaded from settings.
        /// </summary>
        public FormSetupWizard(SetupMode SetupMode,
                               bool ShowSimplyShippingDataImport = true,
                               string OrderLicenseType = "",
                               TELTATRA.PELSALIA.Base.Client.Client CustomClient = null)
        {
            // The controls must exist before the code below reads wizardPages or adds bindings.
            InitializeComponent();
            setupMode = SetupMode;
            showSimplyShippingDataImport = ShowSimplyShippingDataImport;

            if (!String.IsNullOrEmpty(OrderLicenseType))
            {
                selectedLicenseType = OrderLicenseType;
            }

            // Client source, in priority order: the explicit client, then a saved client id above
            // zero, otherwise a new client.
            if (CustomClient != null)
            {
                Client = CustomClient;
            }
            else if (Properties.Settings.Default.CurrentClientId > 0)
            {
                Client = Base.Client.Client.Get(Properties.Settings.Default.CurrentClientId);
            }
            else
            {
                Client = Base.Client.Client.GetNew();
            }

            // At this point all ten pages added by InitializeComponent are still present.
            MandatoryFields = new List<Control>[wizardPages.TabCount];

            // Keeps only the license products whose SoftwareProductId matches the software product
            // whose Name equals the running license's ProductName.
            List<TELTATRA.PELSALIA.Base.App.LicenseProduct> allLicenseProductsForProduct =
                TELTATRA.PELSALIA.Base.App.LicenseProduct.GetList().Where(
                    p => p.SoftwareProductId == TELTATRA.PELSALIA.Base.App.SoftwareProduct.Get(nameof(TELTATRA.PELSALIA.Base.App.SoftwareProduct.Name), TELTATRA.PELSALIA.App.Security.License.GetInstance().ProductName).ID)
                                                        .ToList();

            // Installation type id 2 fills the single-user list; id 3 is split by IsUserLicense
            // into the server basic list and the per-user list used for the user price.
            this.singleUserLicenseProductList = allLicenseProductsForProduct.Where(p => p.InstallationTypeId == 2).ToList();
            this.serverEditionBasicLicenseProductList =
                allLicenseProductsForProduct.Where(p => p.InstallationTypeId == 3 && p.IsUserLicense == false).ToList();
            this.serverEditionUserLicenseProductList =
                allLicenseProductsForProduct.Where(p => p.InstallationTypeId == 3 && p.IsUserLicense).ToList();

            // Order matters. Pages are removed first, so SetDataBinding's import check and the
            // indexes stored by SetMandatoryFields match the final page set, and UpdateNavigation
            // runs last against index 0.
            RemoveNotNeededTabPages();
            SetDataBinding();
            SetMandatoryFields();
            UpdateNavigation();
        }

        /// <summary>
        /// Removes TabPages that are not needed for the current SetupMode
        /// </summary>
        private void RemoveNotNeededTabPages()
        {
            // FirstLaunch drops the license-change intro and the order page, which SetTabPages can
            // add back later; ChangeLicense drops the welcome, import and thank-you pages.
            if (setupMode == SetupMode.FirstLaunch)
            {
                // Remove TabPage for Changing License
                wizardPages.TabPages.Remove(tabPageIntroChangeLicense);
                wizardPages.TabPages.Remove(tabPageOrderLicense);

                // ShowSimplyShippingDataImport defaults to true, so the import page stays unless
                // the caller opts out.
                if (!showSimplyShippingDataImport)
                {
                    wizardPages.TabPages.Remove(tabPageImport);
                }
            }
            else if (setupMode == SetupMode.ChangeLicense)
            {
                // Remove TabPages for FirstLaunch
                wizardPages.TabPages.Remove(tabPageWelcomeDialog);
                wizardPages.TabPages.Remove(tabPageImport);
                wizardPages.TabPages.Remove(tabPageThankYou);
            }
        }

        /// <summary>
        /// Performs Data Binding
        /// </summary>
        private void SetDataBinding()
        {
            // Set Welcome and Thank You Screen
            labelWelcome.Text = String.Format(labelWelcome.Text, Application.ProductName);
            // The resource texts are format strings whose placeholders receive the product name or
            // order text; a text without placeholders comes back unchanged.
            labelThankYou.Text = String.Format(labelThankYou.Text, Application.ProductName);
            labelOrderLicense.Text = String.Format(labelOrderLicense.Text, Resources.Text_OrderLicense);

            // Checked because FirstLaunch without import has removed this page. The binding keeps
            // the folder button enabled exactly while the import radio is checked.
            if (wizardPages.TabPages.Contains(tabPageImport))
            {
                // Import Data
                buttonSelectInstallDirectoryPath.DataBindings.Add("Enabled", radioButtonImportSimplyShippingData, "Checked");
            }

            // Client Address
            comboBoxAddressTitle.Items.Add("");
            // The empty first item lets the user leave the title blank.
            comboBoxAddressTitle.Items.AddRange(TELTATRA.PELSALIA.Base.Client.Title.GetNameList(false));
            comboBoxCountry.Items.AddRange(TELTATRA.PELSALIA.Base.Client.Country.GetEnglishNameList());

            // Binding runs after the item lists are filled, so the bound Text can match an
            // existing item.
            ReSetOwnerAddressDataBinding();

            // Contact Person
            comboBoxContactTitle.Items.Add("");
            comboBoxContactTitle.Items.AddRange(TELTATRA.PELSALIA.Base.Client.Title.GetNameList(true));

            ReSetOwnerContactPersonDataBinding();

            // License Settings
            radioButtonLicenseTypeTrial.DataBindings.Add("Enabled", this, nameof(IsTrialEnabled), false, DataSourceUpdateMode.OnPropertyChanged);
            // The trial radio follows IsTrialEnabled and the three paid types follow
            // IsSalesOrderPossible; ReSetLicenseDataBinding later also sets the trial radio's
            // Enabled directly from the license.
            radioButtonLicenseTypeLight.DataBindings.Add("Enabled", this, nameof(IsSalesOrderPossible), false, DataSourceUpdateMode.OnPropertyChanged);
            radioButtonLicenseTypePremium.DataBindings.Add("Enabled", this, nameof(IsSalesOrderPossible), false, DataSourceUpdateMode.OnPropertyChanged);
            radioButtonLicenseTypeUltimate.DataBindings.Add("Enabled", this, nameof(IsSalesOrderPossible), false, DataSourceUpdateMode.OnPropertyChanged);

            // Nothing in the constructor sets IsTrialEnabled, so it still holds its initializer
            // value false here and the trial price label always gets the not-necessary text.
            if (!IsTrialEnabled)
            {
                labelPriceLicenseTypeTrial.Text = Resources.Text_NotNecessary;
            }
            // The currency comes from the distributor's culture, not from the user interface
            // culture.
            System.Globalization.RegionInfo regionInfo = new System.Globalization.RegionInfo(distributor.Culture);
            // Server installations take their prices from the server basic list and all others
            // from the single-user list. Each product writes into the label named after its
            // license type's Name; for example, a type named Premium targets
            // labelPriceLicenseTypePremium.
            foreach (TELTATRA.PELSALIA.Base.App.LicenseProduct item in TELTATRA.PELSALIA.App.Security.License.GetInstance().IsServerVersion() ? serverEditionBasicLicenseProductList : singleUserLicenseProductList)
            {
                Control[] control = tableLayoutPanelLicenseSettingsControls.Controls.Find("labelPriceLicenseType" + item.LicenseType.Name, false);
                // Products whose type has no matching label are skipped; only direct children of
                // the table are searched.
                if (control.Length > 0)
                {
                    if (control[0] is Label label)
                    {
                        // The label's existing text is the format: {0} is the currency symbol, {1}
                        // the price and {2} whole years by integer division, so 24 months give 2
                        // and 18 give 1. After formatting, the placeholders are gone, so a second
                        // product of the same type leaves the text unchanged.
                        label.Text = String.Format(label.Text,
                                                   regionInfo.ISOCurrencySymbol,
                                                   regionInfo.ISOCurrencySymbol == "CHF" ? item.PricePerPeriodInChf : item.PricePerPeriodInEur,
                                                   item.PeriodTimeInMonths / 12);
                    }
                }
            }

            // For a server license, the user count starts at the licensed maximum and the server
            // radio is checked. A maximum outside the control's range of 1 to 99 makes the Value
            // assignment throw ArgumentOutOfRangeException.
            if (TELTATRA.PELSALIA.App.Security.License.GetInstance().IsServerVersion())
            {
                numericUpDownCountOfUsers.Value = TELTATRA.PELSALIA.App.Security.License.GetInstance().MaximumCountOfUsers;
                radioButtonServerEdition.Checked = true;
            }

            // Runs last, so the price labels formatted above are final before the radio handlers
            // copy their texts.
            ReSetLicenseDataBinding();
        }

        /// <summary>
        /// Resets the DataBinding for controls of the OwnerAdress TabPage
        /// </summary>
        private void ReSetOwnerAddressDataBinding()
        {
            // Each control's bindings are cleared before they are re-added, so this method can run
            // again after an import; a second binding to the same property would throw.
            comboBoxAddressTitle.DataBindings.Clear();
            comboBoxAddressTitle.DataBindings.Add("Text", Client.OwnerAdress, nameof(Base.Client.Address.Title));
            textIOCompanyName.DataBindings.Clear();
            textIOCompanyName.DataBindings.Add("Value", Client.OwnerAdress, nameof(Base.Client.Address.CompanyName));
            textIOCompanyAddon.DataBindings.Clear();
            textIOCompanyAddon.DataBindings.Add("Value", Client.OwnerAdress, nameof(Base.Client.Address.CompanyAddon));
            textIOAdressline1.DataBindings.Clear();
            textIOAdressline1.DataBindings.Add("Value", Client.OwnerAdress, nameof(Base.Client.Address.AddressLine1));
            textIOAdressline2.DataBindings.Clear();
            textIOAdressline2.DataBindings.Add("Value", Client.OwnerAdress, nameof(Base.Client.Address.AddressLine2));
            textIOAdressline3.DataBindings.Clear();
            textIOAdressline3.DataBindings.Add("Value", Client.OwnerAdress, nameof(Base.Client.Address.AddressLine3));
            textIOPoBox.DataBindings.Clear();
            textIOPoBox.DataBindings.Add("Value", Client.OwnerAdress, nameof(Base.Client.Address.PoBox));
            textIOZipCode.DataBindings.Clear();
            textIOZipCode.DataBindings.Add("Value", Client.OwnerAdress, nameof(Base.Client.Address.ZipCode));
            textIOPlace.DataBindings.Clear();
            textIOPlace.DataBindings.Add("Value", Client.OwnerAdress, nameof(Base.Client.Address.Place));
            textIOState.DataBindings.Clear();
            textIOState.DataBindings.Add("Value", Client.OwnerAdress, nameof(Base.Client.Address.State));
            comboBoxCountry.DataBindings.Clear();
            comboBoxCountry.DataBindings.Add("Text", Client.OwnerAdress, nameof(Base.Client.Address.Country));
            checkBoxNotationUsa.DataBindings.Clear();
            checkBoxNotationUsa.DataBindings.Add("Checked", Client.OwnerAdress, nameof(Base.Client.Address.IsNotationUsa));
            // The summary-page labels are bound here too, including the contact label, so they
            // follow the same client objects as the input controls.
            labelAddressData.DataBindings.Clear();
            labelAddressData.DataBindings.Add("Text", Client.OwnerAdress, nameof(Base.Client.Address.FullPostAdress));
            labelContactData.DataBindings.Clear();
            labelContactData.DataBindings.Add("Text", Client.ContactPerson, nameof(Base.Client.IPerson.FullPersonData));

            // Copies the stored title and country into the combos explicitly, in addition to the
            // bindings.
            comboBoxAddressTitle.Text = Client.OwnerAdress.Title;
            comboBoxCountry.Text = Client.OwnerAdress.Country;
        }

        /// <summary>
        /// Resets the DataBinding for controls of the OwnerContactPerson TabPage
        /// </summary>
        private void ReSetOwnerContactPersonDataBinding()
        {
            // Same clear-then-add pattern as the address bindings, so it can be repeated after an
            // import.
            comboBoxContactTitle.DataBindings.Clear();
            comboBoxContactTitle.DataBindings.Add("Text", Client.ContactPerson, nameof(Base.Client.IPerson.Title));
            textIOName.DataBindings.Clear();
            textIOName.DataBindings.Add("Value", Client.ContactPerson, nameof(Base.Client.IPerson.Name));
            textIOForename.DataBindings.Clear();
            textIOForename.DataBindings.Add("Value", Client.ContactPerson, nameof(Base.Client.IPerson.Forename));
            textIOEmailAddress.DataBindings.Clear();
            textIOEmailAddress.DataBindings.Add("Value", Client.ContactPerson, nameof(Base.Client.IPerson.EmailAddress));
            textIOPhoneNumber.DataBindings.Clear();
            textIOPhoneNumber.DataBindings.Add("Value", Client.ContactPerson, nameof(Base.Client.IPerson.PhoneNumber));
            textIOMobileNumber.DataBindings.Clear();
            textIOMobileNumber.DataBindings.Add("Value", Client.ContactPerson, nameof(Base.Client.Person.MobileNumber));
            textIOFaxNumber.DataBindings.Clear();
            textIOFaxNumber.DataBindings.Add("Value", Client.ContactPerson, nameof(Base.Client.IPerson.FaxNumber));

            // The signatory label, text box and button all take their visibility from
            // HasSignatoryWorkingTitle.
            labelSignatoryTitle.DataBindings.Clear();
            labelSignatoryTitle.DataBindings.Add("Visible", this, nameof(HasSignatoryWorkingTitle), false, DataSourceUpdateMode.OnPropertyChanged);
            textIOSignatoryTitle.DataBindings.Clear();
            // Binds to CurrentCulture of the contact's WorkingTitle object. This Value binding is
            // added before the Visible binding, and buttonSetSignatoryTitle_Click relies on that
            // order when it reads DataBindings[0].
            textIOSignatoryTitle.DataBindings.Add("Value", Client.ContactPerson.WorkingTitle, nameof(Base.Common.LanguageStringClient4.CurrentCulture),
                                                  false,
                                                  DataSourceUpdateMode.OnPropertyChanged);
            textIOSignatoryTitle.DataBindings.Add("Visible", this, nameof(HasSignatoryWorkingTitle), false, DataSourceUpdateMode.OnPropertyChanged);
            buttonSetSignatoryTitle.DataBindings.Clear();
            buttonSetSignatoryTitle.DataBindings.Add("Visible", this, nameof(HasSignatoryWorkingTitle), false, DataSourceUpdateMode.OnPropertyChanged);

            comboBoxContactTitle.Text = Client.ContactPerson.Title;
        }

        /// <summary>
        /// Resets the DataBinding for controls of the LicenseSettings TabPage
        /// </summary>
        private void ReSetLicenseDataBinding()
        {
            // The running license decides whether trial is available, overwriting the Enabled
            // value the IsTrialEnabled binding set.
            TELTATRA.PELSALIA.App.Security.License currentLicense = TELTATRA.PELSALIA.App.Security.License.GetInstance();

            radioButtonLicenseTypeTrial.Enabled = currentLicense.TrialEnabled;

            // A preselected type wins over the running license's type. Once any radio has been
            // checked, selectedLicenseType is no longer null, so calls after an import keep the
            // user's choice. If both values are null, ToUpper in SelecetLicenseType throws.
            SelecetLicenseType(selectedLicenseType ?? currentLicense.LicenseType);
        }

        /// <summary>
        /// Updates the labelPriceSingleUser with Informations about the current selected license type
        /// </summary>
        private void SetPriceInstallationSingleUser()
        {
            // Visible only for a single-user installation; the text is still updated below in
            // either case.
            labelPriceSingleUser.Visible = radioButtonSingleUser.Checked;

            // Demo and trial copy their license-settings price text instead of looking up a
            // product.
            if (radioButtonLicenseTypeDemo.Checked)
            {
                labelPriceSingleUser.Text = labelPriceLicenseTypeDemo.Text;
            }
            else if (radioButtonLicenseTypeTrial.Checked)
            {
                labelPriceSingleUser.Text = labelPriceLicenseTypeTrial.Text;
            }
            else
            {
                // Any other state, including no radio checked, is priced as LIGHT.
                string licenseType = "LIGHT";

                if (radioButtonLicenseTypePremium.Checked)
                {
                    licenseType = "PREMIUM";
                }
                else if (radioButtonLicenseTypeUltimate.Checked)
                {
                    licenseType = "ULTIMATE";
                }

                System.Globalization.RegionInfo currentCountry = new System.Globalization.RegionInfo(distributor.Culture);
                // Finds the single-user product whose LicenseTypeId equals the id of the
                // LicenseType with this name; with no match, FirstOrDefault returns null and the
                // price line throws NullReferenceException.
                TELTATRA.PELSALIA.Base.App.LicenseProduct currentLicenseProduct =
                    singleUserLicenseProductList.Where(p => p.LicenseTypeId == TELTATRA.PELSALIA.Base.App.LicenseType.Get(nameof(TELTATRA.PELSALIA.Base.App.LicenseType.Name), licenseType).ID).FirstOrDefault();
                double price = currentCountry.ISOCurrencySymbol == "CHF" ? currentLicenseProduct.PricePerPeriodInChf : currentLicenseProduct.PricePerPeriodInEur;

                // The "#.00" format keeps two decimals and drops a leading zero, so 49.5 prints
                // 49.50 and 0.5 prints .50; years are months divided by 12 as integers.
                labelPriceSingleUser.Text = $"{currentCountry.ISOCurrencySymbol} {price:#.00}/{(currentLicenseProduct.PeriodTimeInMonths / 12)} {Resources.Text_Years}";
            }
        }

        /// <summary>
        /// Updates the labelPriceServerEdition with Informations about the current selected license type
        /// </summary>
        private void SetPriceInstallationServerEdition()
        {
            // Every server-only control follows the server radio; the price texts below are
            // rewritten only while it is checked.
            bool enableServerEditionControls = radioButtonServerEdition.Checked;

            labelPriceServerEdition.Visible = enableServerEditionControls;
            labelCountOfAdministrators.Enabled = enableServerEditionControls;
            labelPriceServerEditionAdmin.Visible = enableServerEditionControls;
            labelCountOfUsers.Enabled = enableServerEditionControls;
            numericUpDownCountOfUsers.Enabled = enableServerEditionControls;
            labelPriceServerEditionUser.Visible = enableServerEditionControls;
            labelServerEditionTotal.Visible = enableServerEditionControls;
            labelPriceServerEditionTotal.Visible = enableServerEditionControls;

            if (enableServerEditionControls)
            {
                // Demo and trial put the same copied text into all three server price labels.
                if (radioButtonLicenseTypeDemo.Checked)
                {
                    labelPriceServerEdition.Text = labelPriceLicenseTypeDemo.Text;
                    labelPriceServerEditionUser.Text = labelPriceLicenseTypeDemo.Text;
                    labelPriceServerEditionTotal.Text = labelPriceLicenseTypeDemo.Text;
                }
                else if (radioButtonLicenseTypeTrial.Checked)
                {
                    labelPriceServerEdition.Text = labelPriceLicenseTypeTrial.Text;
                    labelPriceServerEditionUser.Text = labelPriceLicenseTypeTrial.Text;
                    labelPriceServerEditionTotal.Text = labelPriceLicenseTypeTrial.Text;
                }
                else
                {
                    // Same LIGHT default and type lookup as the single-user price, but against the
                    // server basic and per-user lists.
                    string licenseType = "LIGHT";

                    if (radioButtonLicenseTypePremium.Checked)
                    {
                        licenseType = "PREMIUM";
                    }
                    else if (radioButtonLicenseTypeUltimate.Checked)
                    {
                        licenseType = "ULTIMATE";
                    }

                    System.Globalization.RegionInfo currentCountry = new System.Globalization.RegionInfo(distributor.Culture);
                    TELTATRA.PELSALIA.Base.App.LicenseProduct currentLicenseProductBasic =
                        serverEditionBasicLicenseProductList.Where(p => p.LicenseTypeId == TELTATRA.PELSALIA.Base.App.LicenseType.Get(nameof(TELTATRA.PELSALIA.Base.App.LicenseType.Name), licenseType).ID)
                                                            .FirstOrDefault();
                    TELTATRA.PELSALIA.Base.App.LicenseProduct currentLicenseProductUser =
                        serverEditionUserLicenseProductList.Where(p => p.LicenseTypeId == TELTATRA.PELSALIA.Base.App.LicenseType.Get(nameof(TELTATRA.PELSALIA.Base.App.LicenseType.Name), licenseType).ID)
                                                           .FirstOrDefault();
                    // Either lookup can return null, and reading its price then throws.
                    double priceBasic = currentCountry.ISOCurrencySymbol == "CHF"
                                              ? currentLicenseProductBasic.PricePerPeriodInChf
                                              : currentLicenseProductBasic.PricePerPeriodInEur;
                    double priceUser = currentCountry.ISOCurrencySymbol == "CHF" ? currentLicenseProductUser.PricePerPeriodInChf : currentLicenseProductUser.PricePerPeriodInEur;

                    labelPriceServerEdition.Text = $"{currentCountry.ISOCurrencySymbol} {priceBasic:#.00}/{(currentLicenseProductBasic.PeriodTimeInMonths / 12)} {Resources.Text_Years}";
                    // The user price is the count times the per-user price, and the total adds the
                    // basic price. For example, basic 300, per-user 50 and 4 users give 200.00 and
                    // 500.00; all three texts take their period from the basic product.
                    labelPriceServerEditionUser.Text =
                        $"{currentCountry.ISOCurrencySymbol} {((int)numericUpDownCountOfUsers.Value * priceUser):#.00}/{(currentLicenseProductBasic.PeriodTimeInMonths / 12)} {Resources.Text_Years}";
                    // The administrator count does not enter this total.
                    labelPriceServerEditionTotal.Text =
                        $"{currentCountry.ISOCurrencySymbol} {(priceBasic + ((int)numericUpDownCountOfUsers.Value * priceUser)):#.00}/{(currentLicenseProductBasic.PeriodTimeInMonths / 12)} {Resources.Text_Years}";
                }
            }
        }

        /// <summary>
        /// Set mandatory fields for all Tabpages needed, which must be filled
        /// </summary>
        private void SetMandatoryFields()
        {
            // Lists are stored under each page's current index, so this must run after
            // RemoveNotNeededTabPages. Both pages exist in every mode, so IndexOf does not return
            // -1 here.
            MandatoryFields[wizardPages.TabPages.IndexOf(tabPageClientAdress)] = new List<Control>();
            MandatoryFields[wizardPages.TabPages.IndexOf(tabPageClientAdress)].Add(textIOCompanyName);
            MandatoryFields[wizardPages.TabPages.IndexOf(tabPageClientAdress)].Add(textIOAdressline1);
            MandatoryFields[wizardPages.TabPages.IndexOf(tabPageClientAdress)].Add(textIOPlace);
            MandatoryFields[wizardPages.TabPages.IndexOf(tabPageContactPerson)] = new List<Control>();
            MandatoryFields[wizardPages.TabPages.IndexOf(tabPageContactPerson)].Add(textIOName);
            MandatoryFields[wizardPages.TabPages.IndexOf(tabPageContactPerson)].Add(textIOForename);
            MandatoryFields[wizardPages.TabPages.IndexOf(tabPageContactPerson)].Add(textIOEmailAddress);
        }

        /// <summary>
        /// Steps back only above index 0; moving back never runs ValidateFields.
        /// </summary>
        private void buttonNavigationBottomBack_Click(object sender, EventArgs e)
        {
            if (wizardPages.SelectedIndex > 0)
            {
                wizardPages.SelectedIndex--;
            }

            UpdateNavigation();
        }

        /// <summary>
        /// Jumps straight to the first page without validation.
        /// </summary>
        private void buttonNavigationBottomHome_Click(object sender, EventArgs e)
        {
            wizardPages.SelectedIndex = 0;

            UpdateNavigation();
        }

        private void buttonNavigationBottomNext_Click(object sender, EventArgs e)
        {
            // Navigate through wizard
            if (wizardPages.SelectedIndex < wizardPages.TabCount - 1)
            {
                // A forward move needs every mandatory textIO on the current page to validate;
                // otherwise the page stays and a missing-input message is shown.
                if (ValidateFields())
                {
                    wizardPages.SelectedIndex++;
                }
                else
                {
                    TELTATRA.PELSALIA.Base.App.Message.ShowMissingMandatoryInput();
                }
            }
            else
            { // Submit Changes
                // On the last page, Next saves the client and closes; FormSetupWizard_FormClosing
                // then sees the last index and sets DialogResult to OK.
                Client.Save();
                Close();
            }

            UpdateNavigation();
        }

        /// <summary>
        /// Updates the Navigation
        /// </summary>
        private void UpdateNavigation()
        {
            // On the first page Back and Home are disabled, because there is nothing before it.
            if (wizardPages.SelectedIndex == 0)
            {
                buttonNavigationBottomBack.Enabled = false;
                buttonNavigationBottomHome.Enabled = false;
                buttonNavigationBottomNext.Text = Resources.Text_NextStep;
            }
            else
            {
                buttonNavigationBottomBack.Enabled = true;
                buttonNavigationBottomHome.Enabled = true;

                // The last-page caption depends on the mode; for a mode other than these two, the
                // caption keeps its previous text.
                if (wizardPages.SelectedIndex == wizardPages.TabPages.Count - 1)
                {
                    if (setupMode == SetupMode.FirstLaunch)
                    {
                        buttonNavigationBottomNext.Text = Resources.Text_StartProgram;
                    }
                    else if (setupMode == SetupMode.ChangeLicense)
                    {
                        buttonNavigationBottomNext.Text = Resources.Text_OrderLicense;
                    }
                }
                else
                {
                    buttonNavigationBottomNext.Text = Resources.Text_NextStep;
                }
            }
        }

        private bool ValidateFields()
        {
            bool isValid = true;

            // A page without a registered list has a null slot and always passes.
            if (MandatoryFields[wizardPages.SelectedIndex] != null)
            {
                // The loop does not stop at the first failure, so every mandatory field on the
                // page is validated in one click.
                foreach (Control control in MandatoryFields[wizardPages.SelectedIndex])
                {
                    // Is textIO control?
                    if (control.GetType().Equals(typeof(textIO)))
                    {
                        // Only controls whose exact type is textIO are checked; ValidateChildren
                        // returns false when validation of any control inside it is cancelled.
                        if (!((textIO)control).ValidateChildren())
                        {
                            isValid = false;
                        }
                    }
                }
            }

            return isValid;
        }

        /// <summary>
        /// Set values for LicenseSettings to show on the SetupStatus
        /// </summary>
        private void tabPageSetupStatus_Enter(object sender, EventArgs e)
        {
            // Rebuilt each time the summary page is entered, so it shows the current radio and
            // count choices.
            labelLicenseSettings.Text = String.Empty;

            StringBuilder licenseSettings = new StringBuilder(labelTitleSimplyShipping.Text);
            // Uses the same license object that callers get from GetSelectedLicense, so the
            // summary matches what they receive.
            TELTATRA.PELSALIA.App.Security.License selectedLicense = GetSelectedLicense();

            // A server license gets an "SE " prefix before the type name.
            licenseSettings.AppendLine("- " + (selectedLicense.IsServerVersion() ? "SE " : String.Empty) + " " + selectedLicense.LicenseType);

            if (selectedLicense.IsServerVersion())
            {
                licenseSettings.AppendLine("- " + labelServerEdition.Text);
                // Shows MaximumCountOfUsers from GetSelectedLicense, which counts users plus
                // administrators, so 3 users and 1 administrator show 4.
                licenseSettings.AppendLine($"- {labelCountOfUsers.Text} {selectedLicense.MaximumCountOfUsers}");
            }
            else
            {
                licenseSettings.AppendLine("- " + labelSingleUser.Text);
            }

            labelLicenseSettings.Text = licenseSettings.ToString();
        }

        private void radioButtonNoImport_CheckedChanged(object sender, EventArgs e)
        {
            // Acts only when No import becomes checked. The import button and checkbox are enabled
            // again only by a later folder selection.
            if (radioButtonNoImport.Checked)
            {
                buttonImportSimplyShippingData.Enabled = false;
                checkBoxImportOnlyLastShippingPaper.Enabled = false;
                progressBarImportSimplyShippingData.Value = 0;
                progressBarImportSimplyShippingData.Enabled = false;

                // Clears the chosen folder, so switching back to import requires choosing a folder
                // again.
                if (!String.IsNullOrEmpty(textIOInstallDirectoryPath.Value))
                {
                    textIOInstallDirectoryPath.Value = String.Empty;
                }
            }
        }

        private void buttonSelectInstallDirectoryPath_Click(object sender, EventArgs e)
        {
            // Folder picker from the Windows API Code Pack that starts in the user's documents
            // folder.
            CommonOpenFileDialog dialog = new CommonOpenFileDialog();

            dialog.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal);
            dialog.IsFolderPicker = true;

            if (dialog.ShowDialog() == CommonFileDialogResult.Ok)
            {
                Cursor = Cursors.WaitCursor;
                textIOInstallDirectoryPath.Value = dialog.FileName;

                // Prepares the static SimplyShippingIO for this client and folder; its
                // IsValidLicense decides whether an import can start.
                IO.SimplyShippingIO.Initialize(Client, dialog.FileName);
                buttonImportSimplyShippingData.Enabled = IO.SimplyShippingIO.IsValidLicense;
                checkBoxImportOnlyLastShippingPaper.Enabled = IO.SimplyShippingIO.IsValidLicense;

                if (IO.SimplyShippingIO.IsValidLicense)
                {
                    // Shows "1 of N" users before the import starts.
                    labelStatusUserToImport.Text = $"1 {Resources.Text_Of} {IO.SimplyShippingIO.CountOfUsers}";
                }

                // The progress bar is enabled after any chosen folder, whether or not the license
                // was valid.
                progressBarImportSimplyShippingData.Enabled = true;

                Cursor = Cursors.Default;
            }
        }

        private void buttonImportSimplyShippingData_Click(object sender, EventArgs e)
        {
            // Importing everything, rather than only the last shipping paper, asks for
            // confirmation first; any answer other than Yes returns before SimplyShippingIO is
            // touched.
            if (!checkBoxImportOnlyLastShippingPaper.Checked)
            {
                if (MessageBox.Show(Resources.Request_ProceedWithLongLastingAction, Resources.MessageBoxCaption_Request, MessageBoxButtons.YesNo, MessageBoxIcon.Question) !=
                    DialogResult.Yes)
                {
                    return;
                }
            }

            // The handlers are attached to static events, so they are removed in finally;
            // otherwise a second import would call them twice and the events would keep this form
            // referenced.
            IO.SimplyShippingIO.OnImportUserStateChanged += OnImportUserStateChanged;
            IO.SimplyShippingIO.OnImportProgressStateChanged += OnImportProgressStateChanged;

            try
            {
                Cursor = Cursors.WaitCursor;

                // Import and license application run synchronously on the UI thread; the callbacks
                // call Application.DoEvents so the labels repaint.
                IO.SimplyShippingIO.ImportData(checkBoxImportOnlyLastShippingPaper.Checked);
                IO.SimplyShippingIO.ApplyLicense();

                if (checkBoxImportOnlyLastShippingPaper.Checked)
                {
                    // Stores the selected shipping paper ids joined by semicolons, for example 5
                    // and 9 become "5;9", and saves the settings at once.
                    Properties.Settings.Default.LastSelectedShippingPaper = String.Join(";", IO.SimplyShippingIO.LastSelectedShippingPaper.Select((i) => i.ToString()).ToArray());
                    Properties.Settings.Default.Save();
                }

                // Set only when both import and license application finished without an exception.
                HasSimplyShippingDataImportPerformed = true;

                Cursor = Cursors.Default;
            }
            catch (Exception ex)
            {
                // Any import or license error is shown with its message, and this run does not set
                // the flag.
                Cursor = Cursors.Default;
                MessageBox.Show(string.Format(Resources.Message_ImportSimplyShippingDataError, ex.Message), Resources.MessageBoxCaption_Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                IO.SimplyShippingIO.OnImportUserStateChanged -= OnImportUserStateChanged;
                IO.SimplyShippingIO.OnImportProgressStateChanged -= OnImportProgressStateChanged;
            }

            // After a successful import, the controls are rebound so they show the client's
            // current address, contact and license state.
            if (HasSimplyShippingDataImportPerformed)
            {
                MessageBox.Show(Resources.Message_ImportSimplyShippingDataSuccessful, Resources.MessageBoxCaption_ImportData, MessageBoxButtons.OK, MessageBoxIcon.Information);

                // Reset Client DataBindings
                ReSetOwnerAddressDataBinding();
                ReSetOwnerContactPersonDataBinding();
                ReSetLicenseDataBinding();
            }
        }

        private void OnImportUserStateChanged(int CurrentUser, int CountOfShippingPapers, string CurrentUserName)
        {
            // Kept for the progress callback, which receives only the current paper number.
            countOfShippingPapers = CountOfShippingPapers;
            labelStatusUserToImport.Text = $"{CurrentUser} {Resources.Text_Of} {IO.SimplyShippingIO.CountOfUsers} ({CurrentUserName})";
            labelStatusShippingPaperToImport.Text = $"1 {Resources.Text_Of} {CountOfShippingPapers}";
            // Lets the labels repaint while the import blocks the UI thread.
            Application.DoEvents();
        }

        private void OnImportProgressStateChanged(int CurrentShippingPaper, decimal ProgressState)
        {
            // Math.Round rounds halves to even, so 42.5 gives 42 and 43.5 gives 44; a value
            // outside the bar's Minimum and Maximum throws ArgumentOutOfRangeException.
            progressBarImportSimplyShippingData.Value = Convert.ToInt16(Math.Round(ProgressState));
            labelStatusShippingPaperToImport.Text = $"{CurrentShippingPaper} {Resources.Text_Of} {countOfShippingPapers}";
            Application.DoEvents();
        }

        /// <summary>
        /// Fires for the radio being unchecked as well as for the newly checked one.
        /// selectedLicenseType is set first because SetTabPages reads it, while the price methods
        /// read the radios directly.
        /// </summary>
        private void radioButtonLicenseTypes_CheckedChanged(object sender, EventArgs e)
        {
            SetSelectedLicenseType();
            SetPriceInstallationSingleUser();
            SetPriceInstallationServerEdition();
            SetTabPages();
        }

        /// <summary>
        /// Wired to the single-user radio and the user count. The server radio shares the
        /// single-user radio's container, so checking it unchecks single user and that change
        /// arrives here too.
        /// </summary>
        private void SingleUserOrServerEditionChanged(object sender, EventArgs e)
        {
            SetPriceInstallationServerEdition();
        }

        /// <summary>
        /// Set the correct selected license type
        /// </summary>
        public void SelecetLicenseType(string LicenseType)
        {
            // Matches suffixes after upper-casing, so a value such as "se_premium" selects
            // Premium, and each assignment can fire radioButtonLicenseTypes_CheckedChanged. A
            // value with none of the five suffixes unchecks all five radios and leaves
            // selectedLicenseType unchanged.
            radioButtonLicenseTypeDemo.Checked = LicenseType.ToUpper().EndsWith("DEMO");
            radioButtonLicenseTypeTrial.Checked = LicenseType.ToUpper().EndsWith("TRIAL");
            radioButtonLicenseTypeLight.Checked = LicenseType.ToUpper().EndsWith("LIGHT");
            radioButtonLicenseTypePremium.Checked = LicenseType.ToUpper().EndsWith("PREMIUM");
            radioButtonLicenseTypeUltimate.Checked = LicenseType.ToUpper().EndsWith("ULTIMATE");

            // Called directly as well, so the type and description are set even when no Checked
            // value changed and no event fired.
            SetSelectedLicenseType();
        }

        /// <summary>
        /// Sets the selected license type
        /// </summary>
        private void SetSelectedLicenseType()
        {
            // When no radio is checked, none of these branches runs and the previous value stays.
            if (radioButtonLicenseTypeDemo.Checked)
            {
                selectedLicenseType = "DEMO";
            }
            else if (radioButtonLicenseTypeTrial.Checked)
            {
                selectedLicenseType = "TRIAL";
            }
            else if (radioButtonLicenseTypeLight.Checked)
            {
                selectedLicenseType = "LIGHT";
            }
            else if (radioButtonLicenseTypePremium.Checked)
            {
                selectedLicenseType = "PREMIUM";
            }
            else if (radioButtonLicenseTypeUltimate.Checked)
            {
                selectedLicenseType = "ULTIMATE";
            }

            SetSelectedLicenseTypeDescription();
        }

        /// <summary>
        /// Sets the description for the selected license type
        /// </summary>
        private void SetSelectedLicenseTypeDescription()
        {
            // Also leaves the old description in place when no radio is checked.
            if (radioButtonLicenseTypeDemo.Checked)
            {
                labelLicenseTypeDescription.Text = Resources.Text_DescriptionLicenseTypeDemo;
            }
            else if (radioButtonLicenseTypeTrial.Checked)
            {
                labelLicenseTypeDescription.Text = Resources.Text_DescriptionLicenseTypeTrial;
            }
            else if (radioButtonLicenseTypeLight.Checked)
            {
                labelLicenseTypeDescription.Text = Resources.Text_DescriptionLicenseTypeLight;
            }
            else if (radioButtonLicenseTypePremium.Checked)
            {
                labelLicenseTypeDescription.Text = Resources.Text_DescriptionLicenseTypePremium;
            }
            else if (radioButtonLicenseTypeUltimate.Checked)
            {
                labelLicenseTypeDescription.Text = Resources.Text_DescriptionLicenseTypeUltimate;
            }
        }

        /// <summary>
        /// Sets the available TabPages
        /// <para>TabPage "Order License" can only be activated for FirstStart</para>
        /// </summary>
        private void SetTabPages()
        {
            // The order page exists only in FirstLaunch for paid types; in every other case,
            // ChangeLicense included, it is removed. Add appends it after the thank-you page, so
            // the indexes of earlier pages and their MandatoryFields slots stay valid.
            if (setupMode == SetupMode.FirstLaunch && selectedLicenseType != "DEMO" && selectedLicenseType != "TRIAL")
            {
                if (!wizardPages.TabPages.Contains(tabPageOrderLicense))
                {
                    wizardPages.TabPages.Add(tabPageOrderLicense);
                }
            }
            else
            {
                if (wizardPages.TabPages.Contains(tabPageOrderLicense))
                {
                    wizardPages.TabPages.Remove(tabPageOrderLicense);
                }
            }
        }

        private void buttonSetSignatoryTitle_Click(object sender, EventArgs e)
        {
            // The dialog edits the contact's WorkingTitle object; on OK, the Value binding at
            // DataBindings[0] re-reads it into the text box.
            FormMultilingualText form = new FormMultilingualText(Client.ContactPerson.WorkingTitle);

            if (form.ShowDialog() == DialogResult.OK)
            {
                textIOSignatoryTitle.DataBindings[0].ReadValue();
            }
        }

        private void FormSetupWizard_FormClosing(object sender, FormClosingEventArgs e)
        {
            // OK only when closing from the last page, which includes the Close call from Next;
            // closing from any earlier page, for example with the window's close box, reports
            // Cancel.
            if (wizardPages.SelectedIndex == wizardPages.TabCount - 1)
            {
                DialogResult = DialogResult.OK;
            }
            else
            {
                DialogResult = DialogResult.Cancel;
            }
        }

        public TELTATRA.PELSALIA.App.Security.License GetSelectedLicense()
        {
            // Starts from GetCopy of the running license and overlays the wizard's choices on it.
            TELTATRA.PELSALIA.App.Security.License result = TELTATRA.PELSALIA.App.Security.License.GetInstance().GetCopy();

            result.LicenseType = selectedLicenseType;

            // InstallationType is assigned only when the server radio is checked; otherwise it
            // keeps the value it had after GetCopy.
            if (radioButtonServerEdition.Checked)
            {
                result.InstallationType = TELTATRA.PELSALIA.App.Security.License.InstallationTypes.ServerInstallation;
            }

            // A server version allows users plus administrators, for example 5 + 2 = 7; any other
            // installation is fixed at 1.
            result.MaximumCountOfUsers = result.IsServerVersion() ? ((int)numericUpDownCountOfUsers.Value) + ((int)numericUpDownCountOfAdministrators.Value) : 1;

            return result;
        }

        private void TextIOEmailAddress_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // An address that HtmlMail rejects shows an error and cancels the Validating event.
            if (!Services.HtmlMail.IsValidEmailAddress(textIOEmailAddress.Value))
            {
                Base.App.Message.ShowError(Resources.Message_WrongEmailFormat);
                e.Cancel = true;
            }
        }
    }
}
