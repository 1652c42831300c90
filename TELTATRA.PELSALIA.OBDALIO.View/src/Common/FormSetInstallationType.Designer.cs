namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
    partial class FormSetInstallationType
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

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormSetInstallationType));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonApply = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.labelServerEdition = new System.Windows.Forms.Label();
            this.labelSingleUser = new System.Windows.Forms.Label();
            this.radioButtonServerEdition = new System.Windows.Forms.RadioButton();
            this.radioButtonSingleUserEdition = new System.Windows.Forms.RadioButton();
            this.labelInstallationHint = new System.Windows.Forms.Label();
            this.labelTitleInstallationType = new System.Windows.Forms.Label();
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
            this.panelOkCancel.Controls.Add(this.buttonApply);
            this.panelOkCancel.Controls.Add(this.buttonCancel);
            resources.ApplyResources(this.panelOkCancel, "panelOkCancel");
            this.panelOkCancel.Name = "panelOkCancel";
            // 
            // buttonApply
            // 
            resources.ApplyResources(this.buttonApply, "buttonApply");
            this.buttonApply.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Tick_18x18;
            this.buttonApply.Name = "buttonApply";
            this.buttonApply.UseVisualStyleBackColor = true;
            this.buttonApply.Click += new System.EventHandler(this.buttonApply_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.buttonCancel, "buttonCancel");
            this.buttonCancel.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.X_Mark_18x18;
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.UseVisualStyleBackColor = true;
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
            this.tableLayoutPanelFields.Controls.Add(this.labelServerEdition, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelSingleUser, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.radioButtonServerEdition, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.radioButtonSingleUserEdition, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelInstallationHint, 0, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleInstallationType, 0, 0);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // labelServerEdition
            // 
            resources.ApplyResources(this.labelServerEdition, "labelServerEdition");
            this.labelServerEdition.Name = "labelServerEdition";
            // 
            // labelSingleUser
            // 
            resources.ApplyResources(this.labelSingleUser, "labelSingleUser");
            this.labelSingleUser.Name = "labelSingleUser";
            // 
            // radioButtonServerEdition
            // 
            resources.ApplyResources(this.radioButtonServerEdition, "radioButtonServerEdition");
            this.radioButtonServerEdition.Name = "radioButtonServerEdition";
            this.radioButtonServerEdition.UseVisualStyleBackColor = true;
            // 
            // radioButtonSingleUserEdition
            // 
            resources.ApplyResources(this.radioButtonSingleUserEdition, "radioButtonSingleUserEdition");
            this.radioButtonSingleUserEdition.Checked = true;
            this.radioButtonSingleUserEdition.Name = "radioButtonSingleUserEdition";
            this.radioButtonSingleUserEdition.TabStop = true;
            this.radioButtonSingleUserEdition.UseVisualStyleBackColor = true;
            // 
            // labelInstallationHint
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.labelInstallationHint, 2);
            resources.ApplyResources(this.labelInstallationHint, "labelInstallationHint");
            this.labelInstallationHint.Name = "labelInstallationHint";
            // 
            // labelTitleInstallationType
            // 
            resources.ApplyResources(this.labelTitleInstallationType, "labelTitleInstallationType");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleInstallationType, 2);
            this.labelTitleInstallationType.Name = "labelTitleInstallationType";
            // 
            // FormSetInstallationType
            // 
            this.AcceptButton = this.buttonApply;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Name = "FormSetInstallationType";
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonApply;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.Panel panelFields;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private System.Windows.Forms.Label labelTitleInstallationType;
        private System.Windows.Forms.Label labelInstallationHint;
        private System.Windows.Forms.RadioButton radioButtonSingleUserEdition;
        private System.Windows.Forms.RadioButton radioButtonServerEdition;
        private System.Windows.Forms.Label labelSingleUser;
        private System.Windows.Forms.Label labelServerEdition;
    }
}
