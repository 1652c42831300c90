namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    partial class FormAddress
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormAddress));
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.textBoxFullPostAdressPreview = new System.Windows.Forms.TextBox();
            this.labelFullPostAdressReview = new System.Windows.Forms.Label();
            this.labelPlace = new System.Windows.Forms.Label();
            this.textIOState = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelState = new System.Windows.Forms.Label();
            this.textIOPlace = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOZipCode = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelZipCodePlace = new System.Windows.Forms.Label();
            this.textIOPoBox = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelPoBox = new System.Windows.Forms.Label();
            this.textIOCompanyAddon = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelCompanyAddon = new System.Windows.Forms.Label();
            this.textIOCustomerNumber = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelCustomerNumber = new System.Windows.Forms.Label();
            this.comboBoxCountry = new System.Windows.Forms.ComboBox();
            this.textIOAdressline3 = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOAdressline2 = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOAdressline1 = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOCompanyName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIODescription = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelCountry = new System.Windows.Forms.Label();
            this.labelAdressline3 = new System.Windows.Forms.Label();
            this.labelAdressline2 = new System.Windows.Forms.Label();
            this.labelAdressline1 = new System.Windows.Forms.Label();
            this.labelCompanyName = new System.Windows.Forms.Label();
            this.labelTitle = new System.Windows.Forms.Label();
            this.labelDescription = new System.Windows.Forms.Label();
            this.labelName = new System.Windows.Forms.Label();
            this.comboBoxTitle = new System.Windows.Forms.ComboBox();
            this.checkBoxIsNotationUsa = new System.Windows.Forms.CheckBox();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonOk = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelFields.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.tableLayoutPanelMain.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelFields
            // 
            resources.ApplyResources(this.panelFields, "panelFields");
            this.panelFields.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panelFields.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelFields.Controls.Add(this.tableLayoutPanelFields);
            this.panelFields.Name = "panelFields";
            // 
            // tableLayoutPanelFields
            // 
            resources.ApplyResources(this.tableLayoutPanelFields, "tableLayoutPanelFields");
            this.tableLayoutPanelFields.Controls.Add(this.textBoxFullPostAdressPreview, 1, 15);
            this.tableLayoutPanelFields.Controls.Add(this.labelFullPostAdressReview, 0, 15);
            this.tableLayoutPanelFields.Controls.Add(this.labelPlace, 0, 11);
            this.tableLayoutPanelFields.Controls.Add(this.textIOState, 1, 12);
            this.tableLayoutPanelFields.Controls.Add(this.labelState, 0, 12);
            this.tableLayoutPanelFields.Controls.Add(this.textIOPlace, 1, 11);
            this.tableLayoutPanelFields.Controls.Add(this.textIOZipCode, 1, 10);
            this.tableLayoutPanelFields.Controls.Add(this.labelZipCodePlace, 0, 10);
            this.tableLayoutPanelFields.Controls.Add(this.textIOPoBox, 1, 9);
            this.tableLayoutPanelFields.Controls.Add(this.labelPoBox, 0, 9);
            this.tableLayoutPanelFields.Controls.Add(this.textIOCompanyAddon, 1, 5);
            this.tableLayoutPanelFields.Controls.Add(this.labelCompanyAddon, 0, 5);
            this.tableLayoutPanelFields.Controls.Add(this.textIOCustomerNumber, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelCustomerNumber, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxCountry, 1, 13);
            this.tableLayoutPanelFields.Controls.Add(this.textIOAdressline3, 1, 8);
            this.tableLayoutPanelFields.Controls.Add(this.textIOAdressline2, 1, 7);
            this.tableLayoutPanelFields.Controls.Add(this.textIOAdressline1, 1, 6);
            this.tableLayoutPanelFields.Controls.Add(this.textIOCompanyName, 1, 4);
            this.tableLayoutPanelFields.Controls.Add(this.textIODescription, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIOName, 1, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelCountry, 0, 13);
            this.tableLayoutPanelFields.Controls.Add(this.labelAdressline3, 0, 8);
            this.tableLayoutPanelFields.Controls.Add(this.labelAdressline2, 0, 7);
            this.tableLayoutPanelFields.Controls.Add(this.labelAdressline1, 0, 6);
            this.tableLayoutPanelFields.Controls.Add(this.labelCompanyName, 0, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitle, 0, 3);
            this.tableLayoutPanelFields.Controls.Add(this.labelDescription, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelName, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxTitle, 1, 3);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsNotationUsa, 1, 14);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // textBoxFullPostAdressPreview
            // 
            resources.ApplyResources(this.textBoxFullPostAdressPreview, "textBoxFullPostAdressPreview");
            this.textBoxFullPostAdressPreview.BackColor = System.Drawing.Color.LightGray;
            this.tableLayoutPanelFields.SetColumnSpan(this.textBoxFullPostAdressPreview, 4);
            this.textBoxFullPostAdressPreview.Name = "textBoxFullPostAdressPreview";
            this.textBoxFullPostAdressPreview.ReadOnly = true;
            this.tableLayoutPanelFields.SetRowSpan(this.textBoxFullPostAdressPreview, 4);
            this.textBoxFullPostAdressPreview.TabStop = false;
            // 
            // labelFullPostAdressReview
            // 
            resources.ApplyResources(this.labelFullPostAdressReview, "labelFullPostAdressReview");
            this.labelFullPostAdressReview.Name = "labelFullPostAdressReview";
            // 
            // labelPlace
            // 
            resources.ApplyResources(this.labelPlace, "labelPlace");
            this.labelPlace.Name = "labelPlace";
            // 
            // textIOState
            // 
            resources.ApplyResources(this.textIOState, "textIOState");
            this.textIOState.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOState.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOState, 4);
            this.textIOState.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOState.HelpText = "";
            this.textIOState.InvalidInput = false;
            this.textIOState.IsMandatoryField = false;
            this.textIOState.MaxLength = 32767;
            this.textIOState.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOState.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOState.Multiline = false;
            this.textIOState.Name = "textIOState";
            this.textIOState.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOState.PasswordChar = '\0';
            this.textIOState.ReadOnly = false;
            this.textIOState.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOState.Value = "";
            // 
            // labelState
            // 
            resources.ApplyResources(this.labelState, "labelState");
            this.labelState.Name = "labelState";
            // 
            // textIOPlace
            // 
            resources.ApplyResources(this.textIOPlace, "textIOPlace");
            this.textIOPlace.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOPlace.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOPlace, 4);
            this.textIOPlace.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOPlace.HelpText = "";
            this.textIOPlace.InvalidInput = false;
            this.textIOPlace.IsMandatoryField = true;
            this.textIOPlace.MaxLength = 32767;
            this.textIOPlace.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOPlace.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOPlace.Multiline = false;
            this.textIOPlace.Name = "textIOPlace";
            this.textIOPlace.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOPlace.PasswordChar = '\0';
            this.textIOPlace.ReadOnly = false;
            this.textIOPlace.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOPlace.Value = "";
            // 
            // textIOZipCode
            // 
            resources.ApplyResources(this.textIOZipCode, "textIOZipCode");
            this.textIOZipCode.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOZipCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOZipCode, 2);
            this.textIOZipCode.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOZipCode.HelpText = "";
            this.textIOZipCode.InvalidInput = false;
            this.textIOZipCode.IsMandatoryField = false;
            this.textIOZipCode.MaxLength = 32767;
            this.textIOZipCode.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOZipCode.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOZipCode.Multiline = false;
            this.textIOZipCode.Name = "textIOZipCode";
            this.textIOZipCode.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOZipCode.PasswordChar = '\0';
            this.textIOZipCode.ReadOnly = false;
            this.textIOZipCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOZipCode.Value = "";
            // 
            // labelZipCodePlace
            // 
            resources.ApplyResources(this.labelZipCodePlace, "labelZipCodePlace");
            this.labelZipCodePlace.Name = "labelZipCodePlace";
            // 
            // textIOPoBox
            // 
            resources.ApplyResources(this.textIOPoBox, "textIOPoBox");
            this.textIOPoBox.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOPoBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOPoBox, 4);
            this.textIOPoBox.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOPoBox.HelpText = "";
            this.textIOPoBox.InvalidInput = false;
            this.textIOPoBox.IsMandatoryField = false;
            this.textIOPoBox.MaxLength = 32767;
            this.textIOPoBox.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOPoBox.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOPoBox.Multiline = false;
            this.textIOPoBox.Name = "textIOPoBox";
            this.textIOPoBox.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOPoBox.PasswordChar = '\0';
            this.textIOPoBox.ReadOnly = false;
            this.textIOPoBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOPoBox.Value = "";
            // 
            // labelPoBox
            // 
            resources.ApplyResources(this.labelPoBox, "labelPoBox");
            this.labelPoBox.Name = "labelPoBox";
            // 
            // textIOCompanyAddon
            // 
            resources.ApplyResources(this.textIOCompanyAddon, "textIOCompanyAddon");
            this.textIOCompanyAddon.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOCompanyAddon.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOCompanyAddon, 4);
            this.textIOCompanyAddon.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOCompanyAddon.HelpText = "";
            this.textIOCompanyAddon.InvalidInput = false;
            this.textIOCompanyAddon.IsMandatoryField = false;
            this.textIOCompanyAddon.MaxLength = 32767;
            this.textIOCompanyAddon.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOCompanyAddon.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOCompanyAddon.Multiline = false;
            this.textIOCompanyAddon.Name = "textIOCompanyAddon";
            this.textIOCompanyAddon.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOCompanyAddon.PasswordChar = '\0';
            this.textIOCompanyAddon.ReadOnly = false;
            this.textIOCompanyAddon.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOCompanyAddon.Value = "";
            // 
            // labelCompanyAddon
            // 
            resources.ApplyResources(this.labelCompanyAddon, "labelCompanyAddon");
            this.labelCompanyAddon.Name = "labelCompanyAddon";
            // 
            // textIOCustomerNumber
            // 
            resources.ApplyResources(this.textIOCustomerNumber, "textIOCustomerNumber");
            this.textIOCustomerNumber.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOCustomerNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOCustomerNumber, 4);
            this.textIOCustomerNumber.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOCustomerNumber.HelpText = "";
            this.textIOCustomerNumber.InvalidInput = false;
            this.textIOCustomerNumber.IsMandatoryField = false;
            this.textIOCustomerNumber.MaxLength = 32767;
            this.textIOCustomerNumber.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOCustomerNumber.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOCustomerNumber.Multiline = false;
            this.textIOCustomerNumber.Name = "textIOCustomerNumber";
            this.textIOCustomerNumber.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOCustomerNumber.PasswordChar = '\0';
            this.textIOCustomerNumber.ReadOnly = false;
            this.textIOCustomerNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOCustomerNumber.Value = "";
            // 
            // labelCustomerNumber
            // 
            resources.ApplyResources(this.labelCustomerNumber, "labelCustomerNumber");
            this.labelCustomerNumber.Name = "labelCustomerNumber";
            // 
            // comboBoxCountry
            // 
            resources.ApplyResources(this.comboBoxCountry, "comboBoxCountry");
            this.comboBoxCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
            this.comboBoxCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxCountry, 4);
            this.comboBoxCountry.FormattingEnabled = true;
            this.comboBoxCountry.Name = "comboBoxCountry";
            // 
            // textIOAdressline3
            // 
            resources.ApplyResources(this.textIOAdressline3, "textIOAdressline3");
            this.textIOAdressline3.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOAdressline3.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOAdressline3, 4);
            this.textIOAdressline3.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOAdressline3.HelpText = "";
            this.textIOAdressline3.InvalidInput = false;
            this.textIOAdressline3.IsMandatoryField = false;
            this.textIOAdressline3.MaxLength = 32767;
            this.textIOAdressline3.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOAdressline3.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOAdressline3.Multiline = false;
            this.textIOAdressline3.Name = "textIOAdressline3";
            this.textIOAdressline3.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOAdressline3.PasswordChar = '\0';
            this.textIOAdressline3.ReadOnly = false;
            this.textIOAdressline3.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOAdressline3.Value = "";
            // 
            // textIOAdressline2
            // 
            resources.ApplyResources(this.textIOAdressline2, "textIOAdressline2");
            this.textIOAdressline2.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOAdressline2.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOAdressline2, 4);
            this.textIOAdressline2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOAdressline2.HelpText = "";
            this.textIOAdressline2.InvalidInput = false;
            this.textIOAdressline2.IsMandatoryField = false;
            this.textIOAdressline2.MaxLength = 32767;
            this.textIOAdressline2.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOAdressline2.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOAdressline2.Multiline = false;
            this.textIOAdressline2.Name = "textIOAdressline2";
            this.textIOAdressline2.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOAdressline2.PasswordChar = '\0';
            this.textIOAdressline2.ReadOnly = false;
            this.textIOAdressline2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOAdressline2.Value = "";
            // 
            // textIOAdressline1
            // 
            resources.ApplyResources(this.textIOAdressline1, "textIOAdressline1");
            this.textIOAdressline1.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOAdressline1.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOAdressline1, 4);
            this.textIOAdressline1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOAdressline1.HelpText = "";
            this.textIOAdressline1.InvalidInput = false;
            this.textIOAdressline1.IsMandatoryField = false;
            this.textIOAdressline1.MaxLength = 32767;
            this.textIOAdressline1.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOAdressline1.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOAdressline1.Multiline = false;
            this.textIOAdressline1.Name = "textIOAdressline1";
            this.textIOAdressline1.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOAdressline1.PasswordChar = '\0';
            this.textIOAdressline1.ReadOnly = false;
            this.textIOAdressline1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOAdressline1.Value = "";
            // 
            // textIOCompanyName
            // 
            resources.ApplyResources(this.textIOCompanyName, "textIOCompanyName");
            this.textIOCompanyName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOCompanyName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOCompanyName, 4);
            this.textIOCompanyName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOCompanyName.HelpText = "";
            this.textIOCompanyName.InvalidInput = false;
            this.textIOCompanyName.IsMandatoryField = true;
            this.textIOCompanyName.MaxLength = 32767;
            this.textIOCompanyName.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOCompanyName.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOCompanyName.Multiline = false;
            this.textIOCompanyName.Name = "textIOCompanyName";
            this.textIOCompanyName.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOCompanyName.PasswordChar = '\0';
            this.textIOCompanyName.ReadOnly = false;
            this.textIOCompanyName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOCompanyName.Value = "";
            // 
            // textIODescription
            // 
            resources.ApplyResources(this.textIODescription, "textIODescription");
            this.textIODescription.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIODescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIODescription, 4);
            this.textIODescription.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIODescription.HelpText = "";
            this.textIODescription.InvalidInput = false;
            this.textIODescription.IsMandatoryField = false;
            this.textIODescription.MaxLength = 32767;
            this.textIODescription.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIODescription.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIODescription.Multiline = false;
            this.textIODescription.Name = "textIODescription";
            this.textIODescription.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIODescription.PasswordChar = '\0';
            this.textIODescription.ReadOnly = false;
            this.textIODescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIODescription.Value = "";
            // 
            // textIOName
            // 
            resources.ApplyResources(this.textIOName, "textIOName");
            this.textIOName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOName, 4);
            this.textIOName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOName.HelpText = "";
            this.textIOName.InvalidInput = false;
            this.textIOName.IsMandatoryField = false;
            this.textIOName.MaxLength = 32767;
            this.textIOName.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOName.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOName.Multiline = false;
            this.textIOName.Name = "textIOName";
            this.textIOName.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOName.PasswordChar = '\0';
            this.textIOName.ReadOnly = false;
            this.textIOName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOName.Value = "";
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
            // labelTitle
            // 
            resources.ApplyResources(this.labelTitle, "labelTitle");
            this.labelTitle.Name = "labelTitle";
            // 
            // labelDescription
            // 
            resources.ApplyResources(this.labelDescription, "labelDescription");
            this.labelDescription.Name = "labelDescription";
            // 
            // labelName
            // 
            resources.ApplyResources(this.labelName, "labelName");
            this.labelName.Name = "labelName";
            // 
            // comboBoxTitle
            // 
            resources.ApplyResources(this.comboBoxTitle, "comboBoxTitle");
            this.comboBoxTitle.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
            this.comboBoxTitle.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxTitle, 2);
            this.comboBoxTitle.FormattingEnabled = true;
            this.comboBoxTitle.Name = "comboBoxTitle";
            // 
            // checkBoxIsNotationUsa
            // 
            resources.ApplyResources(this.checkBoxIsNotationUsa, "checkBoxIsNotationUsa");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIsNotationUsa, 4);
            this.checkBoxIsNotationUsa.Name = "checkBoxIsNotationUsa";
            this.checkBoxIsNotationUsa.UseVisualStyleBackColor = true;
            // 
            // panelOkCancel
            // 
            resources.ApplyResources(this.panelOkCancel, "panelOkCancel");
            this.panelOkCancel.Controls.Add(this.buttonOk);
            this.panelOkCancel.Controls.Add(this.buttonCancel);
            this.panelOkCancel.Name = "panelOkCancel";
            // 
            // buttonOk
            // 
            resources.ApplyResources(this.buttonOk, "buttonOk");
            this.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOk.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Tick_18x18;
            this.buttonOk.Name = "buttonOk";
            this.buttonOk.UseVisualStyleBackColor = true;
            this.buttonOk.Click += new System.EventHandler(this.buttonOk_Click);
            // 
            // buttonCancel
            // 
            resources.ApplyResources(this.buttonCancel, "buttonCancel");
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.X_Mark_18x18;
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.UseVisualStyleBackColor = true;
            this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            // 
            // tableLayoutPanelMain
            // 
            resources.ApplyResources(this.tableLayoutPanelMain, "tableLayoutPanelMain");
            this.tableLayoutPanelMain.Controls.Add(this.panelOkCancel, 0, 2);
            this.tableLayoutPanelMain.Controls.Add(this.panelFields, 0, 0);
            this.tableLayoutPanelMain.Name = "tableLayoutPanelMain";
            // 
            // FormAddress
            // 
            this.AcceptButton = this.buttonOk;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Name = "FormAddress";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormAdress_FormClosing);
            this.panelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            this.panelOkCancel.ResumeLayout(false);
            this.panelOkCancel.PerformLayout();
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion

        private System.Windows.Forms.Panel panelFields;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private System.Windows.Forms.Label labelPlace;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOState;
        private System.Windows.Forms.Label labelState;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOPlace;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOZipCode;
        private System.Windows.Forms.Label labelZipCodePlace;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOPoBox;
        private System.Windows.Forms.Label labelPoBox;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOCompanyAddon;
        private System.Windows.Forms.Label labelCompanyAddon;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOCustomerNumber;
        private System.Windows.Forms.Label labelCustomerNumber;
        private System.Windows.Forms.ComboBox comboBoxCountry;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOAdressline3;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOAdressline2;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOAdressline1;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOCompanyName;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIODescription;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOName;
        private System.Windows.Forms.Label labelCountry;
        private System.Windows.Forms.Label labelAdressline3;
        private System.Windows.Forms.Label labelAdressline2;
        private System.Windows.Forms.Label labelAdressline1;
        private System.Windows.Forms.Label labelCompanyName;
        private System.Windows.Forms.Label labelTitle;
        private System.Windows.Forms.Label labelDescription;
        private System.Windows.Forms.Label labelName;
        private System.Windows.Forms.ComboBox comboBoxTitle;
        private System.Windows.Forms.CheckBox checkBoxIsNotationUsa;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonOk;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Label labelFullPostAdressReview;
        private System.Windows.Forms.TextBox textBoxFullPostAdressPreview;
    }
}
