namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    partial class FormAppSettings
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonOk;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.FolderBrowserDialog folderBrowserDialog;
        private System.Windows.Forms.TabControl tabControlApplicationSettings;
        private System.Windows.Forms.TabPage tabPageUpdates;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private Controls.textIO textIOUpdatePath;
        private System.Windows.Forms.Label labelUpdatePath;
        private System.Windows.Forms.CheckBox checkBoxAutoUpdate;
        private System.Windows.Forms.Label labelAutoUpdate;
        private System.Windows.Forms.TabPage tabPageSimplyShipping;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
        private System.Windows.Forms.Label labelDefaultShippingPaperLayoutRoad;
        private System.Windows.Forms.ComboBox comboBoxShippingPaperLayoutRoad;
        private System.Windows.Forms.Label labelDefaultShippingPaperLayoutAir;
        private System.Windows.Forms.Label labelDefaultShippingPaperLayoutSea;
        private System.Windows.Forms.Label labelDefaultShippingPaperLayoutRail;
        private System.Windows.Forms.Label labelTitleDefaultShippingPaper;
        private System.Windows.Forms.ComboBox comboBoxShippingPaperLayoutAir;
        private System.Windows.Forms.ComboBox comboBoxShippingPaperLayoutSea;
        private System.Windows.Forms.ComboBox comboBoxShippingPaperLayoutRail;
        private System.Collections.Generic.List<TELTATRA.PELSALIA.Base.Client.ShippingPaperLayout>[] shippingPaperLayoutList = new System.Collections.Generic.List<TELTATRA.PELSALIA.Base.Client.ShippingPaperLayout>[4];
        private System.Windows.Forms.TabPage tabPageStartupMode;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelStartupMode;
        private System.Windows.Forms.CheckBox checkBoxStartupModeSimplyShipping;
        private System.Windows.Forms.Label labelStartupMode;

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormAppSettings));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonOk = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.tabControlApplicationSettings = new System.Windows.Forms.TabControl();
            this.tabPageSimplyShipping = new System.Windows.Forms.TabPage();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.comboBoxShippingPaperLayoutAir = new System.Windows.Forms.ComboBox();
            this.comboBoxShippingPaperLayoutSea = new System.Windows.Forms.ComboBox();
            this.comboBoxShippingPaperLayoutRail = new System.Windows.Forms.ComboBox();
            this.labelTitleDefaultShippingPaper = new System.Windows.Forms.Label();
            this.labelDefaultShippingPaperLayoutAir = new System.Windows.Forms.Label();
            this.labelDefaultShippingPaperLayoutSea = new System.Windows.Forms.Label();
            this.labelDefaultShippingPaperLayoutRail = new System.Windows.Forms.Label();
            this.comboBoxShippingPaperLayoutRoad = new System.Windows.Forms.ComboBox();
            this.labelDefaultShippingPaperLayoutRoad = new System.Windows.Forms.Label();
            this.tabPageUpdates = new System.Windows.Forms.TabPage();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.textIOUpdatePath = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelUpdatePath = new System.Windows.Forms.Label();
            this.checkBoxAutoUpdate = new System.Windows.Forms.CheckBox();
            this.labelAutoUpdate = new System.Windows.Forms.Label();
            this.folderBrowserDialog = new System.Windows.Forms.FolderBrowserDialog();
            this.tabPageStartupMode = new System.Windows.Forms.TabPage();
            this.tableLayoutPanelStartupMode = new System.Windows.Forms.TableLayoutPanel();
            this.checkBoxStartupModeSimplyShipping = new System.Windows.Forms.CheckBox();
            this.labelStartupMode = new System.Windows.Forms.Label();
            this.tableLayoutPanelMain.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.tabControlApplicationSettings.SuspendLayout();
            this.tabPageSimplyShipping.SuspendLayout();
            this.tableLayoutPanel1.SuspendLayout();
            this.tabPageUpdates.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            this.tabPageStartupMode.SuspendLayout();
            this.tableLayoutPanelStartupMode.SuspendLayout();
            this.SuspendLayout();
            // 
            // tableLayoutPanelMain
            // 
            resources.ApplyResources(this.tableLayoutPanelMain, "tableLayoutPanelMain");
            this.tableLayoutPanelMain.Controls.Add(this.panelOkCancel, 0, 2);
            this.tableLayoutPanelMain.Controls.Add(this.tabControlApplicationSettings, 0, 0);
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
            // tabControlApplicationSettings
            // 
            this.tabControlApplicationSettings.Controls.Add(this.tabPageStartupMode);
            this.tabControlApplicationSettings.Controls.Add(this.tabPageSimplyShipping);
            this.tabControlApplicationSettings.Controls.Add(this.tabPageUpdates);
            resources.ApplyResources(this.tabControlApplicationSettings, "tabControlApplicationSettings");
            this.tabControlApplicationSettings.Name = "tabControlApplicationSettings";
            this.tabControlApplicationSettings.SelectedIndex = 0;
            // 
            // tabPageSimplyShipping
            // 
            this.tabPageSimplyShipping.Controls.Add(this.tableLayoutPanel1);
            resources.ApplyResources(this.tabPageSimplyShipping, "tabPageSimplyShipping");
            this.tabPageSimplyShipping.Name = "tabPageSimplyShipping";
            this.tabPageSimplyShipping.UseVisualStyleBackColor = true;
            // 
            // tableLayoutPanel1
            // 
            resources.ApplyResources(this.tableLayoutPanel1, "tableLayoutPanel1");
            this.tableLayoutPanel1.Controls.Add(this.comboBoxShippingPaperLayoutAir, 1, 4);
            this.tableLayoutPanel1.Controls.Add(this.comboBoxShippingPaperLayoutSea, 1, 3);
            this.tableLayoutPanel1.Controls.Add(this.comboBoxShippingPaperLayoutRail, 1, 2);
            this.tableLayoutPanel1.Controls.Add(this.labelTitleDefaultShippingPaper, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.labelDefaultShippingPaperLayoutAir, 0, 4);
            this.tableLayoutPanel1.Controls.Add(this.labelDefaultShippingPaperLayoutSea, 0, 3);
            this.tableLayoutPanel1.Controls.Add(this.labelDefaultShippingPaperLayoutRail, 0, 2);
            this.tableLayoutPanel1.Controls.Add(this.comboBoxShippingPaperLayoutRoad, 1, 1);
            this.tableLayoutPanel1.Controls.Add(this.labelDefaultShippingPaperLayoutRoad, 0, 1);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            // 
            // comboBoxShippingPaperLayoutAir
            // 
            this.tableLayoutPanel1.SetColumnSpan(this.comboBoxShippingPaperLayoutAir, 5);
            resources.ApplyResources(this.comboBoxShippingPaperLayoutAir, "comboBoxShippingPaperLayoutAir");
            this.comboBoxShippingPaperLayoutAir.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxShippingPaperLayoutAir.FormattingEnabled = true;
            this.comboBoxShippingPaperLayoutAir.Name = "comboBoxShippingPaperLayoutAir";
            // 
            // comboBoxShippingPaperLayoutSea
            // 
            this.tableLayoutPanel1.SetColumnSpan(this.comboBoxShippingPaperLayoutSea, 5);
            resources.ApplyResources(this.comboBoxShippingPaperLayoutSea, "comboBoxShippingPaperLayoutSea");
            this.comboBoxShippingPaperLayoutSea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxShippingPaperLayoutSea.FormattingEnabled = true;
            this.comboBoxShippingPaperLayoutSea.Name = "comboBoxShippingPaperLayoutSea";
            // 
            // comboBoxShippingPaperLayoutRail
            // 
            this.tableLayoutPanel1.SetColumnSpan(this.comboBoxShippingPaperLayoutRail, 5);
            resources.ApplyResources(this.comboBoxShippingPaperLayoutRail, "comboBoxShippingPaperLayoutRail");
            this.comboBoxShippingPaperLayoutRail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxShippingPaperLayoutRail.FormattingEnabled = true;
            this.comboBoxShippingPaperLayoutRail.Name = "comboBoxShippingPaperLayoutRail";
            // 
            // labelTitleDefaultShippingPaper
            // 
            resources.ApplyResources(this.labelTitleDefaultShippingPaper, "labelTitleDefaultShippingPaper");
            this.tableLayoutPanel1.SetColumnSpan(this.labelTitleDefaultShippingPaper, 7);
            this.labelTitleDefaultShippingPaper.Name = "labelTitleDefaultShippingPaper";
            // 
            // labelDefaultShippingPaperLayoutAir
            // 
            resources.ApplyResources(this.labelDefaultShippingPaperLayoutAir, "labelDefaultShippingPaperLayoutAir");
            this.labelDefaultShippingPaperLayoutAir.Name = "labelDefaultShippingPaperLayoutAir";
            // 
            // labelDefaultShippingPaperLayoutSea
            // 
            resources.ApplyResources(this.labelDefaultShippingPaperLayoutSea, "labelDefaultShippingPaperLayoutSea");
            this.labelDefaultShippingPaperLayoutSea.Name = "labelDefaultShippingPaperLayoutSea";
            // 
            // labelDefaultShippingPaperLayoutRail
            // 
            resources.ApplyResources(this.labelDefaultShippingPaperLayoutRail, "labelDefaultShippingPaperLayoutRail");
            this.labelDefaultShippingPaperLayoutRail.Name = "labelDefaultShippingPaperLayoutRail";
            // 
            // comboBoxShippingPaperLayoutRoad
            // 
            this.tableLayoutPanel1.SetColumnSpan(this.comboBoxShippingPaperLayoutRoad, 5);
            resources.ApplyResources(this.comboBoxShippingPaperLayoutRoad, "comboBoxShippingPaperLayoutRoad");
            this.comboBoxShippingPaperLayoutRoad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxShippingPaperLayoutRoad.FormattingEnabled = true;
            this.comboBoxShippingPaperLayoutRoad.Name = "comboBoxShippingPaperLayoutRoad";
            // 
            // labelDefaultShippingPaperLayoutRoad
            // 
            resources.ApplyResources(this.labelDefaultShippingPaperLayoutRoad, "labelDefaultShippingPaperLayoutRoad");
            this.labelDefaultShippingPaperLayoutRoad.Name = "labelDefaultShippingPaperLayoutRoad";
            // 
            // tabPageUpdates
            // 
            this.tabPageUpdates.Controls.Add(this.tableLayoutPanelFields);
            resources.ApplyResources(this.tabPageUpdates, "tabPageUpdates");
            this.tabPageUpdates.Name = "tabPageUpdates";
            this.tabPageUpdates.UseVisualStyleBackColor = true;
            // 
            // tableLayoutPanelFields
            // 
            resources.ApplyResources(this.tableLayoutPanelFields, "tableLayoutPanelFields");
            this.tableLayoutPanelFields.Controls.Add(this.textIOUpdatePath, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelUpdatePath, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxAutoUpdate, 1, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelAutoUpdate, 0, 0);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // textIOUpdatePath
            // 
            this.textIOUpdatePath.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOUpdatePath.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOUpdatePath, 5);
            resources.ApplyResources(this.textIOUpdatePath, "textIOUpdatePath");
            this.textIOUpdatePath.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOUpdatePath.InvalidInput = false;
            this.textIOUpdatePath.IsMandatoryField = true;
            this.textIOUpdatePath.MaxLength = 32767;
            this.textIOUpdatePath.Multiline = false;
            this.textIOUpdatePath.Name = "textIOUpdatePath";
            this.textIOUpdatePath.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOUpdatePath.PasswordChar = '\0';
            this.textIOUpdatePath.ReadOnly = false;
            this.textIOUpdatePath.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOUpdatePath.Value = "";
            // 
            // labelUpdatePath
            // 
            resources.ApplyResources(this.labelUpdatePath, "labelUpdatePath");
            this.labelUpdatePath.Name = "labelUpdatePath";
            // 
            // checkBoxAutoUpdate
            // 
            resources.ApplyResources(this.checkBoxAutoUpdate, "checkBoxAutoUpdate");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxAutoUpdate, 6);
            this.checkBoxAutoUpdate.Name = "checkBoxAutoUpdate";
            this.checkBoxAutoUpdate.UseVisualStyleBackColor = true;
            // 
            // labelAutoUpdate
            // 
            resources.ApplyResources(this.labelAutoUpdate, "labelAutoUpdate");
            this.labelAutoUpdate.Name = "labelAutoUpdate";
            // 
            // tabPageStartupMode
            // 
            this.tabPageStartupMode.Controls.Add(this.tableLayoutPanelStartupMode);
            resources.ApplyResources(this.tabPageStartupMode, "tabPageStartupMode");
            this.tabPageStartupMode.Name = "tabPageStartupMode";
            this.tabPageStartupMode.UseVisualStyleBackColor = true;
            // 
            // tableLayoutPanelStartupMode
            // 
            resources.ApplyResources(this.tableLayoutPanelStartupMode, "tableLayoutPanelStartupMode");
            this.tableLayoutPanelStartupMode.Controls.Add(this.checkBoxStartupModeSimplyShipping, 1, 0);
            this.tableLayoutPanelStartupMode.Controls.Add(this.labelStartupMode, 0, 0);
            this.tableLayoutPanelStartupMode.Name = "tableLayoutPanelStartupMode";
            // 
            // checkBoxStartupModeSimplyShipping
            // 
            resources.ApplyResources(this.checkBoxStartupModeSimplyShipping, "checkBoxStartupModeSimplyShipping");
            this.tableLayoutPanelStartupMode.SetColumnSpan(this.checkBoxStartupModeSimplyShipping, 6);
            this.checkBoxStartupModeSimplyShipping.Name = "checkBoxStartupModeSimplyShipping";
            this.checkBoxStartupModeSimplyShipping.UseVisualStyleBackColor = true;
            // 
            // labelStartupMode
            // 
            resources.ApplyResources(this.labelStartupMode, "labelStartupMode");
            this.labelStartupMode.Name = "labelStartupMode";
            // 
            // FormAppSettings
            // 
            this.AcceptButton = this.buttonOk;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Name = "FormAppSettings";
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panelOkCancel.PerformLayout();
            this.tabControlApplicationSettings.ResumeLayout(false);
            this.tabPageSimplyShipping.ResumeLayout(false);
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel1.PerformLayout();
            this.tabPageUpdates.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            this.tabPageStartupMode.ResumeLayout(false);
            this.tableLayoutPanelStartupMode.ResumeLayout(false);
            this.tableLayoutPanelStartupMode.PerformLayout();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
