namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    partial class FormLicense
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormLicense));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.textIOActivationDate = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOLicenseIsValidUntilDate = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.buttonImportLicenseData = new System.Windows.Forms.Button();
            this.textIOMaximumCountOfUsers = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOLicenseType = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.buttonOrderLicense = new System.Windows.Forms.Button();
            this.buttonOrderUsers = new System.Windows.Forms.Button();
            this.labelMaximumCountOfUsers = new System.Windows.Forms.Label();
            this.maskedTextBoxProductId = new System.Windows.Forms.MaskedTextBox();
            this.labelProductId = new System.Windows.Forms.Label();
            this.labelLicenseIsValidUntilDate = new System.Windows.Forms.Label();
            this.labelLicenseType = new System.Windows.Forms.Label();
            this.labelLicenseDate = new System.Windows.Forms.Label();
            this.labelLicenseKey = new System.Windows.Forms.Label();
            this.maskedTextBoxLicenseKey = new System.Windows.Forms.MaskedTextBox();
            this.tableLayoutPanelMain.SuspendLayout();
            this.panelFields.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            this.SuspendLayout();
            // 
            // tableLayoutPanelMain
            // 
            resources.ApplyResources(this.tableLayoutPanelMain, "tableLayoutPanelMain");
            this.tableLayoutPanelMain.Controls.Add(this.panelFields, 0, 0);
            this.tableLayoutPanelMain.Name = "tableLayoutPanelMain";
            // 
            // panelFields
            // 
            this.panelFields.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panelFields.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelFields.Controls.Add(this.tableLayoutPanelFields);
            resources.ApplyResources(this.panelFields, "panelFields");
            this.panelFields.Name = "panelFields";
            // 
            // tableLayoutPanelFields
            // 
            resources.ApplyResources(this.tableLayoutPanelFields, "tableLayoutPanelFields");
            this.tableLayoutPanelFields.Controls.Add(this.textIOActivationDate, 1, 6);
            this.tableLayoutPanelFields.Controls.Add(this.textIOLicenseIsValidUntilDate, 1, 7);
            this.tableLayoutPanelFields.Controls.Add(this.buttonImportLicenseData, 1, 8);
            this.tableLayoutPanelFields.Controls.Add(this.textIOMaximumCountOfUsers, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textIOLicenseType, 1, 0);
            this.tableLayoutPanelFields.Controls.Add(this.buttonOrderLicense, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.buttonOrderUsers, 1, 3);
            this.tableLayoutPanelFields.Controls.Add(this.labelMaximumCountOfUsers, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.maskedTextBoxProductId, 1, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelProductId, 0, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelLicenseIsValidUntilDate, 0, 7);
            this.tableLayoutPanelFields.Controls.Add(this.labelLicenseType, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelLicenseDate, 0, 6);
            this.tableLayoutPanelFields.Controls.Add(this.labelLicenseKey, 0, 5);
            this.tableLayoutPanelFields.Controls.Add(this.maskedTextBoxLicenseKey, 1, 5);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // textIOActivationDate
            // 
            this.textIOActivationDate.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOActivationDate.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOActivationDate, 2);
            resources.ApplyResources(this.textIOActivationDate, "textIOActivationDate");
            this.textIOActivationDate.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOActivationDate.InvalidInput = false;
            this.textIOActivationDate.IsMandatoryField = false;
            this.textIOActivationDate.MaxLength = 32767;
            this.textIOActivationDate.Multiline = false;
            this.textIOActivationDate.Name = "textIOActivationDate";
            this.textIOActivationDate.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOActivationDate.PasswordChar = '\0';
            this.textIOActivationDate.ReadOnly = true;
            this.textIOActivationDate.TabStop = false;
            this.textIOActivationDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOActivationDate.Value = "";
            // 
            // textIOLicenseIsValidUntilDate
            // 
            this.textIOLicenseIsValidUntilDate.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOLicenseIsValidUntilDate.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOLicenseIsValidUntilDate, 2);
            resources.ApplyResources(this.textIOLicenseIsValidUntilDate, "textIOLicenseIsValidUntilDate");
            this.textIOLicenseIsValidUntilDate.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOLicenseIsValidUntilDate.InvalidInput = false;
            this.textIOLicenseIsValidUntilDate.IsMandatoryField = false;
            this.textIOLicenseIsValidUntilDate.MaxLength = 32767;
            this.textIOLicenseIsValidUntilDate.Multiline = false;
            this.textIOLicenseIsValidUntilDate.Name = "textIOLicenseIsValidUntilDate";
            this.textIOLicenseIsValidUntilDate.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOLicenseIsValidUntilDate.PasswordChar = '\0';
            this.textIOLicenseIsValidUntilDate.ReadOnly = true;
            this.textIOLicenseIsValidUntilDate.TabStop = false;
            this.textIOLicenseIsValidUntilDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOLicenseIsValidUntilDate.Value = "";
            // 
            // buttonImportLicenseData
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.buttonImportLicenseData, 3);
            resources.ApplyResources(this.buttonImportLicenseData, "buttonImportLicenseData");
            this.buttonImportLicenseData.Name = "buttonImportLicenseData";
            this.buttonImportLicenseData.UseVisualStyleBackColor = true;
            this.buttonImportLicenseData.Click += new System.EventHandler(this.buttonImportLicenseData_Click);
            // 
            // textIOMaximumCountOfUsers
            // 
            this.textIOMaximumCountOfUsers.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOMaximumCountOfUsers.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOMaximumCountOfUsers, "textIOMaximumCountOfUsers");
            this.textIOMaximumCountOfUsers.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOMaximumCountOfUsers.InvalidInput = false;
            this.textIOMaximumCountOfUsers.IsMandatoryField = false;
            this.textIOMaximumCountOfUsers.MaxLength = 32767;
            this.textIOMaximumCountOfUsers.Multiline = false;
            this.textIOMaximumCountOfUsers.Name = "textIOMaximumCountOfUsers";
            this.textIOMaximumCountOfUsers.Number = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.textIOMaximumCountOfUsers.PasswordChar = '\0';
            this.textIOMaximumCountOfUsers.ReadOnly = true;
            this.textIOMaximumCountOfUsers.TabStop = false;
            this.textIOMaximumCountOfUsers.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOMaximumCountOfUsers.Value = "1";
            // 
            // textIOLicenseType
            // 
            this.textIOLicenseType.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOLicenseType.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOLicenseType, 3);
            resources.ApplyResources(this.textIOLicenseType, "textIOLicenseType");
            this.textIOLicenseType.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOLicenseType.InvalidInput = false;
            this.textIOLicenseType.IsMandatoryField = false;
            this.textIOLicenseType.MaxLength = 32767;
            this.textIOLicenseType.Multiline = false;
            this.textIOLicenseType.Name = "textIOLicenseType";
            this.textIOLicenseType.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOLicenseType.PasswordChar = '\0';
            this.textIOLicenseType.ReadOnly = true;
            this.textIOLicenseType.TabStop = false;
            this.textIOLicenseType.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOLicenseType.Value = "";
            // 
            // buttonOrderLicense
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.buttonOrderLicense, 3);
            resources.ApplyResources(this.buttonOrderLicense, "buttonOrderLicense");
            this.buttonOrderLicense.Name = "buttonOrderLicense";
            this.buttonOrderLicense.UseVisualStyleBackColor = true;
            this.buttonOrderLicense.Click += new System.EventHandler(this.buttonOrderLicense_Click);
            // 
            // buttonOrderUsers
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.buttonOrderUsers, 3);
            resources.ApplyResources(this.buttonOrderUsers, "buttonOrderUsers");
            this.buttonOrderUsers.Name = "buttonOrderUsers";
            this.buttonOrderUsers.UseVisualStyleBackColor = true;
            this.buttonOrderUsers.Click += new System.EventHandler(this.buttonOrderUsers_Click);
            // 
            // labelMaximumCountOfUsers
            // 
            resources.ApplyResources(this.labelMaximumCountOfUsers, "labelMaximumCountOfUsers");
            this.labelMaximumCountOfUsers.Name = "labelMaximumCountOfUsers";
            // 
            // maskedTextBoxProductId
            // 
            this.maskedTextBoxProductId.BackColor = System.Drawing.Color.LightGray;
            this.tableLayoutPanelFields.SetColumnSpan(this.maskedTextBoxProductId, 3);
            resources.ApplyResources(this.maskedTextBoxProductId, "maskedTextBoxProductId");
            this.maskedTextBoxProductId.Name = "maskedTextBoxProductId";
            this.maskedTextBoxProductId.TabStop = false;
            // 
            // labelProductId
            // 
            resources.ApplyResources(this.labelProductId, "labelProductId");
            this.labelProductId.Name = "labelProductId";
            // 
            // labelLicenseIsValidUntilDate
            // 
            resources.ApplyResources(this.labelLicenseIsValidUntilDate, "labelLicenseIsValidUntilDate");
            this.labelLicenseIsValidUntilDate.Name = "labelLicenseIsValidUntilDate";
            // 
            // labelLicenseType
            // 
            resources.ApplyResources(this.labelLicenseType, "labelLicenseType");
            this.labelLicenseType.Name = "labelLicenseType";
            // 
            // labelLicenseDate
            // 
            resources.ApplyResources(this.labelLicenseDate, "labelLicenseDate");
            this.labelLicenseDate.Name = "labelLicenseDate";
            // 
            // labelLicenseKey
            // 
            resources.ApplyResources(this.labelLicenseKey, "labelLicenseKey");
            this.labelLicenseKey.Name = "labelLicenseKey";
            // 
            // maskedTextBoxLicenseKey
            // 
            this.maskedTextBoxLicenseKey.BackColor = System.Drawing.Color.LightGray;
            this.tableLayoutPanelFields.SetColumnSpan(this.maskedTextBoxLicenseKey, 3);
            resources.ApplyResources(this.maskedTextBoxLicenseKey, "maskedTextBoxLicenseKey");
            this.maskedTextBoxLicenseKey.Name = "maskedTextBoxLicenseKey";
            this.maskedTextBoxLicenseKey.TabStop = false;
            // 
            // FormLicense
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Name = "FormLicense";
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Panel panelFields;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private System.Windows.Forms.Label labelLicenseIsValidUntilDate;
        private System.Windows.Forms.Label labelLicenseType;
        private System.Windows.Forms.Label labelLicenseDate;
        private System.Windows.Forms.Label labelLicenseKey;
        private System.Windows.Forms.Label labelProductId;
        private System.Windows.Forms.MaskedTextBox maskedTextBoxLicenseKey;
        private System.Windows.Forms.MaskedTextBox maskedTextBoxProductId;
        private System.Windows.Forms.Label labelMaximumCountOfUsers;
        private System.Windows.Forms.Button buttonOrderLicense;
        private System.Windows.Forms.Button buttonOrderUsers;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOLicenseType;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOMaximumCountOfUsers;
        private System.Windows.Forms.Button buttonImportLicenseData;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOLicenseIsValidUntilDate;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOActivationDate;
    }
}
