using TELTATRA.PELSALIA.OBDALIO.View.Controls;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    partial class FormDataStorage
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonOk;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.Panel panelFields;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private System.Windows.Forms.Label labelClientDatabasePassword;
        private System.Windows.Forms.Label labelClientDatabaseName;
        private System.Windows.Forms.Label labelClientDatabaseUser;
        private textIO textIOClientDatabaseServerName;
        private System.Windows.Forms.Label labelConfirmClientDatabasePassword;
        private System.Windows.Forms.Label labelSqlServerLocation;
        private System.Windows.Forms.RadioButton radioButtonUseCustomSqlServer;
        private System.Windows.Forms.RadioButton radioButtonUseSqlServerCompact;
        private textIO textIOConfirmClientDatabasePassword;
        private textIO textIOClientDatabasePassword;
        private textIO textIOClientDatabaseUser;
        private textIO textIOClientDatabaseName;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.CheckBox checkBoxIntegratedSecurity;
        private System.Windows.Forms.Label labelTitleSqlConnection;
        private System.Windows.Forms.Label labelTitleMethode;
        private System.Windows.Forms.Button buttonSelectDataPath;
        private textIO textIODataPath;
        private System.Windows.Forms.Label labelDataPath;
        private System.Windows.Forms.FolderBrowserDialog folderBrowserDialog;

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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormDataStorage));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonOk = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.buttonSelectDataPath = new System.Windows.Forms.Button();
            this.textIODataPath = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelDataPath = new System.Windows.Forms.Label();
            this.labelTitleSqlConnection = new System.Windows.Forms.Label();
            this.labelTitleMethode = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.textIOClientDatabaseName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.label1 = new System.Windows.Forms.Label();
            this.textIOConfirmClientDatabasePassword = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOClientDatabasePassword = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOClientDatabaseUser = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.radioButtonUseCustomSqlServer = new System.Windows.Forms.RadioButton();
            this.labelSqlServerLocation = new System.Windows.Forms.Label();
            this.labelConfirmClientDatabasePassword = new System.Windows.Forms.Label();
            this.labelClientDatabaseUser = new System.Windows.Forms.Label();
            this.labelClientDatabasePassword = new System.Windows.Forms.Label();
            this.labelClientDatabaseName = new System.Windows.Forms.Label();
            this.textIOClientDatabaseServerName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.radioButtonUseSqlServerCompact = new System.Windows.Forms.RadioButton();
            this.checkBoxIntegratedSecurity = new System.Windows.Forms.CheckBox();
            this.folderBrowserDialog = new System.Windows.Forms.FolderBrowserDialog();
            this.tableLayoutPanelMain.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.panelFields.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            this.SuspendLayout();
            // 
            // tableLayoutPanelMain
            // 
            resources.ApplyResources(this.tableLayoutPanelMain, "tableLayoutPanelMain");
            this.tableLayoutPanelMain.Controls.Add(this.panelOkCancel, 0, 2);
            this.tableLayoutPanelMain.Controls.Add(this.panelFields, 0, 0);
            this.tableLayoutPanelMain.Name = "tableLayoutPanelMain";
            // 
            // panelOkCancel
            // 
            this.panelOkCancel.Controls.Add(this.buttonOk);
            this.panelOkCancel.Controls.Add(this.buttonCancel);
            resources.ApplyResources(this.panelOkCancel, "panelOkCancel");
            this.panelOkCancel.Name = "panelOkCancel";
            // 
            // buttonOk
            // 
            resources.ApplyResources(this.buttonOk, "buttonOk");
            this.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOk.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Tick_18x18;
            this.buttonOk.Name = "buttonOk";
            this.buttonOk.UseVisualStyleBackColor = true;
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
            this.tableLayoutPanelFields.Controls.Add(this.buttonSelectDataPath, 5, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIODataPath, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelDataPath, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleSqlConnection, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleMethode, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.label2, 0, 6);
            this.tableLayoutPanelFields.Controls.Add(this.textIOClientDatabaseName, 1, 5);
            this.tableLayoutPanelFields.Controls.Add(this.label1, 0, 5);
            this.tableLayoutPanelFields.Controls.Add(this.textIOConfirmClientDatabasePassword, 1, 9);
            this.tableLayoutPanelFields.Controls.Add(this.textIOClientDatabasePassword, 1, 8);
            this.tableLayoutPanelFields.Controls.Add(this.textIOClientDatabaseUser, 1, 7);
            this.tableLayoutPanelFields.Controls.Add(this.radioButtonUseCustomSqlServer, 4, 3);
            this.tableLayoutPanelFields.Controls.Add(this.labelSqlServerLocation, 0, 3);
            this.tableLayoutPanelFields.Controls.Add(this.labelConfirmClientDatabasePassword, 0, 9);
            this.tableLayoutPanelFields.Controls.Add(this.labelClientDatabaseUser, 0, 7);
            this.tableLayoutPanelFields.Controls.Add(this.labelClientDatabasePassword, 0, 8);
            this.tableLayoutPanelFields.Controls.Add(this.labelClientDatabaseName, 0, 4);
            this.tableLayoutPanelFields.Controls.Add(this.textIOClientDatabaseServerName, 1, 4);
            this.tableLayoutPanelFields.Controls.Add(this.radioButtonUseSqlServerCompact, 1, 3);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIntegratedSecurity, 1, 6);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // buttonSelectDataPath
            // 
            resources.ApplyResources(this.buttonSelectDataPath, "buttonSelectDataPath");
            this.buttonSelectDataPath.Name = "buttonSelectDataPath";
            this.buttonSelectDataPath.UseVisualStyleBackColor = true;
            this.buttonSelectDataPath.Click += new System.EventHandler(this.buttonDataPath_Click);
            // 
            // textIODataPath
            // 
            ((System.Windows.Forms.ContainerControl)(this.textIODataPath)).AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIODataPath.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIODataPath, 4);
            resources.ApplyResources(this.textIODataPath, "textIODataPath");
            this.textIODataPath.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIODataPath.InvalidInput = false;
            this.textIODataPath.IsMandatoryField = true;
            this.textIODataPath.MaxLength = 32767;
            this.textIODataPath.Multiline = false;
            this.textIODataPath.Name = "textIODataPath";
            this.textIODataPath.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIODataPath.PasswordChar = '\0';
            this.textIODataPath.ReadOnly = false;
            this.textIODataPath.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIODataPath.Value = "";
            // 
            // labelDataPath
            // 
            resources.ApplyResources(this.labelDataPath, "labelDataPath");
            this.labelDataPath.Name = "labelDataPath";
            // 
            // labelTitleSqlConnection
            // 
            resources.ApplyResources(this.labelTitleSqlConnection, "labelTitleSqlConnection");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleSqlConnection, 6);
            this.labelTitleSqlConnection.Name = "labelTitleSqlConnection";
            // 
            // labelTitleMethode
            // 
            resources.ApplyResources(this.labelTitleMethode, "labelTitleMethode");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleMethode, 6);
            this.labelTitleMethode.Name = "labelTitleMethode";
            // 
            // label2
            // 
            resources.ApplyResources(this.label2, "label2");
            this.label2.Name = "label2";
            // 
            // textIOClientDatabaseName
            // 
            ((System.Windows.Forms.ContainerControl)(this.textIOClientDatabaseName)).AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOClientDatabaseName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOClientDatabaseName, 3);
            resources.ApplyResources(this.textIOClientDatabaseName, "textIOClientDatabaseName");
            this.textIOClientDatabaseName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOClientDatabaseName.InvalidInput = false;
            this.textIOClientDatabaseName.IsMandatoryField = true;
            this.textIOClientDatabaseName.MaxLength = 32767;
            this.textIOClientDatabaseName.Multiline = false;
            this.textIOClientDatabaseName.Name = "textIOClientDatabaseName";
            this.textIOClientDatabaseName.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOClientDatabaseName.PasswordChar = '\0';
            this.textIOClientDatabaseName.ReadOnly = false;
            this.textIOClientDatabaseName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOClientDatabaseName.Value = "";
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.Name = "label1";
            // 
            // textIOConfirmClientDatabasePassword
            // 
            ((System.Windows.Forms.ContainerControl)(this.textIOConfirmClientDatabasePassword)).AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOConfirmClientDatabasePassword.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOConfirmClientDatabasePassword, 3);
            resources.ApplyResources(this.textIOConfirmClientDatabasePassword, "textIOConfirmClientDatabasePassword");
            this.textIOConfirmClientDatabasePassword.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOConfirmClientDatabasePassword.InvalidInput = false;
            this.textIOConfirmClientDatabasePassword.IsMandatoryField = true;
            this.textIOConfirmClientDatabasePassword.MaxLength = 32767;
            this.textIOConfirmClientDatabasePassword.Multiline = false;
            this.textIOConfirmClientDatabasePassword.Name = "textIOConfirmClientDatabasePassword";
            this.textIOConfirmClientDatabasePassword.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOConfirmClientDatabasePassword.PasswordChar = '●';
            this.textIOConfirmClientDatabasePassword.ReadOnly = false;
            this.textIOConfirmClientDatabasePassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOConfirmClientDatabasePassword.Value = "";
            // 
            // textIOClientDatabasePassword
            // 
            ((System.Windows.Forms.ContainerControl)(this.textIOClientDatabasePassword)).AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOClientDatabasePassword.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOClientDatabasePassword, 3);
            resources.ApplyResources(this.textIOClientDatabasePassword, "textIOClientDatabasePassword");
            this.textIOClientDatabasePassword.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOClientDatabasePassword.InvalidInput = false;
            this.textIOClientDatabasePassword.IsMandatoryField = true;
            this.textIOClientDatabasePassword.MaxLength = 32767;
            this.textIOClientDatabasePassword.Multiline = false;
            this.textIOClientDatabasePassword.Name = "textIOClientDatabasePassword";
            this.textIOClientDatabasePassword.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOClientDatabasePassword.PasswordChar = '●';
            this.textIOClientDatabasePassword.ReadOnly = false;
            this.textIOClientDatabasePassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOClientDatabasePassword.Value = "";
            // 
            // textIOClientDatabaseUser
            // 
            ((System.Windows.Forms.ContainerControl)(this.textIOClientDatabaseUser)).AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOClientDatabaseUser.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOClientDatabaseUser, 3);
            resources.ApplyResources(this.textIOClientDatabaseUser, "textIOClientDatabaseUser");
            this.textIOClientDatabaseUser.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOClientDatabaseUser.InvalidInput = false;
            this.textIOClientDatabaseUser.IsMandatoryField = true;
            this.textIOClientDatabaseUser.MaxLength = 32767;
            this.textIOClientDatabaseUser.Multiline = false;
            this.textIOClientDatabaseUser.Name = "textIOClientDatabaseUser";
            this.textIOClientDatabaseUser.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOClientDatabaseUser.PasswordChar = '\0';
            this.textIOClientDatabaseUser.ReadOnly = false;
            this.textIOClientDatabaseUser.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOClientDatabaseUser.Value = "";
            // 
            // radioButtonUseCustomSqlServer
            // 
            resources.ApplyResources(this.radioButtonUseCustomSqlServer, "radioButtonUseCustomSqlServer");
            this.tableLayoutPanelFields.SetColumnSpan(this.radioButtonUseCustomSqlServer, 2);
            this.radioButtonUseCustomSqlServer.Name = "radioButtonUseCustomSqlServer";
            this.radioButtonUseCustomSqlServer.UseVisualStyleBackColor = true;
            // 
            // labelSqlServerLocation
            // 
            resources.ApplyResources(this.labelSqlServerLocation, "labelSqlServerLocation");
            this.labelSqlServerLocation.Name = "labelSqlServerLocation";
            // 
            // labelConfirmClientDatabasePassword
            // 
            resources.ApplyResources(this.labelConfirmClientDatabasePassword, "labelConfirmClientDatabasePassword");
            this.labelConfirmClientDatabasePassword.Name = "labelConfirmClientDatabasePassword";
            // 
            // labelClientDatabaseUser
            // 
            resources.ApplyResources(this.labelClientDatabaseUser, "labelClientDatabaseUser");
            this.labelClientDatabaseUser.Name = "labelClientDatabaseUser";
            // 
            // labelClientDatabasePassword
            // 
            resources.ApplyResources(this.labelClientDatabasePassword, "labelClientDatabasePassword");
            this.labelClientDatabasePassword.Name = "labelClientDatabasePassword";
            // 
            // labelClientDatabaseName
            // 
            resources.ApplyResources(this.labelClientDatabaseName, "labelClientDatabaseName");
            this.labelClientDatabaseName.Name = "labelClientDatabaseName";
            // 
            // textIOClientDatabaseServerName
            // 
            ((System.Windows.Forms.ContainerControl)(this.textIOClientDatabaseServerName)).AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOClientDatabaseServerName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOClientDatabaseServerName, 5);
            resources.ApplyResources(this.textIOClientDatabaseServerName, "textIOClientDatabaseServerName");
            this.textIOClientDatabaseServerName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOClientDatabaseServerName.InvalidInput = false;
            this.textIOClientDatabaseServerName.IsMandatoryField = true;
            this.textIOClientDatabaseServerName.MaxLength = 32767;
            this.textIOClientDatabaseServerName.Multiline = false;
            this.textIOClientDatabaseServerName.Name = "textIOClientDatabaseServerName";
            this.textIOClientDatabaseServerName.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOClientDatabaseServerName.PasswordChar = '\0';
            this.textIOClientDatabaseServerName.ReadOnly = false;
            this.textIOClientDatabaseServerName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOClientDatabaseServerName.Value = "";
            // 
            // radioButtonUseSqlServerCompact
            // 
            resources.ApplyResources(this.radioButtonUseSqlServerCompact, "radioButtonUseSqlServerCompact");
            this.radioButtonUseSqlServerCompact.Checked = true;
            this.tableLayoutPanelFields.SetColumnSpan(this.radioButtonUseSqlServerCompact, 3);
            this.radioButtonUseSqlServerCompact.Name = "radioButtonUseSqlServerCompact";
            this.radioButtonUseSqlServerCompact.TabStop = true;
            this.radioButtonUseSqlServerCompact.UseVisualStyleBackColor = true;
            this.radioButtonUseSqlServerCompact.CheckedChanged += new System.EventHandler(this.radioButtonClientDatabaseIsLocal_CheckedChanged);
            // 
            // checkBoxIntegratedSecurity
            // 
            resources.ApplyResources(this.checkBoxIntegratedSecurity, "checkBoxIntegratedSecurity");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIntegratedSecurity, 5);
            this.checkBoxIntegratedSecurity.Name = "checkBoxIntegratedSecurity";
            this.checkBoxIntegratedSecurity.UseVisualStyleBackColor = true;
            this.checkBoxIntegratedSecurity.CheckedChanged += new System.EventHandler(this.checkBoxIntegratedSecurity_CheckedChanged);
            // 
            // FormDataStorage
            // 
            this.AcceptButton = this.buttonOk;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Name = "FormDataStorage";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormClientDatabaseConfiguration_FormClosing);
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panelOkCancel.PerformLayout();
            this.panelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            this.ResumeLayout(false);
        }
        #endregion
    }
}
