namespace TELTATRA.PELSALIA.OBDALIO.View.Wizards
{
    partial class FormSetupWizard
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormSetupWizard));
            this.panelNavigationBottom = new System.Windows.Forms.Panel();
            this.tableLayoutNavigationBottom = new System.Windows.Forms.TableLayoutPanel();
            this.buttonNavigationBottomHome = new System.Windows.Forms.Button();
            this.imageListNavigationBottom = new System.Windows.Forms.ImageList(this.components);
            this.buttonNavigationBottomBack = new System.Windows.Forms.Button();
            this.buttonNavigationBottomNext = new System.Windows.Forms.Button();
            this.panelContent = new System.Windows.Forms.Panel();
            this.wizardPages = new TELTATRA.PELSALIA.OBDALIO.View.Controls.WizardPages();
            this.tabPageWelcomeDialog = new System.Windows.Forms.TabPage();
            this.tableLayoutWelcomeDialog = new System.Windows.Forms.TableLayoutPanel();
            this.labelWelcome = new System.Windows.Forms.Label();
            this.labelTitleWelcome = new System.Windows.Forms.Label();
            this.tabPageImport = new System.Windows.Forms.TabPage();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.labelImport = new System.Windows.Forms.Label();
            this.labelTitleImport = new System.Windows.Forms.Label();
            this.tableLayoutPanel2 = new System.Windows.Forms.TableLayoutPanel();
            this.labelStatusShippingPaperToImport = new System.Windows.Forms.Label();
            this.labelStatusUserToImport = new System.Windows.Forms.Label();
            this.labelShippingPaperToImport = new System.Windows.Forms.Label();
            this.labelUserToImport = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.buttonImportSimplyShippingData = new System.Windows.Forms.Button();
            this.buttonSelectInstallDirectoryPath = new System.Windows.Forms.Button();
            this.textIOInstallDirectoryPath = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.radioButtonImportSimplyShippingData = new System.Windows.Forms.RadioButton();
            this.radioButtonNoImport = new System.Windows.Forms.RadioButton();
            this.labelImportData = new System.Windows.Forms.Label();
            this.labelInstallDirectoryPath = new System.Windows.Forms.Label();
            this.progressBarImportSimplyShippingData = new System.Windows.Forms.ProgressBar();
            this.checkBoxImportOnlyLastShippingPaper = new System.Windows.Forms.CheckBox();
            this.tabPageIntroChangeLicense = new System.Windows.Forms.TabPage();
            this.tableLayoutPanelIntroChangeLicense = new System.Windows.Forms.TableLayoutPanel();
            this.labelChangeLicense = new System.Windows.Forms.Label();
            this.labelTitleChangeLicense = new System.Windows.Forms.Label();
            this.tabPageClientAdress = new System.Windows.Forms.TabPage();
            this.tableLayoutPanelClientAdress = new System.Windows.Forms.TableLayoutPanel();
            this.labelTitleAdresses = new System.Windows.Forms.Label();
            this.tableLayoutPanelClientAdressFields = new System.Windows.Forms.TableLayoutPanel();
            this.labelPlace = new System.Windows.Forms.Label();
            this.textIOCompanyAddon = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOState = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOPlace = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOZipCode = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOPoBox = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOCompanyName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.comboBoxCountry = new System.Windows.Forms.ComboBox();
            this.textIOAdressline3 = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOAdressline2 = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOAdressline1 = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.checkBoxNotationUsa = new System.Windows.Forms.CheckBox();
            this.labelState = new System.Windows.Forms.Label();
            this.labelZipCode = new System.Windows.Forms.Label();
            this.labelPoBox = new System.Windows.Forms.Label();
            this.labelCompanyAddon = new System.Windows.Forms.Label();
            this.labelCountry = new System.Windows.Forms.Label();
            this.labelAdressline3 = new System.Windows.Forms.Label();
            this.labelAdressline2 = new System.Windows.Forms.Label();
            this.labelAdressline1 = new System.Windows.Forms.Label();
            this.labelCompanyName = new System.Windows.Forms.Label();
            this.comboBoxAddressTitle = new System.Windows.Forms.ComboBox();
            this.labelAddressTitle = new System.Windows.Forms.Label();
            this.tabPageContactPerson = new System.Windows.Forms.TabPage();
            this.tableLayoutPanelContactPerson = new System.Windows.Forms.TableLayoutPanel();
            this.labelTitleContactPerson = new System.Windows.Forms.Label();
            this.tableLayoutPanelContactPersonControls = new System.Windows.Forms.TableLayoutPanel();
            this.buttonSetSignatoryTitle = new System.Windows.Forms.Button();
            this.textIOSignatoryTitle = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelSignatoryTitle = new System.Windows.Forms.Label();
            this.textIOForename = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOFaxNumber = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOMobileNumber = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOPhoneNumber = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOEmailAddress = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelFaxNumber = new System.Windows.Forms.Label();
            this.labelForename = new System.Windows.Forms.Label();
            this.labelMobileNumber = new System.Windows.Forms.Label();
            this.labelPhoneNumber = new System.Windows.Forms.Label();
            this.labelEmailAddress = new System.Windows.Forms.Label();
            this.labelName = new System.Windows.Forms.Label();
            this.comboBoxContactTitle = new System.Windows.Forms.ComboBox();
            this.labelContactTitle = new System.Windows.Forms.Label();
            this.tabPageLicenseSettings = new System.Windows.Forms.TabPage();
            this.tableLayoutPanelLicenseSettings = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanelLicenseSettingsControls = new System.Windows.Forms.TableLayoutPanel();
            this.labelLicenseTypeDescription = new System.Windows.Forms.Label();
            this.labelTitleDescription = new System.Windows.Forms.Label();
            this.labelDescriptionLicenseTypeUltimate = new System.Windows.Forms.Label();
            this.labelDescriptionLicenseTypePremium = new System.Windows.Forms.Label();
            this.labelDescriptionLicenseTypeLight = new System.Windows.Forms.Label();
            this.labelPriceLicenseTypeTrial = new System.Windows.Forms.Label();
            this.radioButtonLicenseTypeTrial = new System.Windows.Forms.RadioButton();
            this.labelDescriptionLicenseTypeTrial = new System.Windows.Forms.Label();
            this.labelDescriptionLicenseTypeDemo = new System.Windows.Forms.Label();
            this.labelPriceLicenseTypeDemo = new System.Windows.Forms.Label();
            this.radioButtonLicenseTypeDemo = new System.Windows.Forms.RadioButton();
            this.radioButtonLicenseTypeUltimate = new System.Windows.Forms.RadioButton();
            this.radioButtonLicenseTypePremium = new System.Windows.Forms.RadioButton();
            this.labelPriceLicenseTypeUltimate = new System.Windows.Forms.Label();
            this.labelPriceLicenseTypePremium = new System.Windows.Forms.Label();
            this.labelTitleSimplyShipping = new System.Windows.Forms.Label();
            this.labelPriceLicenseTypeLight = new System.Windows.Forms.Label();
            this.radioButtonLicenseTypeLight = new System.Windows.Forms.RadioButton();
            this.labelTitleProgramProperties = new System.Windows.Forms.Label();
            this.tabPageInstallation = new System.Windows.Forms.TabPage();
            this.tableLayoutPanelInstallation = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanelInstallationControls = new System.Windows.Forms.TableLayoutPanel();
            this.labelPriceServerEditionTotal = new System.Windows.Forms.Label();
            this.labelServerEditionTotal = new System.Windows.Forms.Label();
            this.labelPriceServerEditionAdmin = new System.Windows.Forms.Label();
            this.numericUpDownCountOfAdministrators = new System.Windows.Forms.NumericUpDown();
            this.labelCountOfAdministrators = new System.Windows.Forms.Label();
            this.labelCountOfUsers = new System.Windows.Forms.Label();
            this.radioButtonServerEdition = new System.Windows.Forms.RadioButton();
            this.labelServerEdition = new System.Windows.Forms.Label();
            this.labelSingleUser = new System.Windows.Forms.Label();
            this.radioButtonSingleUser = new System.Windows.Forms.RadioButton();
            this.labelPriceServerEditionUser = new System.Windows.Forms.Label();
            this.labelPriceServerEdition = new System.Windows.Forms.Label();
            this.labelPriceSingleUser = new System.Windows.Forms.Label();
            this.numericUpDownCountOfUsers = new System.Windows.Forms.NumericUpDown();
            this.labelTitleInstallation = new System.Windows.Forms.Label();
            this.tabPageSetupStatus = new System.Windows.Forms.TabPage();
            this.tableLayoutPanelSetupStatus = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanelSetupStatusControls = new System.Windows.Forms.TableLayoutPanel();
            this.labelContactData = new System.Windows.Forms.Label();
            this.labelTitleContactData = new System.Windows.Forms.Label();
            this.labelLicenseSettings = new System.Windows.Forms.Label();
            this.labelTitleLicenseSettings = new System.Windows.Forms.Label();
            this.labelTitleAddressData = new System.Windows.Forms.Label();
            this.labelAddressData = new System.Windows.Forms.Label();
            this.labelTitleSetupStatus = new System.Windows.Forms.Label();
            this.tabPageThankYou = new System.Windows.Forms.TabPage();
            this.tableLayoutPanelThankYou = new System.Windows.Forms.TableLayoutPanel();
            this.labelThankYou = new System.Windows.Forms.Label();
            this.labelTitleThankYou = new System.Windows.Forms.Label();
            this.tabPageOrderLicense = new System.Windows.Forms.TabPage();
            this.tableLayoutPanelOrderLicense = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanelOrderLicenseControls = new System.Windows.Forms.TableLayoutPanel();
            this.radioButtonOrderLicenseByPrintout = new System.Windows.Forms.RadioButton();
            this.radioButtonOrderLicenseByMail = new System.Windows.Forms.RadioButton();
            this.labelOrderLicense = new System.Windows.Forms.Label();
            this.labelOrderLicenseType = new System.Windows.Forms.Label();
            this.labelTitleOrderLicense = new System.Windows.Forms.Label();
            this.panelNavigationBottom.SuspendLayout();
            this.tableLayoutNavigationBottom.SuspendLayout();
            this.panelContent.SuspendLayout();
            this.wizardPages.SuspendLayout();
            this.tabPageWelcomeDialog.SuspendLayout();
            this.tableLayoutWelcomeDialog.SuspendLayout();
            this.tabPageImport.SuspendLayout();
            this.tableLayoutPanel1.SuspendLayout();
            this.tableLayoutPanel2.SuspendLayout();
            this.tabPageIntroChangeLicense.SuspendLayout();
            this.tableLayoutPanelIntroChangeLicense.SuspendLayout();
            this.tabPageClientAdress.SuspendLayout();
            this.tableLayoutPanelClientAdress.SuspendLayout();
            this.tableLayoutPanelClientAdressFields.SuspendLayout();
            this.tabPageContactPerson.SuspendLayout();
            this.tableLayoutPanelContactPerson.SuspendLayout();
            this.tableLayoutPanelContactPersonControls.SuspendLayout();
            this.tabPageLicenseSettings.SuspendLayout();
            this.tableLayoutPanelLicenseSettings.SuspendLayout();
            this.tableLayoutPanelLicenseSettingsControls.SuspendLayout();
            this.tabPageInstallation.SuspendLayout();
            this.tableLayoutPanelInstallation.SuspendLayout();
            this.tableLayoutPanelInstallationControls.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownCountOfAdministrators)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownCountOfUsers)).BeginInit();
            this.tabPageSetupStatus.SuspendLayout();
            this.tableLayoutPanelSetupStatus.SuspendLayout();
            this.tableLayoutPanelSetupStatusControls.SuspendLayout();
            this.tabPageThankYou.SuspendLayout();
            this.tableLayoutPanelThankYou.SuspendLayout();
            this.tabPageOrderLicense.SuspendLayout();
            this.tableLayoutPanelOrderLicense.SuspendLayout();
            this.tableLayoutPanelOrderLicenseControls.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelNavigationBottom
            // 
            this.panelNavigationBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelNavigationBottom.Controls.Add(this.tableLayoutNavigationBottom);
            resources.ApplyResources(this.panelNavigationBottom, "panelNavigationBottom");
            this.panelNavigationBottom.Name = "panelNavigationBottom";
            // 
            // tableLayoutNavigationBottom
            // 
            resources.ApplyResources(this.tableLayoutNavigationBottom, "tableLayoutNavigationBottom");
            this.tableLayoutNavigationBottom.Controls.Add(this.buttonNavigationBottomHome, 0, 0);
            this.tableLayoutNavigationBottom.Controls.Add(this.buttonNavigationBottomBack, 0, 0);
            this.tableLayoutNavigationBottom.Controls.Add(this.buttonNavigationBottomNext, 2, 0);
            this.tableLayoutNavigationBottom.Name = "tableLayoutNavigationBottom";
            // 
            // buttonNavigationBottomHome
            // 
            resources.ApplyResources(this.buttonNavigationBottomHome, "buttonNavigationBottomHome");
            this.buttonNavigationBottomHome.ImageList = this.imageListNavigationBottom;
            this.buttonNavigationBottomHome.Name = "buttonNavigationBottomHome";
            this.buttonNavigationBottomHome.UseVisualStyleBackColor = true;
            this.buttonNavigationBottomHome.Click += new System.EventHandler(this.buttonNavigationBottomHome_Click);
            // 
            // imageListNavigationBottom
            // 
            this.imageListNavigationBottom.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageListNavigationBottom.ImageStream")));
            this.imageListNavigationBottom.TransparentColor = System.Drawing.Color.Transparent;
            this.imageListNavigationBottom.Images.SetKeyName(0, "Button-Back-Icon.png");
            this.imageListNavigationBottom.Images.SetKeyName(1, "Button-Next-Icon.png");
            this.imageListNavigationBottom.Images.SetKeyName(2, "Home.png");
            // 
            // buttonNavigationBottomBack
            // 
            resources.ApplyResources(this.buttonNavigationBottomBack, "buttonNavigationBottomBack");
            this.buttonNavigationBottomBack.ImageList = this.imageListNavigationBottom;
            this.buttonNavigationBottomBack.Name = "buttonNavigationBottomBack";
            this.buttonNavigationBottomBack.UseVisualStyleBackColor = true;
            this.buttonNavigationBottomBack.Click += new System.EventHandler(this.buttonNavigationBottomBack_Click);
            // 
            // buttonNavigationBottomNext
            // 
            resources.ApplyResources(this.buttonNavigationBottomNext, "buttonNavigationBottomNext");
            this.buttonNavigationBottomNext.ImageList = this.imageListNavigationBottom;
            this.buttonNavigationBottomNext.Name = "buttonNavigationBottomNext";
            this.buttonNavigationBottomNext.UseVisualStyleBackColor = true;
            this.buttonNavigationBottomNext.Click += new System.EventHandler(this.buttonNavigationBottomNext_Click);
            // 
            // panelContent
            // 
            this.panelContent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panelContent.Controls.Add(this.wizardPages);
            resources.ApplyResources(this.panelContent, "panelContent");
            this.panelContent.Name = "panelContent";
            // 
            // wizardPages
            // 
            this.wizardPages.Controls.Add(this.tabPageWelcomeDialog);
            this.wizardPages.Controls.Add(this.tabPageImport);
            this.wizardPages.Controls.Add(this.tabPageIntroChangeLicense);
            this.wizardPages.Controls.Add(this.tabPageClientAdress);
            this.wizardPages.Controls.Add(this.tabPageContactPerson);
            this.wizardPages.Controls.Add(this.tabPageLicenseSettings);
            this.wizardPages.Controls.Add(this.tabPageInstallation);
            this.wizardPages.Controls.Add(this.tabPageSetupStatus);
            this.wizardPages.Controls.Add(this.tabPageThankYou);
            this.wizardPages.Controls.Add(this.tabPageOrderLicense);
            resources.ApplyResources(this.wizardPages, "wizardPages");
            this.wizardPages.Name = "wizardPages";
            this.wizardPages.SelectedIndex = 0;
            this.wizardPages.SizeMode = System.Windows.Forms.TabSizeMode.Fixed;
            this.wizardPages.TabStop = false;
            this.wizardPages.Tag = "";
            // 
            // tabPageWelcomeDialog
            // 
            this.tabPageWelcomeDialog.BackColor = System.Drawing.SystemColors.Control;
            this.tabPageWelcomeDialog.Controls.Add(this.tableLayoutWelcomeDialog);
            resources.ApplyResources(this.tabPageWelcomeDialog, "tabPageWelcomeDialog");
            this.tabPageWelcomeDialog.Name = "tabPageWelcomeDialog";
            this.tabPageWelcomeDialog.Tag = "1";
            // 
            // tableLayoutWelcomeDialog
            // 
            resources.ApplyResources(this.tableLayoutWelcomeDialog, "tableLayoutWelcomeDialog");
            this.tableLayoutWelcomeDialog.Controls.Add(this.labelWelcome, 0, 2);
            this.tableLayoutWelcomeDialog.Controls.Add(this.labelTitleWelcome, 0, 0);
            this.tableLayoutWelcomeDialog.Name = "tableLayoutWelcomeDialog";
            // 
            // labelWelcome
            // 
            resources.ApplyResources(this.labelWelcome, "labelWelcome");
            this.labelWelcome.Name = "labelWelcome";
            // 
            // labelTitleWelcome
            // 
            resources.ApplyResources(this.labelTitleWelcome, "labelTitleWelcome");
            this.labelTitleWelcome.Name = "labelTitleWelcome";
            // 
            // tabPageImport
            // 
            this.tabPageImport.BackColor = System.Drawing.SystemColors.Control;
            this.tabPageImport.Controls.Add(this.tableLayoutPanel1);
            resources.ApplyResources(this.tabPageImport, "tabPageImport");
            this.tabPageImport.Name = "tabPageImport";
            // 
            // tableLayoutPanel1
            // 
            resources.ApplyResources(this.tableLayoutPanel1, "tableLayoutPanel1");
            this.tableLayoutPanel1.Controls.Add(this.labelImport, 0, 2);
            this.tableLayoutPanel1.Controls.Add(this.labelTitleImport, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.tableLayoutPanel2, 0, 4);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            // 
            // labelImport
            // 
            resources.ApplyResources(this.labelImport, "labelImport");
            this.labelImport.Name = "labelImport";
            // 
            // labelTitleImport
            // 
            resources.ApplyResources(this.labelTitleImport, "labelTitleImport");
            this.labelTitleImport.Name = "labelTitleImport";
            // 
            // tableLayoutPanel2
            // 
            resources.ApplyResources(this.tableLayoutPanel2, "tableLayoutPanel2");
            this.tableLayoutPanel2.Controls.Add(this.labelStatusShippingPaperToImport, 1, 7);
            this.tableLayoutPanel2.Controls.Add(this.labelStatusUserToImport, 1, 6);
            this.tableLayoutPanel2.Controls.Add(this.labelShippingPaperToImport, 0, 7);
            this.tableLayoutPanel2.Controls.Add(this.labelUserToImport, 0, 6);
            this.tableLayoutPanel2.Controls.Add(this.label2, 0, 5);
            this.tableLayoutPanel2.Controls.Add(this.buttonImportSimplyShippingData, 1, 3);
            this.tableLayoutPanel2.Controls.Add(this.buttonSelectInstallDirectoryPath, 6, 2);
            this.tableLayoutPanel2.Controls.Add(this.textIOInstallDirectoryPath, 1, 2);
            this.tableLayoutPanel2.Controls.Add(this.radioButtonImportSimplyShippingData, 1, 1);
            this.tableLayoutPanel2.Controls.Add(this.radioButtonNoImport, 1, 0);
            this.tableLayoutPanel2.Controls.Add(this.labelImportData, 0, 0);
            this.tableLayoutPanel2.Controls.Add(this.labelInstallDirectoryPath, 0, 2);
            this.tableLayoutPanel2.Controls.Add(this.progressBarImportSimplyShippingData, 1, 5);
            this.tableLayoutPanel2.Controls.Add(this.checkBoxImportOnlyLastShippingPaper, 1, 4);
            this.tableLayoutPanel2.Name = "tableLayoutPanel2";
            // 
            // labelStatusShippingPaperToImport
            // 
            resources.ApplyResources(this.labelStatusShippingPaperToImport, "labelStatusShippingPaperToImport");
            this.tableLayoutPanel2.SetColumnSpan(this.labelStatusShippingPaperToImport, 5);
            this.labelStatusShippingPaperToImport.Name = "labelStatusShippingPaperToImport";
            // 
            // labelStatusUserToImport
            // 
            resources.ApplyResources(this.labelStatusUserToImport, "labelStatusUserToImport");
            this.tableLayoutPanel2.SetColumnSpan(this.labelStatusUserToImport, 5);
            this.labelStatusUserToImport.Name = "labelStatusUserToImport";
            // 
            // labelShippingPaperToImport
            // 
            resources.ApplyResources(this.labelShippingPaperToImport, "labelShippingPaperToImport");
            this.labelShippingPaperToImport.Name = "labelShippingPaperToImport";
            // 
            // labelUserToImport
            // 
            resources.ApplyResources(this.labelUserToImport, "labelUserToImport");
            this.labelUserToImport.Name = "labelUserToImport";
            // 
            // label2
            // 
            resources.ApplyResources(this.label2, "label2");
            this.label2.Name = "label2";
            // 
            // buttonImportSimplyShippingData
            // 
            this.tableLayoutPanel2.SetColumnSpan(this.buttonImportSimplyShippingData, 3);
            resources.ApplyResources(this.buttonImportSimplyShippingData, "buttonImportSimplyShippingData");
            this.buttonImportSimplyShippingData.Name = "buttonImportSimplyShippingData";
            this.buttonImportSimplyShippingData.UseVisualStyleBackColor = true;
            this.buttonImportSimplyShippingData.Click += new System.EventHandler(this.buttonImportSimplyShippingData_Click);
            // 
            // buttonSelectInstallDirectoryPath
            // 
            resources.ApplyResources(this.buttonSelectInstallDirectoryPath, "buttonSelectInstallDirectoryPath");
            this.buttonSelectInstallDirectoryPath.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
            this.buttonSelectInstallDirectoryPath.Name = "buttonSelectInstallDirectoryPath";
            this.buttonSelectInstallDirectoryPath.UseVisualStyleBackColor = true;
            this.buttonSelectInstallDirectoryPath.Click += new System.EventHandler(this.buttonSelectInstallDirectoryPath_Click);
            // 
            // textIOInstallDirectoryPath
            // 
            this.textIOInstallDirectoryPath.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOInstallDirectoryPath.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanel2.SetColumnSpan(this.textIOInstallDirectoryPath, 5);
            resources.ApplyResources(this.textIOInstallDirectoryPath, "textIOInstallDirectoryPath");
            this.textIOInstallDirectoryPath.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOInstallDirectoryPath.HelpText = "";
            this.textIOInstallDirectoryPath.InvalidInput = false;
            this.textIOInstallDirectoryPath.IsMandatoryField = false;
            this.textIOInstallDirectoryPath.MaxLength = 32767;
            this.textIOInstallDirectoryPath.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOInstallDirectoryPath.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOInstallDirectoryPath.Multiline = false;
            this.textIOInstallDirectoryPath.Name = "textIOInstallDirectoryPath";
            this.textIOInstallDirectoryPath.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOInstallDirectoryPath.PasswordChar = '\0';
            this.textIOInstallDirectoryPath.ReadOnly = true;
            this.textIOInstallDirectoryPath.TabStop = false;
            this.textIOInstallDirectoryPath.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOInstallDirectoryPath.Value = "";
            // 
            // radioButtonImportSimplyShippingData
            // 
            resources.ApplyResources(this.radioButtonImportSimplyShippingData, "radioButtonImportSimplyShippingData");
            this.tableLayoutPanel2.SetColumnSpan(this.radioButtonImportSimplyShippingData, 7);
            this.radioButtonImportSimplyShippingData.Name = "radioButtonImportSimplyShippingData";
            this.radioButtonImportSimplyShippingData.UseVisualStyleBackColor = true;
            // 
            // radioButtonNoImport
            // 
            resources.ApplyResources(this.radioButtonNoImport, "radioButtonNoImport");
            this.radioButtonNoImport.Checked = true;
            this.tableLayoutPanel2.SetColumnSpan(this.radioButtonNoImport, 7);
            this.radioButtonNoImport.Name = "radioButtonNoImport";
            this.radioButtonNoImport.TabStop = true;
            this.radioButtonNoImport.UseVisualStyleBackColor = true;
            this.radioButtonNoImport.CheckedChanged += new System.EventHandler(this.radioButtonNoImport_CheckedChanged);
            // 
            // labelImportData
            // 
            resources.ApplyResources(this.labelImportData, "labelImportData");
            this.labelImportData.Name = "labelImportData";
            // 
            // labelInstallDirectoryPath
            // 
            resources.ApplyResources(this.labelInstallDirectoryPath, "labelInstallDirectoryPath");
            this.labelInstallDirectoryPath.Name = "labelInstallDirectoryPath";
            // 
            // progressBarImportSimplyShippingData
            // 
            this.tableLayoutPanel2.SetColumnSpan(this.progressBarImportSimplyShippingData, 5);
            resources.ApplyResources(this.progressBarImportSimplyShippingData, "progressBarImportSimplyShippingData");
            this.progressBarImportSimplyShippingData.Name = "progressBarImportSimplyShippingData";
            this.progressBarImportSimplyShippingData.Step = 1;
            this.progressBarImportSimplyShippingData.Style = System.Windows.Forms.ProgressBarStyle.Continuous;
            // 
            // checkBoxImportOnlyLastShippingPaper
            // 
            resources.ApplyResources(this.checkBoxImportOnlyLastShippingPaper, "checkBoxImportOnlyLastShippingPaper");
            this.checkBoxImportOnlyLastShippingPaper.Checked = true;
            this.checkBoxImportOnlyLastShippingPaper.CheckState = System.Windows.Forms.CheckState.Checked;
            this.tableLayoutPanel2.SetColumnSpan(this.checkBoxImportOnlyLastShippingPaper, 7);
            this.checkBoxImportOnlyLastShippingPaper.Name = "checkBoxImportOnlyLastShippingPaper";
            this.checkBoxImportOnlyLastShippingPaper.UseVisualStyleBackColor = true;
            // 
            // tabPageIntroChangeLicense
            // 
            this.tabPageIntroChangeLicense.BackColor = System.Drawing.SystemColors.Control;
            this.tabPageIntroChangeLicense.Controls.Add(this.tableLayoutPanelIntroChangeLicense);
            resources.ApplyResources(this.tabPageIntroChangeLicense, "tabPageIntroChangeLicense");
            this.tabPageIntroChangeLicense.Name = "tabPageIntroChangeLicense";
            // 
            // tableLayoutPanelIntroChangeLicense
            // 
            resources.ApplyResources(this.tableLayoutPanelIntroChangeLicense, "tableLayoutPanelIntroChangeLicense");
            this.tableLayoutPanelIntroChangeLicense.Controls.Add(this.labelChangeLicense, 0, 2);
            this.tableLayoutPanelIntroChangeLicense.Controls.Add(this.labelTitleChangeLicense, 0, 0);
            this.tableLayoutPanelIntroChangeLicense.Name = "tableLayoutPanelIntroChangeLicense";
            // 
            // labelChangeLicense
            // 
            resources.ApplyResources(this.labelChangeLicense, "labelChangeLicense");
            this.labelChangeLicense.Name = "labelChangeLicense";
            // 
            // labelTitleChangeLicense
            // 
            resources.ApplyResources(this.labelTitleChangeLicense, "labelTitleChangeLicense");
            this.labelTitleChangeLicense.Name = "labelTitleChangeLicense";
            // 
            // tabPageClientAdress
            // 
            this.tabPageClientAdress.BackColor = System.Drawing.SystemColors.Control;
            this.tabPageClientAdress.Controls.Add(this.tableLayoutPanelClientAdress);
            resources.ApplyResources(this.tabPageClientAdress, "tabPageClientAdress");
            this.tabPageClientAdress.Name = "tabPageClientAdress";
            this.tabPageClientAdress.Tag = "1";
            // 
            // tableLayoutPanelClientAdress
            // 
            resources.ApplyResources(this.tableLayoutPanelClientAdress, "tableLayoutPanelClientAdress");
            this.tableLayoutPanelClientAdress.Controls.Add(this.labelTitleAdresses, 0, 0);
            this.tableLayoutPanelClientAdress.Controls.Add(this.tableLayoutPanelClientAdressFields, 0, 2);
            this.tableLayoutPanelClientAdress.Name = "tableLayoutPanelClientAdress";
            // 
            // labelTitleAdresses
            // 
            resources.ApplyResources(this.labelTitleAdresses, "labelTitleAdresses");
            this.labelTitleAdresses.Name = "labelTitleAdresses";
            // 
            // tableLayoutPanelClientAdressFields
            // 
            resources.ApplyResources(this.tableLayoutPanelClientAdressFields, "tableLayoutPanelClientAdressFields");
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.labelPlace, 0, 8);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.textIOCompanyAddon, 1, 2);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.textIOState, 1, 9);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.textIOPlace, 1, 8);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.textIOZipCode, 1, 7);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.textIOPoBox, 1, 6);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.textIOCompanyName, 1, 1);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.comboBoxCountry, 1, 10);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.textIOAdressline3, 1, 5);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.textIOAdressline2, 1, 4);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.textIOAdressline1, 1, 3);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.checkBoxNotationUsa, 1, 11);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.labelState, 0, 9);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.labelZipCode, 0, 7);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.labelPoBox, 0, 6);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.labelCompanyAddon, 0, 2);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.labelCountry, 0, 10);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.labelAdressline3, 0, 5);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.labelAdressline2, 0, 4);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.labelAdressline1, 0, 3);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.labelCompanyName, 0, 1);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.comboBoxAddressTitle, 1, 0);
            this.tableLayoutPanelClientAdressFields.Controls.Add(this.labelAddressTitle, 0, 0);
            this.tableLayoutPanelClientAdressFields.Name = "tableLayoutPanelClientAdressFields";
            // 
            // labelPlace
            // 
            resources.ApplyResources(this.labelPlace, "labelPlace");
            this.labelPlace.Name = "labelPlace";
            // 
            // textIOCompanyAddon
            // 
            this.textIOCompanyAddon.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOCompanyAddon.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelClientAdressFields.SetColumnSpan(this.textIOCompanyAddon, 5);
            resources.ApplyResources(this.textIOCompanyAddon, "textIOCompanyAddon");
            this.textIOCompanyAddon.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOCompanyAddon.HelpText = "";
            this.textIOCompanyAddon.InvalidInput = false;
            this.textIOCompanyAddon.IsMandatoryField = false;
            this.textIOCompanyAddon.MaxLength = 32767;
            this.textIOCompanyAddon.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOCompanyAddon.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOCompanyAddon.Multiline = false;
            this.textIOCompanyAddon.Name = "textIOCompanyAddon";
            this.textIOCompanyAddon.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOCompanyAddon.PasswordChar = '\0';
            this.textIOCompanyAddon.ReadOnly = false;
            this.textIOCompanyAddon.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOCompanyAddon.Value = "";
            // 
            // textIOState
            // 
            this.textIOState.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOState.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelClientAdressFields.SetColumnSpan(this.textIOState, 5);
            resources.ApplyResources(this.textIOState, "textIOState");
            this.textIOState.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOState.HelpText = "";
            this.textIOState.InvalidInput = false;
            this.textIOState.IsMandatoryField = false;
            this.textIOState.MaxLength = 32767;
            this.textIOState.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOState.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOState.Multiline = false;
            this.textIOState.Name = "textIOState";
            this.textIOState.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOState.PasswordChar = '\0';
            this.textIOState.ReadOnly = false;
            this.textIOState.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOState.Value = "";
            // 
            // textIOPlace
            // 
            this.textIOPlace.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOPlace.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelClientAdressFields.SetColumnSpan(this.textIOPlace, 5);
            resources.ApplyResources(this.textIOPlace, "textIOPlace");
            this.textIOPlace.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOPlace.HelpText = "";
            this.textIOPlace.InvalidInput = false;
            this.textIOPlace.IsMandatoryField = true;
            this.textIOPlace.MaxLength = 32767;
            this.textIOPlace.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOPlace.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOPlace.Multiline = false;
            this.textIOPlace.Name = "textIOPlace";
            this.textIOPlace.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOPlace.PasswordChar = '\0';
            this.textIOPlace.ReadOnly = false;
            this.textIOPlace.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOPlace.Value = "";
            // 
            // textIOZipCode
            // 
            this.textIOZipCode.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOZipCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelClientAdressFields.SetColumnSpan(this.textIOZipCode, 2);
            resources.ApplyResources(this.textIOZipCode, "textIOZipCode");
            this.textIOZipCode.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOZipCode.HelpText = "";
            this.textIOZipCode.InvalidInput = false;
            this.textIOZipCode.IsMandatoryField = false;
            this.textIOZipCode.MaxLength = 32767;
            this.textIOZipCode.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOZipCode.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOZipCode.Multiline = false;
            this.textIOZipCode.Name = "textIOZipCode";
            this.textIOZipCode.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOZipCode.PasswordChar = '\0';
            this.textIOZipCode.ReadOnly = false;
            this.textIOZipCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOZipCode.Value = "";
            // 
            // textIOPoBox
            // 
            this.textIOPoBox.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOPoBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelClientAdressFields.SetColumnSpan(this.textIOPoBox, 5);
            resources.ApplyResources(this.textIOPoBox, "textIOPoBox");
            this.textIOPoBox.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOPoBox.HelpText = "";
            this.textIOPoBox.InvalidInput = false;
            this.textIOPoBox.IsMandatoryField = false;
            this.textIOPoBox.MaxLength = 32767;
            this.textIOPoBox.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOPoBox.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOPoBox.Multiline = false;
            this.textIOPoBox.Name = "textIOPoBox";
            this.textIOPoBox.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOPoBox.PasswordChar = '\0';
            this.textIOPoBox.ReadOnly = false;
            this.textIOPoBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOPoBox.Value = "";
            // 
            // textIOCompanyName
            // 
            this.textIOCompanyName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOCompanyName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelClientAdressFields.SetColumnSpan(this.textIOCompanyName, 5);
            resources.ApplyResources(this.textIOCompanyName, "textIOCompanyName");
            this.textIOCompanyName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOCompanyName.HelpText = "";
            this.textIOCompanyName.InvalidInput = false;
            this.textIOCompanyName.IsMandatoryField = true;
            this.textIOCompanyName.MaxLength = 32767;
            this.textIOCompanyName.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOCompanyName.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOCompanyName.Multiline = false;
            this.textIOCompanyName.Name = "textIOCompanyName";
            this.textIOCompanyName.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOCompanyName.PasswordChar = '\0';
            this.textIOCompanyName.ReadOnly = false;
            this.textIOCompanyName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOCompanyName.Value = "";
            // 
            // comboBoxCountry
            // 
            this.comboBoxCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
            this.comboBoxCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
            this.tableLayoutPanelClientAdressFields.SetColumnSpan(this.comboBoxCountry, 5);
            resources.ApplyResources(this.comboBoxCountry, "comboBoxCountry");
            this.comboBoxCountry.FormattingEnabled = true;
            this.comboBoxCountry.Name = "comboBoxCountry";
            // 
            // textIOAdressline3
            // 
            this.textIOAdressline3.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOAdressline3.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelClientAdressFields.SetColumnSpan(this.textIOAdressline3, 5);
            resources.ApplyResources(this.textIOAdressline3, "textIOAdressline3");
            this.textIOAdressline3.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOAdressline3.HelpText = "";
            this.textIOAdressline3.InvalidInput = false;
            this.textIOAdressline3.IsMandatoryField = false;
            this.textIOAdressline3.MaxLength = 32767;
            this.textIOAdressline3.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOAdressline3.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOAdressline3.Multiline = false;
            this.textIOAdressline3.Name = "textIOAdressline3";
            this.textIOAdressline3.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOAdressline3.PasswordChar = '\0';
            this.textIOAdressline3.ReadOnly = false;
            this.textIOAdressline3.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOAdressline3.Value = "";
            // 
            // textIOAdressline2
            // 
            this.textIOAdressline2.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOAdressline2.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelClientAdressFields.SetColumnSpan(this.textIOAdressline2, 5);
            resources.ApplyResources(this.textIOAdressline2, "textIOAdressline2");
            this.textIOAdressline2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOAdressline2.HelpText = "";
            this.textIOAdressline2.InvalidInput = false;
            this.textIOAdressline2.IsMandatoryField = false;
            this.textIOAdressline2.MaxLength = 32767;
            this.textIOAdressline2.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOAdressline2.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOAdressline2.Multiline = false;
            this.textIOAdressline2.Name = "textIOAdressline2";
            this.textIOAdressline2.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOAdressline2.PasswordChar = '\0';
            this.textIOAdressline2.ReadOnly = false;
            this.textIOAdressline2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOAdressline2.Value = "";
            // 
            // textIOAdressline1
            // 
            this.textIOAdressline1.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOAdressline1.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelClientAdressFields.SetColumnSpan(this.textIOAdressline1, 5);
            resources.ApplyResources(this.textIOAdressline1, "textIOAdressline1");
            this.textIOAdressline1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOAdressline1.HelpText = "";
            this.textIOAdressline1.InvalidInput = false;
            this.textIOAdressline1.IsMandatoryField = true;
            this.textIOAdressline1.MaxLength = 32767;
            this.textIOAdressline1.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOAdressline1.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOAdressline1.Multiline = false;
            this.textIOAdressline1.Name = "textIOAdressline1";
            this.textIOAdressline1.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOAdressline1.PasswordChar = '\0';
            this.textIOAdressline1.ReadOnly = false;
            this.textIOAdressline1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOAdressline1.Value = "";
            // 
            // checkBoxNotationUsa
            // 
            resources.ApplyResources(this.checkBoxNotationUsa, "checkBoxNotationUsa");
            this.tableLayoutPanelClientAdressFields.SetColumnSpan(this.checkBoxNotationUsa, 4);
            this.checkBoxNotationUsa.Name = "checkBoxNotationUsa";
            this.checkBoxNotationUsa.UseVisualStyleBackColor = true;
            // 
            // labelState
            // 
            resources.ApplyResources(this.labelState, "labelState");
            this.labelState.Name = "labelState";
            // 
            // labelZipCode
            // 
            resources.ApplyResources(this.labelZipCode, "labelZipCode");
            this.labelZipCode.Name = "labelZipCode";
            // 
            // labelPoBox
            // 
            resources.ApplyResources(this.labelPoBox, "labelPoBox");
            this.labelPoBox.Name = "labelPoBox";
            // 
            // labelCompanyAddon
            // 
            resources.ApplyResources(this.labelCompanyAddon, "labelCompanyAddon");
            this.labelCompanyAddon.Name = "labelCompanyAddon";
            // 
            // labelCountry
            // 
            resources.ApplyResources(this.labelCountry, "labelCountry");
            this.labelCountry.Name = "labelCountry";
            // 
            // labelAdressline3
            // 
            resources.ApplyResources(this.labelAdressline3, "labelAdressline3");
            this.labelAdressline3.Name = "labelAdressline3";
            // 
            // labelAdressline2
            // 
            resources.ApplyResources(this.labelAdressline2, "labelAdressline2");
            this.labelAdressline2.Name = "labelAdressline2";
            // 
            // labelAdressline1
            // 
            resources.ApplyResources(this.labelAdressline1, "labelAdressline1");
            this.labelAdressline1.Name = "labelAdressline1";
            // 
            // labelCompanyName
            // 
            resources.ApplyResources(this.labelCompanyName, "labelCompanyName");
            this.labelCompanyName.Name = "labelCompanyName";
            // 
            // comboBoxAddressTitle
            // 
            this.comboBoxAddressTitle.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
            this.comboBoxAddressTitle.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
            this.tableLayoutPanelClientAdressFields.SetColumnSpan(this.comboBoxAddressTitle, 2);
            resources.ApplyResources(this.comboBoxAddressTitle, "comboBoxAddressTitle");
            this.comboBoxAddressTitle.FormattingEnabled = true;
            this.comboBoxAddressTitle.Name = "comboBoxAddressTitle";
            // 
            // labelAddressTitle
            // 
            resources.ApplyResources(this.labelAddressTitle, "labelAddressTitle");
            this.labelAddressTitle.Name = "labelAddressTitle";
            // 
            // tabPageContactPerson
            // 
            this.tabPageContactPerson.BackColor = System.Drawing.SystemColors.Control;
            this.tabPageContactPerson.Controls.Add(this.tableLayoutPanelContactPerson);
            resources.ApplyResources(this.tabPageContactPerson, "tabPageContactPerson");
            this.tabPageContactPerson.Name = "tabPageContactPerson";
            this.tabPageContactPerson.Tag = "1";
            // 
            // tableLayoutPanelContactPerson
            // 
            resources.ApplyResources(this.tableLayoutPanelContactPerson, "tableLayoutPanelContactPerson");
            this.tableLayoutPanelContactPerson.Controls.Add(this.labelTitleContactPerson, 0, 0);
            this.tableLayoutPanelContactPerson.Controls.Add(this.tableLayoutPanelContactPersonControls, 0, 2);
            this.tableLayoutPanelContactPerson.Name = "tableLayoutPanelContactPerson";
            // 
            // labelTitleContactPerson
            // 
            resources.ApplyResources(this.labelTitleContactPerson, "labelTitleContactPerson");
            this.labelTitleContactPerson.Name = "labelTitleContactPerson";
            // 
            // tableLayoutPanelContactPersonControls
            // 
            resources.ApplyResources(this.tableLayoutPanelContactPersonControls, "tableLayoutPanelContactPersonControls");
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.buttonSetSignatoryTitle, 6, 7);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.textIOSignatoryTitle, 1, 7);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.labelSignatoryTitle, 0, 7);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.textIOForename, 1, 2);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.textIOFaxNumber, 1, 6);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.textIOName, 1, 1);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.textIOMobileNumber, 1, 5);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.textIOPhoneNumber, 1, 4);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.textIOEmailAddress, 1, 3);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.labelFaxNumber, 0, 6);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.labelForename, 0, 2);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.labelMobileNumber, 0, 5);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.labelPhoneNumber, 0, 4);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.labelEmailAddress, 0, 3);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.labelName, 0, 1);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.comboBoxContactTitle, 1, 0);
            this.tableLayoutPanelContactPersonControls.Controls.Add(this.labelContactTitle, 0, 0);
            this.tableLayoutPanelContactPersonControls.Name = "tableLayoutPanelContactPersonControls";
            // 
            // buttonSetSignatoryTitle
            // 
            resources.ApplyResources(this.buttonSetSignatoryTitle, "buttonSetSignatoryTitle");
            this.buttonSetSignatoryTitle.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
            this.buttonSetSignatoryTitle.Name = "buttonSetSignatoryTitle";
            this.buttonSetSignatoryTitle.UseVisualStyleBackColor = true;
            this.buttonSetSignatoryTitle.Click += new System.EventHandler(this.buttonSetSignatoryTitle_Click);
            // 
            // textIOSignatoryTitle
            // 
            this.textIOSignatoryTitle.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOSignatoryTitle.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelContactPersonControls.SetColumnSpan(this.textIOSignatoryTitle, 5);
            resources.ApplyResources(this.textIOSignatoryTitle, "textIOSignatoryTitle");
            this.textIOSignatoryTitle.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOSignatoryTitle.HelpText = "";
            this.textIOSignatoryTitle.InvalidInput = false;
            this.textIOSignatoryTitle.IsMandatoryField = false;
            this.textIOSignatoryTitle.MaxLength = 32767;
            this.textIOSignatoryTitle.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOSignatoryTitle.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOSignatoryTitle.Multiline = false;
            this.textIOSignatoryTitle.Name = "textIOSignatoryTitle";
            this.textIOSignatoryTitle.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOSignatoryTitle.PasswordChar = '\0';
            this.textIOSignatoryTitle.ReadOnly = true;
            this.textIOSignatoryTitle.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOSignatoryTitle.Value = "";
            // 
            // labelSignatoryTitle
            // 
            resources.ApplyResources(this.labelSignatoryTitle, "labelSignatoryTitle");
            this.labelSignatoryTitle.Name = "labelSignatoryTitle";
            // 
            // textIOForename
            // 
            this.textIOForename.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOForename.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelContactPersonControls.SetColumnSpan(this.textIOForename, 5);
            resources.ApplyResources(this.textIOForename, "textIOForename");
            this.textIOForename.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOForename.HelpText = "";
            this.textIOForename.InvalidInput = false;
            this.textIOForename.IsMandatoryField = true;
            this.textIOForename.MaxLength = 32767;
            this.textIOForename.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOForename.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOForename.Multiline = false;
            this.textIOForename.Name = "textIOForename";
            this.textIOForename.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOForename.PasswordChar = '\0';
            this.textIOForename.ReadOnly = false;
            this.textIOForename.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOForename.Value = "";
            // 
            // textIOFaxNumber
            // 
            this.textIOFaxNumber.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOFaxNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelContactPersonControls.SetColumnSpan(this.textIOFaxNumber, 5);
            resources.ApplyResources(this.textIOFaxNumber, "textIOFaxNumber");
            this.textIOFaxNumber.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOFaxNumber.HelpText = "";
            this.textIOFaxNumber.InvalidInput = false;
            this.textIOFaxNumber.IsMandatoryField = false;
            this.textIOFaxNumber.MaxLength = 32767;
            this.textIOFaxNumber.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOFaxNumber.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOFaxNumber.Multiline = false;
            this.textIOFaxNumber.Name = "textIOFaxNumber";
            this.textIOFaxNumber.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOFaxNumber.PasswordChar = '\0';
            this.textIOFaxNumber.ReadOnly = false;
            this.textIOFaxNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOFaxNumber.Value = "";
            // 
            // textIOName
            // 
            this.textIOName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelContactPersonControls.SetColumnSpan(this.textIOName, 5);
            resources.ApplyResources(this.textIOName, "textIOName");
            this.textIOName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOName.HelpText = "";
            this.textIOName.InvalidInput = false;
            this.textIOName.IsMandatoryField = true;
            this.textIOName.MaxLength = 32767;
            this.textIOName.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOName.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOName.Multiline = false;
            this.textIOName.Name = "textIOName";
            this.textIOName.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOName.PasswordChar = '\0';
            this.textIOName.ReadOnly = false;
            this.textIOName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOName.Value = "";
            // 
            // textIOMobileNumber
            // 
            this.textIOMobileNumber.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOMobileNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelContactPersonControls.SetColumnSpan(this.textIOMobileNumber, 5);
            resources.ApplyResources(this.textIOMobileNumber, "textIOMobileNumber");
            this.textIOMobileNumber.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOMobileNumber.HelpText = "";
            this.textIOMobileNumber.InvalidInput = false;
            this.textIOMobileNumber.IsMandatoryField = false;
            this.textIOMobileNumber.MaxLength = 32767;
            this.textIOMobileNumber.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOMobileNumber.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOMobileNumber.Multiline = false;
            this.textIOMobileNumber.Name = "textIOMobileNumber";
            this.textIOMobileNumber.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOMobileNumber.PasswordChar = '\0';
            this.textIOMobileNumber.ReadOnly = false;
            this.textIOMobileNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOMobileNumber.Value = "";
            // 
            // textIOPhoneNumber
            // 
            this.textIOPhoneNumber.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOPhoneNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelContactPersonControls.SetColumnSpan(this.textIOPhoneNumber, 5);
            resources.ApplyResources(this.textIOPhoneNumber, "textIOPhoneNumber");
            this.textIOPhoneNumber.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOPhoneNumber.HelpText = "";
            this.textIOPhoneNumber.InvalidInput = false;
            this.textIOPhoneNumber.IsMandatoryField = false;
            this.textIOPhoneNumber.MaxLength = 32767;
            this.textIOPhoneNumber.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOPhoneNumber.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOPhoneNumber.Multiline = false;
            this.textIOPhoneNumber.Name = "textIOPhoneNumber";
            this.textIOPhoneNumber.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOPhoneNumber.PasswordChar = '\0';
            this.textIOPhoneNumber.ReadOnly = false;
            this.textIOPhoneNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOPhoneNumber.Value = "";
            // 
            // textIOEmailAddress
            // 
            this.textIOEmailAddress.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOEmailAddress.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelContactPersonControls.SetColumnSpan(this.textIOEmailAddress, 5);
            resources.ApplyResources(this.textIOEmailAddress, "textIOEmailAddress");
            this.textIOEmailAddress.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOEmailAddress.HelpText = "";
            this.textIOEmailAddress.InvalidInput = false;
            this.textIOEmailAddress.IsMandatoryField = true;
            this.textIOEmailAddress.MaxLength = 32767;
            this.textIOEmailAddress.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOEmailAddress.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOEmailAddress.Multiline = false;
            this.textIOEmailAddress.Name = "textIOEmailAddress";
            this.textIOEmailAddress.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOEmailAddress.PasswordChar = '\0';
            this.textIOEmailAddress.ReadOnly = false;
            this.textIOEmailAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOEmailAddress.Value = "";
            this.textIOEmailAddress.Validating += new System.ComponentModel.CancelEventHandler(this.TextIOEmailAddress_Validating);
            // 
            // labelFaxNumber
            // 
            resources.ApplyResources(this.labelFaxNumber, "labelFaxNumber");
            this.labelFaxNumber.Name = "labelFaxNumber";
            // 
            // labelForename
            // 
            resources.ApplyResources(this.labelForename, "labelForename");
            this.labelForename.Name = "labelForename";
            // 
            // labelMobileNumber
            // 
            resources.ApplyResources(this.labelMobileNumber, "labelMobileNumber");
            this.labelMobileNumber.Name = "labelMobileNumber";
            // 
            // labelPhoneNumber
            // 
            resources.ApplyResources(this.labelPhoneNumber, "labelPhoneNumber");
            this.labelPhoneNumber.Name = "labelPhoneNumber";
            // 
            // labelEmailAddress
            // 
            resources.ApplyResources(this.labelEmailAddress, "labelEmailAddress");
            this.labelEmailAddress.Name = "labelEmailAddress";
            // 
            // labelName
            // 
            resources.ApplyResources(this.labelName, "labelName");
            this.labelName.Name = "labelName";
            // 
            // comboBoxContactTitle
            // 
            this.comboBoxContactTitle.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
            this.comboBoxContactTitle.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
            this.tableLayoutPanelContactPersonControls.SetColumnSpan(this.comboBoxContactTitle, 2);
            resources.ApplyResources(this.comboBoxContactTitle, "comboBoxContactTitle");
            this.comboBoxContactTitle.FormattingEnabled = true;
            this.comboBoxContactTitle.Name = "comboBoxContactTitle";
            // 
            // labelContactTitle
            // 
            resources.ApplyResources(this.labelContactTitle, "labelContactTitle");
            this.labelContactTitle.Name = "labelContactTitle";
            // 
            // tabPageLicenseSettings
            // 
            this.tabPageLicenseSettings.BackColor = System.Drawing.SystemColors.Control;
            this.tabPageLicenseSettings.Controls.Add(this.tableLayoutPanelLicenseSettings);
            resources.ApplyResources(this.tabPageLicenseSettings, "tabPageLicenseSettings");
            this.tabPageLicenseSettings.Name = "tabPageLicenseSettings";
            // 
            // tableLayoutPanelLicenseSettings
            // 
            resources.ApplyResources(this.tableLayoutPanelLicenseSettings, "tableLayoutPanelLicenseSettings");
            this.tableLayoutPanelLicenseSettings.Controls.Add(this.tableLayoutPanelLicenseSettingsControls, 0, 2);
            this.tableLayoutPanelLicenseSettings.Controls.Add(this.labelTitleProgramProperties, 0, 0);
            this.tableLayoutPanelLicenseSettings.Name = "tableLayoutPanelLicenseSettings";
            // 
            // tableLayoutPanelLicenseSettingsControls
            // 
            resources.ApplyResources(this.tableLayoutPanelLicenseSettingsControls, "tableLayoutPanelLicenseSettingsControls");
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.labelLicenseTypeDescription, 0, 7);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.labelTitleDescription, 0, 6);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.labelDescriptionLicenseTypeUltimate, 1, 5);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.labelDescriptionLicenseTypePremium, 1, 4);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.labelDescriptionLicenseTypeLight, 1, 3);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.labelPriceLicenseTypeTrial, 2, 2);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.radioButtonLicenseTypeTrial, 0, 2);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.labelDescriptionLicenseTypeTrial, 1, 2);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.labelDescriptionLicenseTypeDemo, 1, 1);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.labelPriceLicenseTypeDemo, 2, 1);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.radioButtonLicenseTypeDemo, 0, 1);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.radioButtonLicenseTypeUltimate, 0, 5);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.radioButtonLicenseTypePremium, 0, 4);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.labelPriceLicenseTypeUltimate, 2, 5);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.labelPriceLicenseTypePremium, 2, 4);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.labelTitleSimplyShipping, 0, 0);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.labelPriceLicenseTypeLight, 2, 3);
            this.tableLayoutPanelLicenseSettingsControls.Controls.Add(this.radioButtonLicenseTypeLight, 0, 3);
            this.tableLayoutPanelLicenseSettingsControls.Name = "tableLayoutPanelLicenseSettingsControls";
            this.tableLayoutPanelLicenseSettingsControls.Tag = "1";
            // 
            // labelLicenseTypeDescription
            // 
            this.tableLayoutPanelLicenseSettingsControls.SetColumnSpan(this.labelLicenseTypeDescription, 3);
            resources.ApplyResources(this.labelLicenseTypeDescription, "labelLicenseTypeDescription");
            this.labelLicenseTypeDescription.Name = "labelLicenseTypeDescription";
            // 
            // labelTitleDescription
            // 
            resources.ApplyResources(this.labelTitleDescription, "labelTitleDescription");
            this.tableLayoutPanelLicenseSettingsControls.SetColumnSpan(this.labelTitleDescription, 3);
            this.labelTitleDescription.Name = "labelTitleDescription";
            // 
            // labelDescriptionLicenseTypeUltimate
            // 
            resources.ApplyResources(this.labelDescriptionLicenseTypeUltimate, "labelDescriptionLicenseTypeUltimate");
            this.labelDescriptionLicenseTypeUltimate.Name = "labelDescriptionLicenseTypeUltimate";
            // 
            // labelDescriptionLicenseTypePremium
            // 
            resources.ApplyResources(this.labelDescriptionLicenseTypePremium, "labelDescriptionLicenseTypePremium");
            this.labelDescriptionLicenseTypePremium.Name = "labelDescriptionLicenseTypePremium";
            // 
            // labelDescriptionLicenseTypeLight
            // 
            resources.ApplyResources(this.labelDescriptionLicenseTypeLight, "labelDescriptionLicenseTypeLight");
            this.labelDescriptionLicenseTypeLight.Name = "labelDescriptionLicenseTypeLight";
            // 
            // labelPriceLicenseTypeTrial
            // 
            resources.ApplyResources(this.labelPriceLicenseTypeTrial, "labelPriceLicenseTypeTrial");
            this.labelPriceLicenseTypeTrial.Name = "labelPriceLicenseTypeTrial";
            // 
            // radioButtonLicenseTypeTrial
            // 
            resources.ApplyResources(this.radioButtonLicenseTypeTrial, "radioButtonLicenseTypeTrial");
            this.radioButtonLicenseTypeTrial.Name = "radioButtonLicenseTypeTrial";
            this.radioButtonLicenseTypeTrial.UseVisualStyleBackColor = true;
            this.radioButtonLicenseTypeTrial.CheckedChanged += new System.EventHandler(this.radioButtonLicenseTypes_CheckedChanged);
            // 
            // labelDescriptionLicenseTypeTrial
            // 
            resources.ApplyResources(this.labelDescriptionLicenseTypeTrial, "labelDescriptionLicenseTypeTrial");
            this.labelDescriptionLicenseTypeTrial.Name = "labelDescriptionLicenseTypeTrial";
            // 
            // labelDescriptionLicenseTypeDemo
            // 
            resources.ApplyResources(this.labelDescriptionLicenseTypeDemo, "labelDescriptionLicenseTypeDemo");
            this.labelDescriptionLicenseTypeDemo.Name = "labelDescriptionLicenseTypeDemo";
            // 
            // labelPriceLicenseTypeDemo
            // 
            resources.ApplyResources(this.labelPriceLicenseTypeDemo, "labelPriceLicenseTypeDemo");
            this.labelPriceLicenseTypeDemo.Name = "labelPriceLicenseTypeDemo";
            // 
            // radioButtonLicenseTypeDemo
            // 
            resources.ApplyResources(this.radioButtonLicenseTypeDemo, "radioButtonLicenseTypeDemo");
            this.radioButtonLicenseTypeDemo.Name = "radioButtonLicenseTypeDemo";
            this.radioButtonLicenseTypeDemo.UseVisualStyleBackColor = true;
            this.radioButtonLicenseTypeDemo.CheckedChanged += new System.EventHandler(this.radioButtonLicenseTypes_CheckedChanged);
            // 
            // radioButtonLicenseTypeUltimate
            // 
            resources.ApplyResources(this.radioButtonLicenseTypeUltimate, "radioButtonLicenseTypeUltimate");
            this.radioButtonLicenseTypeUltimate.Name = "radioButtonLicenseTypeUltimate";
            this.radioButtonLicenseTypeUltimate.UseVisualStyleBackColor = true;
            this.radioButtonLicenseTypeUltimate.CheckedChanged += new System.EventHandler(this.radioButtonLicenseTypes_CheckedChanged);
            // 
            // radioButtonLicenseTypePremium
            // 
            resources.ApplyResources(this.radioButtonLicenseTypePremium, "radioButtonLicenseTypePremium");
            this.radioButtonLicenseTypePremium.Name = "radioButtonLicenseTypePremium";
            this.radioButtonLicenseTypePremium.UseVisualStyleBackColor = true;
            this.radioButtonLicenseTypePremium.CheckedChanged += new System.EventHandler(this.radioButtonLicenseTypes_CheckedChanged);
            // 
            // labelPriceLicenseTypeUltimate
            // 
            resources.ApplyResources(this.labelPriceLicenseTypeUltimate, "labelPriceLicenseTypeUltimate");
            this.labelPriceLicenseTypeUltimate.Name = "labelPriceLicenseTypeUltimate";
            // 
            // labelPriceLicenseTypePremium
            // 
            resources.ApplyResources(this.labelPriceLicenseTypePremium, "labelPriceLicenseTypePremium");
            this.labelPriceLicenseTypePremium.Name = "labelPriceLicenseTypePremium";
            // 
            // labelTitleSimplyShipping
            // 
            resources.ApplyResources(this.labelTitleSimplyShipping, "labelTitleSimplyShipping");
            this.tableLayoutPanelLicenseSettingsControls.SetColumnSpan(this.labelTitleSimplyShipping, 3);
            this.labelTitleSimplyShipping.Name = "labelTitleSimplyShipping";
            // 
            // labelPriceLicenseTypeLight
            // 
            resources.ApplyResources(this.labelPriceLicenseTypeLight, "labelPriceLicenseTypeLight");
            this.labelPriceLicenseTypeLight.Name = "labelPriceLicenseTypeLight";
            // 
            // radioButtonLicenseTypeLight
            // 
            resources.ApplyResources(this.radioButtonLicenseTypeLight, "radioButtonLicenseTypeLight");
            this.radioButtonLicenseTypeLight.Name = "radioButtonLicenseTypeLight";
            this.radioButtonLicenseTypeLight.UseVisualStyleBackColor = true;
            this.radioButtonLicenseTypeLight.CheckedChanged += new System.EventHandler(this.radioButtonLicenseTypes_CheckedChanged);
            // 
            // labelTitleProgramProperties
            // 
            resources.ApplyResources(this.labelTitleProgramProperties, "labelTitleProgramProperties");
            this.labelTitleProgramProperties.Name = "labelTitleProgramProperties";
            // 
            // tabPageInstallation
            // 
            this.tabPageInstallation.BackColor = System.Drawing.SystemColors.Control;
            this.tabPageInstallation.Controls.Add(this.tableLayoutPanelInstallation);
            resources.ApplyResources(this.tabPageInstallation, "tabPageInstallation");
            this.tabPageInstallation.Name = "tabPageInstallation";
            // 
            // tableLayoutPanelInstallation
            // 
            resources.ApplyResources(this.tableLayoutPanelInstallation, "tableLayoutPanelInstallation");
            this.tableLayoutPanelInstallation.Controls.Add(this.tableLayoutPanelInstallationControls, 0, 2);
            this.tableLayoutPanelInstallation.Controls.Add(this.labelTitleInstallation, 0, 0);
            this.tableLayoutPanelInstallation.Name = "tableLayoutPanelInstallation";
            this.tableLayoutPanelInstallation.Tag = "1";
            // 
            // tableLayoutPanelInstallationControls
            // 
            resources.ApplyResources(this.tableLayoutPanelInstallationControls, "tableLayoutPanelInstallationControls");
            this.tableLayoutPanelInstallationControls.Controls.Add(this.labelPriceServerEditionTotal, 3, 4);
            this.tableLayoutPanelInstallationControls.Controls.Add(this.labelServerEditionTotal, 2, 4);
            this.tableLayoutPanelInstallationControls.Controls.Add(this.labelPriceServerEditionAdmin, 3, 2);
            this.tableLayoutPanelInstallationControls.Controls.Add(this.numericUpDownCountOfAdministrators, 2, 2);
            this.tableLayoutPanelInstallationControls.Controls.Add(this.labelCountOfAdministrators, 1, 2);
            this.tableLayoutPanelInstallationControls.Controls.Add(this.labelCountOfUsers, 1, 3);
            this.tableLayoutPanelInstallationControls.Controls.Add(this.radioButtonServerEdition, 0, 1);
            this.tableLayoutPanelInstallationControls.Controls.Add(this.labelServerEdition, 1, 1);
            this.tableLayoutPanelInstallationControls.Controls.Add(this.labelSingleUser, 1, 0);
            this.tableLayoutPanelInstallationControls.Controls.Add(this.radioButtonSingleUser, 0, 0);
            this.tableLayoutPanelInstallationControls.Controls.Add(this.labelPriceServerEditionUser, 3, 3);
            this.tableLayoutPanelInstallationControls.Controls.Add(this.labelPriceServerEdition, 3, 1);
            this.tableLayoutPanelInstallationControls.Controls.Add(this.labelPriceSingleUser, 3, 0);
            this.tableLayoutPanelInstallationControls.Controls.Add(this.numericUpDownCountOfUsers, 2, 3);
            this.tableLayoutPanelInstallationControls.Name = "tableLayoutPanelInstallationControls";
            // 
            // labelPriceServerEditionTotal
            // 
            resources.ApplyResources(this.labelPriceServerEditionTotal, "labelPriceServerEditionTotal");
            this.labelPriceServerEditionTotal.Name = "labelPriceServerEditionTotal";
            // 
            // labelServerEditionTotal
            // 
            resources.ApplyResources(this.labelServerEditionTotal, "labelServerEditionTotal");
            this.labelServerEditionTotal.Name = "labelServerEditionTotal";
            // 
            // labelPriceServerEditionAdmin
            // 
            resources.ApplyResources(this.labelPriceServerEditionAdmin, "labelPriceServerEditionAdmin");
            this.labelPriceServerEditionAdmin.Name = "labelPriceServerEditionAdmin";
            // 
            // numericUpDownCountOfAdministrators
            // 
            resources.ApplyResources(this.numericUpDownCountOfAdministrators, "numericUpDownCountOfAdministrators");
            this.numericUpDownCountOfAdministrators.Maximum = new decimal(new int[] {
            99,
            0,
            0,
            0});
            this.numericUpDownCountOfAdministrators.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.numericUpDownCountOfAdministrators.Name = "numericUpDownCountOfAdministrators";
            this.numericUpDownCountOfAdministrators.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // labelCountOfAdministrators
            // 
            resources.ApplyResources(this.labelCountOfAdministrators, "labelCountOfAdministrators");
            this.labelCountOfAdministrators.Name = "labelCountOfAdministrators";
            // 
            // labelCountOfUsers
            // 
            resources.ApplyResources(this.labelCountOfUsers, "labelCountOfUsers");
            this.labelCountOfUsers.Name = "labelCountOfUsers";
            // 
            // radioButtonServerEdition
            // 
            resources.ApplyResources(this.radioButtonServerEdition, "radioButtonServerEdition");
            this.radioButtonServerEdition.Name = "radioButtonServerEdition";
            this.radioButtonServerEdition.UseVisualStyleBackColor = true;
            // 
            // labelServerEdition
            // 
            resources.ApplyResources(this.labelServerEdition, "labelServerEdition");
            this.tableLayoutPanelInstallationControls.SetColumnSpan(this.labelServerEdition, 2);
            this.labelServerEdition.Name = "labelServerEdition";
            // 
            // labelSingleUser
            // 
            resources.ApplyResources(this.labelSingleUser, "labelSingleUser");
            this.tableLayoutPanelInstallationControls.SetColumnSpan(this.labelSingleUser, 2);
            this.labelSingleUser.Name = "labelSingleUser";
            // 
            // radioButtonSingleUser
            // 
            resources.ApplyResources(this.radioButtonSingleUser, "radioButtonSingleUser");
            this.radioButtonSingleUser.Checked = true;
            this.radioButtonSingleUser.Name = "radioButtonSingleUser";
            this.radioButtonSingleUser.TabStop = true;
            this.radioButtonSingleUser.UseVisualStyleBackColor = true;
            this.radioButtonSingleUser.CheckedChanged += new System.EventHandler(this.SingleUserOrServerEditionChanged);
            // 
            // labelPriceServerEditionUser
            // 
            resources.ApplyResources(this.labelPriceServerEditionUser, "labelPriceServerEditionUser");
            this.labelPriceServerEditionUser.Name = "labelPriceServerEditionUser";
            // 
            // labelPriceServerEdition
            // 
            resources.ApplyResources(this.labelPriceServerEdition, "labelPriceServerEdition");
            this.labelPriceServerEdition.Name = "labelPriceServerEdition";
            // 
            // labelPriceSingleUser
            // 
            resources.ApplyResources(this.labelPriceSingleUser, "labelPriceSingleUser");
            this.labelPriceSingleUser.Name = "labelPriceSingleUser";
            // 
            // numericUpDownCountOfUsers
            // 
            resources.ApplyResources(this.numericUpDownCountOfUsers, "numericUpDownCountOfUsers");
            this.numericUpDownCountOfUsers.Maximum = new decimal(new int[] {
            99,
            0,
            0,
            0});
            this.numericUpDownCountOfUsers.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.numericUpDownCountOfUsers.Name = "numericUpDownCountOfUsers";
            this.numericUpDownCountOfUsers.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.numericUpDownCountOfUsers.ValueChanged += new System.EventHandler(this.SingleUserOrServerEditionChanged);
            // 
            // labelTitleInstallation
            // 
            resources.ApplyResources(this.labelTitleInstallation, "labelTitleInstallation");
            this.labelTitleInstallation.Name = "labelTitleInstallation";
            // 
            // tabPageSetupStatus
            // 
            this.tabPageSetupStatus.BackColor = System.Drawing.SystemColors.Control;
            this.tabPageSetupStatus.Controls.Add(this.tableLayoutPanelSetupStatus);
            resources.ApplyResources(this.tabPageSetupStatus, "tabPageSetupStatus");
            this.tabPageSetupStatus.Name = "tabPageSetupStatus";
            this.tabPageSetupStatus.Tag = "1";
            this.tabPageSetupStatus.Enter += new System.EventHandler(this.tabPageSetupStatus_Enter);
            // 
            // tableLayoutPanelSetupStatus
            // 
            resources.ApplyResources(this.tableLayoutPanelSetupStatus, "tableLayoutPanelSetupStatus");
            this.tableLayoutPanelSetupStatus.Controls.Add(this.tableLayoutPanelSetupStatusControls, 0, 2);
            this.tableLayoutPanelSetupStatus.Controls.Add(this.labelTitleSetupStatus, 0, 0);
            this.tableLayoutPanelSetupStatus.Name = "tableLayoutPanelSetupStatus";
            // 
            // tableLayoutPanelSetupStatusControls
            // 
            resources.ApplyResources(this.tableLayoutPanelSetupStatusControls, "tableLayoutPanelSetupStatusControls");
            this.tableLayoutPanelSetupStatusControls.Controls.Add(this.labelContactData, 1, 6);
            this.tableLayoutPanelSetupStatusControls.Controls.Add(this.labelTitleContactData, 0, 6);
            this.tableLayoutPanelSetupStatusControls.Controls.Add(this.labelLicenseSettings, 1, 10);
            this.tableLayoutPanelSetupStatusControls.Controls.Add(this.labelTitleLicenseSettings, 0, 10);
            this.tableLayoutPanelSetupStatusControls.Controls.Add(this.labelTitleAddressData, 0, 0);
            this.tableLayoutPanelSetupStatusControls.Controls.Add(this.labelAddressData, 1, 0);
            this.tableLayoutPanelSetupStatusControls.Name = "tableLayoutPanelSetupStatusControls";
            // 
            // labelContactData
            // 
            this.labelContactData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelSetupStatusControls.SetColumnSpan(this.labelContactData, 5);
            resources.ApplyResources(this.labelContactData, "labelContactData");
            this.labelContactData.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.labelContactData.Name = "labelContactData";
            this.tableLayoutPanelSetupStatusControls.SetRowSpan(this.labelContactData, 3);
            this.labelContactData.UseCompatibleTextRendering = true;
            // 
            // labelTitleContactData
            // 
            resources.ApplyResources(this.labelTitleContactData, "labelTitleContactData");
            this.labelTitleContactData.Name = "labelTitleContactData";
            // 
            // labelLicenseSettings
            // 
            this.labelLicenseSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelSetupStatusControls.SetColumnSpan(this.labelLicenseSettings, 5);
            resources.ApplyResources(this.labelLicenseSettings, "labelLicenseSettings");
            this.labelLicenseSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.labelLicenseSettings.Name = "labelLicenseSettings";
            this.tableLayoutPanelSetupStatusControls.SetRowSpan(this.labelLicenseSettings, 3);
            this.labelLicenseSettings.UseCompatibleTextRendering = true;
            // 
            // labelTitleLicenseSettings
            // 
            resources.ApplyResources(this.labelTitleLicenseSettings, "labelTitleLicenseSettings");
            this.labelTitleLicenseSettings.Name = "labelTitleLicenseSettings";
            // 
            // labelTitleAddressData
            // 
            resources.ApplyResources(this.labelTitleAddressData, "labelTitleAddressData");
            this.labelTitleAddressData.Name = "labelTitleAddressData";
            // 
            // labelAddressData
            // 
            this.labelAddressData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelSetupStatusControls.SetColumnSpan(this.labelAddressData, 5);
            resources.ApplyResources(this.labelAddressData, "labelAddressData");
            this.labelAddressData.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.labelAddressData.Name = "labelAddressData";
            this.tableLayoutPanelSetupStatusControls.SetRowSpan(this.labelAddressData, 5);
            this.labelAddressData.UseCompatibleTextRendering = true;
            // 
            // labelTitleSetupStatus
            // 
            resources.ApplyResources(this.labelTitleSetupStatus, "labelTitleSetupStatus");
            this.labelTitleSetupStatus.Name = "labelTitleSetupStatus";
            // 
            // tabPageThankYou
            // 
            this.tabPageThankYou.BackColor = System.Drawing.SystemColors.Control;
            this.tabPageThankYou.Controls.Add(this.tableLayoutPanelThankYou);
            resources.ApplyResources(this.tabPageThankYou, "tabPageThankYou");
            this.tabPageThankYou.Name = "tabPageThankYou";
            this.tabPageThankYou.Tag = "1";
            // 
            // tableLayoutPanelThankYou
            // 
            resources.ApplyResources(this.tableLayoutPanelThankYou, "tableLayoutPanelThankYou");
            this.tableLayoutPanelThankYou.Controls.Add(this.labelThankYou, 0, 2);
            this.tableLayoutPanelThankYou.Controls.Add(this.labelTitleThankYou, 0, 0);
            this.tableLayoutPanelThankYou.Name = "tableLayoutPanelThankYou";
            // 
            // labelThankYou
            // 
            resources.ApplyResources(this.labelThankYou, "labelThankYou");
            this.labelThankYou.Name = "labelThankYou";
            // 
            // labelTitleThankYou
            // 
            resources.ApplyResources(this.labelTitleThankYou, "labelTitleThankYou");
            this.labelTitleThankYou.Name = "labelTitleThankYou";
            // 
            // tabPageOrderLicense
            // 
            this.tabPageOrderLicense.BackColor = System.Drawing.SystemColors.Control;
            this.tabPageOrderLicense.Controls.Add(this.tableLayoutPanelOrderLicense);
            resources.ApplyResources(this.tabPageOrderLicense, "tabPageOrderLicense");
            this.tabPageOrderLicense.Name = "tabPageOrderLicense";
            // 
            // tableLayoutPanelOrderLicense
            // 
            resources.ApplyResources(this.tableLayoutPanelOrderLicense, "tableLayoutPanelOrderLicense");
            this.tableLayoutPanelOrderLicense.Controls.Add(this.tableLayoutPanelOrderLicenseControls, 0, 2);
            this.tableLayoutPanelOrderLicense.Controls.Add(this.labelTitleOrderLicense, 0, 0);
            this.tableLayoutPanelOrderLicense.Name = "tableLayoutPanelOrderLicense";
            // 
            // tableLayoutPanelOrderLicenseControls
            // 
            resources.ApplyResources(this.tableLayoutPanelOrderLicenseControls, "tableLayoutPanelOrderLicenseControls");
            this.tableLayoutPanelOrderLicenseControls.Controls.Add(this.radioButtonOrderLicenseByPrintout, 1, 1);
            this.tableLayoutPanelOrderLicenseControls.Controls.Add(this.radioButtonOrderLicenseByMail, 1, 0);
            this.tableLayoutPanelOrderLicenseControls.Controls.Add(this.labelOrderLicense, 0, 3);
            this.tableLayoutPanelOrderLicenseControls.Controls.Add(this.labelOrderLicenseType, 0, 0);
            this.tableLayoutPanelOrderLicenseControls.Name = "tableLayoutPanelOrderLicenseControls";
            // 
            // radioButtonOrderLicenseByPrintout
            // 
            resources.ApplyResources(this.radioButtonOrderLicenseByPrintout, "radioButtonOrderLicenseByPrintout");
            this.radioButtonOrderLicenseByPrintout.Name = "radioButtonOrderLicenseByPrintout";
            this.radioButtonOrderLicenseByPrintout.UseVisualStyleBackColor = true;
            // 
            // radioButtonOrderLicenseByMail
            // 
            resources.ApplyResources(this.radioButtonOrderLicenseByMail, "radioButtonOrderLicenseByMail");
            this.radioButtonOrderLicenseByMail.Checked = true;
            this.radioButtonOrderLicenseByMail.Name = "radioButtonOrderLicenseByMail";
            this.radioButtonOrderLicenseByMail.TabStop = true;
            this.radioButtonOrderLicenseByMail.UseVisualStyleBackColor = true;
            // 
            // labelOrderLicense
            // 
            this.tableLayoutPanelOrderLicenseControls.SetColumnSpan(this.labelOrderLicense, 2);
            resources.ApplyResources(this.labelOrderLicense, "labelOrderLicense");
            this.labelOrderLicense.Name = "labelOrderLicense";
            // 
            // labelOrderLicenseType
            // 
            resources.ApplyResources(this.labelOrderLicenseType, "labelOrderLicenseType");
            this.labelOrderLicenseType.Name = "labelOrderLicenseType";
            // 
            // labelTitleOrderLicense
            // 
            resources.ApplyResources(this.labelTitleOrderLicense, "labelTitleOrderLicense");
            this.labelTitleOrderLicense.Name = "labelTitleOrderLicense";
            // 
            // FormSetupWizard
            // 
            this.AcceptButton = this.buttonNavigationBottomNext;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.panelContent);
            this.Controls.Add(this.panelNavigationBottom);
            this.DoubleBuffered = true;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormSetupWizard";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormSetupWizard_FormClosing);
            this.panelNavigationBottom.ResumeLayout(false);
            this.tableLayoutNavigationBottom.ResumeLayout(false);
            this.panelContent.ResumeLayout(false);
            this.wizardPages.ResumeLayout(false);
            this.tabPageWelcomeDialog.ResumeLayout(false);
            this.tableLayoutWelcomeDialog.ResumeLayout(false);
            this.tabPageImport.ResumeLayout(false);
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel1.PerformLayout();
            this.tableLayoutPanel2.ResumeLayout(false);
            this.tableLayoutPanel2.PerformLayout();
            this.tabPageIntroChangeLicense.ResumeLayout(false);
            this.tableLayoutPanelIntroChangeLicense.ResumeLayout(false);
            this.tabPageClientAdress.ResumeLayout(false);
            this.tableLayoutPanelClientAdress.ResumeLayout(false);
            this.tableLayoutPanelClientAdress.PerformLayout();
            this.tableLayoutPanelClientAdressFields.ResumeLayout(false);
            this.tableLayoutPanelClientAdressFields.PerformLayout();
            this.tabPageContactPerson.ResumeLayout(false);
            this.tableLayoutPanelContactPerson.ResumeLayout(false);
            this.tableLayoutPanelContactPerson.PerformLayout();
            this.tableLayoutPanelContactPersonControls.ResumeLayout(false);
            this.tableLayoutPanelContactPersonControls.PerformLayout();
            this.tabPageLicenseSettings.ResumeLayout(false);
            this.tableLayoutPanelLicenseSettings.ResumeLayout(false);
            this.tableLayoutPanelLicenseSettings.PerformLayout();
            this.tableLayoutPanelLicenseSettingsControls.ResumeLayout(false);
            this.tableLayoutPanelLicenseSettingsControls.PerformLayout();
            this.tabPageInstallation.ResumeLayout(false);
            this.tableLayoutPanelInstallation.ResumeLayout(false);
            this.tableLayoutPanelInstallation.PerformLayout();
            this.tableLayoutPanelInstallationControls.ResumeLayout(false);
            this.tableLayoutPanelInstallationControls.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownCountOfAdministrators)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownCountOfUsers)).EndInit();
            this.tabPageSetupStatus.ResumeLayout(false);
            this.tableLayoutPanelSetupStatus.ResumeLayout(false);
            this.tableLayoutPanelSetupStatus.PerformLayout();
            this.tableLayoutPanelSetupStatusControls.ResumeLayout(false);
            this.tableLayoutPanelSetupStatusControls.PerformLayout();
            this.tabPageThankYou.ResumeLayout(false);
            this.tableLayoutPanelThankYou.ResumeLayout(false);
            this.tabPageOrderLicense.ResumeLayout(false);
            this.tableLayoutPanelOrderLicense.ResumeLayout(false);
            this.tableLayoutPanelOrderLicenseControls.ResumeLayout(false);
            this.tableLayoutPanelOrderLicenseControls.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion
        private System.Windows.Forms.Panel panelNavigationBottom;
        private System.Windows.Forms.TableLayoutPanel tableLayoutNavigationBottom;
        private System.Windows.Forms.Button buttonNavigationBottomBack;
        private System.Windows.Forms.Button buttonNavigationBottomNext;
        private System.Windows.Forms.ImageList imageListNavigationBottom;
        private System.Windows.Forms.Panel panelContent;
        private System.Windows.Forms.Button buttonNavigationBottomHome;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.WizardPages wizardPages;
        private System.Windows.Forms.TabPage tabPageWelcomeDialog;
        private System.Windows.Forms.TableLayoutPanel tableLayoutWelcomeDialog;
        private System.Windows.Forms.Label labelWelcome;
        private System.Windows.Forms.Label labelTitleWelcome;
        private System.Windows.Forms.TabPage tabPageClientAdress;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelClientAdress;
        private System.Windows.Forms.Label labelTitleAdresses;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelClientAdressFields;
        private System.Windows.Forms.Label labelPlace;
        private Controls.textIO textIOCompanyAddon;
        private Controls.textIO textIOState;
        private Controls.textIO textIOPlace;
        private Controls.textIO textIOZipCode;
        private Controls.textIO textIOPoBox;
        private Controls.textIO textIOCompanyName;
        private System.Windows.Forms.ComboBox comboBoxCountry;
        private Controls.textIO textIOAdressline3;
        private Controls.textIO textIOAdressline2;
        private Controls.textIO textIOAdressline1;
        private System.Windows.Forms.CheckBox checkBoxNotationUsa;
        private System.Windows.Forms.Label labelState;
        private System.Windows.Forms.Label labelZipCode;
        private System.Windows.Forms.Label labelPoBox;
        private System.Windows.Forms.Label labelCompanyAddon;
        private System.Windows.Forms.Label labelCountry;
        private System.Windows.Forms.Label labelAdressline3;
        private System.Windows.Forms.Label labelAdressline2;
        private System.Windows.Forms.Label labelAdressline1;
        private System.Windows.Forms.Label labelCompanyName;
        private System.Windows.Forms.ComboBox comboBoxAddressTitle;
        private System.Windows.Forms.Label labelAddressTitle;
        private System.Windows.Forms.TabPage tabPageContactPerson;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelContactPerson;
        private System.Windows.Forms.Label labelTitleContactPerson;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelContactPersonControls;
        private Controls.textIO textIOForename;
        private Controls.textIO textIOFaxNumber;
        private Controls.textIO textIOName;
        private Controls.textIO textIOMobileNumber;
        private Controls.textIO textIOPhoneNumber;
        private Controls.textIO textIOEmailAddress;
        private System.Windows.Forms.Label labelFaxNumber;
        private System.Windows.Forms.Label labelForename;
        private System.Windows.Forms.Label labelMobileNumber;
        private System.Windows.Forms.Label labelPhoneNumber;
        private System.Windows.Forms.Label labelEmailAddress;
        private System.Windows.Forms.Label labelName;
        private System.Windows.Forms.ComboBox comboBoxContactTitle;
        private System.Windows.Forms.Label labelContactTitle;
        private System.Windows.Forms.TabPage tabPageLicenseSettings;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelLicenseSettings;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelLicenseSettingsControls;
        private System.Windows.Forms.Label labelLicenseTypeDescription;
        private System.Windows.Forms.Label labelTitleDescription;
        private System.Windows.Forms.Label labelDescriptionLicenseTypeUltimate;
        private System.Windows.Forms.Label labelDescriptionLicenseTypePremium;
        private System.Windows.Forms.Label labelDescriptionLicenseTypeLight;
        private System.Windows.Forms.Label labelPriceLicenseTypeTrial;
        private System.Windows.Forms.RadioButton radioButtonLicenseTypeTrial;
        private System.Windows.Forms.Label labelDescriptionLicenseTypeTrial;
        private System.Windows.Forms.Label labelDescriptionLicenseTypeDemo;
        private System.Windows.Forms.Label labelPriceLicenseTypeDemo;
        private System.Windows.Forms.RadioButton radioButtonLicenseTypeDemo;
        private System.Windows.Forms.RadioButton radioButtonLicenseTypeUltimate;
        private System.Windows.Forms.RadioButton radioButtonLicenseTypePremium;
        private System.Windows.Forms.Label labelPriceLicenseTypeUltimate;
        private System.Windows.Forms.Label labelPriceLicenseTypePremium;
        private System.Windows.Forms.Label labelTitleSimplyShipping;
        private System.Windows.Forms.Label labelPriceLicenseTypeLight;
        private System.Windows.Forms.RadioButton radioButtonLicenseTypeLight;
        private System.Windows.Forms.Label labelTitleProgramProperties;
        private System.Windows.Forms.TabPage tabPageInstallation;
        private System.Windows.Forms.TabPage tabPageSetupStatus;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelSetupStatus;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelSetupStatusControls;
        private System.Windows.Forms.Label labelContactData;
        private System.Windows.Forms.Label labelTitleContactData;
        private System.Windows.Forms.Label labelLicenseSettings;
        private System.Windows.Forms.Label labelTitleLicenseSettings;
        private System.Windows.Forms.Label labelTitleAddressData;
        private System.Windows.Forms.Label labelAddressData;
        private System.Windows.Forms.Label labelTitleSetupStatus;
        private System.Windows.Forms.TabPage tabPageThankYou;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelThankYou;
        private System.Windows.Forms.Label labelThankYou;
        private System.Windows.Forms.Label labelTitleThankYou;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelInstallation;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelInstallationControls;
        private System.Windows.Forms.RadioButton radioButtonServerEdition;
        private System.Windows.Forms.Label labelServerEdition;
        private System.Windows.Forms.Label labelSingleUser;
        private System.Windows.Forms.Label labelPriceServerEditionUser;
        private System.Windows.Forms.Label labelPriceServerEdition;
        private System.Windows.Forms.Label labelPriceSingleUser;
        private System.Windows.Forms.Label labelTitleInstallation;
        private System.Windows.Forms.NumericUpDown numericUpDownCountOfAdministrators;
        private System.Windows.Forms.Label labelCountOfAdministrators;
        private System.Windows.Forms.Label labelCountOfUsers;
        private System.Windows.Forms.NumericUpDown numericUpDownCountOfUsers;
        private System.Windows.Forms.RadioButton radioButtonSingleUser;
        private System.Windows.Forms.Label labelSignatoryTitle;
        private System.Windows.Forms.Button buttonSetSignatoryTitle;
        private Controls.textIO textIOSignatoryTitle;
        private System.Windows.Forms.TabPage tabPageIntroChangeLicense;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelIntroChangeLicense;
        private System.Windows.Forms.Label labelChangeLicense;
        private System.Windows.Forms.Label labelTitleChangeLicense;
        private System.Windows.Forms.TabPage tabPageOrderLicense;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelOrderLicense;
        private System.Windows.Forms.Label labelTitleOrderLicense;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelOrderLicenseControls;
        private System.Windows.Forms.Label labelOrderLicense;
        private System.Windows.Forms.Label labelOrderLicenseType;
        private System.Windows.Forms.RadioButton radioButtonOrderLicenseByPrintout;
        private System.Windows.Forms.RadioButton radioButtonOrderLicenseByMail;
        private System.Windows.Forms.TabPage tabPageImport;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
        private System.Windows.Forms.Label labelTitleImport;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel2;
        private System.Windows.Forms.RadioButton radioButtonImportSimplyShippingData;
        private System.Windows.Forms.RadioButton radioButtonNoImport;
        private System.Windows.Forms.Label labelImportData;
        private System.Windows.Forms.Label labelInstallDirectoryPath;
        private System.Windows.Forms.Label labelImport;
        private System.Windows.Forms.Button buttonSelectInstallDirectoryPath;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOInstallDirectoryPath;
        private System.Windows.Forms.Button buttonImportSimplyShippingData;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.ProgressBar progressBarImportSimplyShippingData;
        private System.Windows.Forms.Label labelStatusShippingPaperToImport;
        private System.Windows.Forms.Label labelStatusUserToImport;
        private System.Windows.Forms.Label labelShippingPaperToImport;
        private System.Windows.Forms.Label labelUserToImport;
        private System.Windows.Forms.CheckBox checkBoxImportOnlyLastShippingPaper;
        private System.Windows.Forms.Label labelPriceServerEditionAdmin;
        private System.Windows.Forms.Label labelServerEditionTotal;
        private System.Windows.Forms.Label labelPriceServerEditionTotal;
    }
}
