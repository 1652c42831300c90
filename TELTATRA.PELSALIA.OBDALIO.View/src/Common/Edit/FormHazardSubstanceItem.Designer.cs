namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    partial class FormHazardSubstanceItem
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormHazardSubstanceItem));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonOk = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.buttonSelectHazardSubstance = new System.Windows.Forms.Button();
            this.labelHazardSubstanceItemConcentration = new System.Windows.Forms.Label();
            this.textIOHazardSubstanceItemConcentration = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelHazardSubstance = new System.Windows.Forms.Label();
            this.textIOHazardSubstance = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelRequiredOnLabel = new System.Windows.Forms.Label();
            this.checkBoxRequiredOnLabel = new System.Windows.Forms.CheckBox();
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
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxRequiredOnLabel, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelRequiredOnLabel, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.buttonSelectHazardSubstance, 4, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelHazardSubstanceItemConcentration, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIOHazardSubstanceItemConcentration, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelHazardSubstance, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.textIOHazardSubstance, 1, 0);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // buttonSelectHazardSubstance
            // 
            resources.ApplyResources(this.buttonSelectHazardSubstance, "buttonSelectHazardSubstance");
            this.buttonSelectHazardSubstance.Name = "buttonSelectHazardSubstance";
            this.buttonSelectHazardSubstance.UseVisualStyleBackColor = true;
            this.buttonSelectHazardSubstance.Click += new System.EventHandler(this.buttonSelectHazardSubstance_Click);
            // 
            // labelHazardSubstanceItemConcentration
            // 
            resources.ApplyResources(this.labelHazardSubstanceItemConcentration, "labelHazardSubstanceItemConcentration");
            this.labelHazardSubstanceItemConcentration.Name = "labelHazardSubstanceItemConcentration";
            // 
            // textIOHazardSubstanceItemConcentration
            // 
            this.textIOHazardSubstanceItemConcentration.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOHazardSubstanceItemConcentration, 2);
            resources.ApplyResources(this.textIOHazardSubstanceItemConcentration, "textIOHazardSubstanceItemConcentration");
            this.textIOHazardSubstanceItemConcentration.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOHazardSubstanceItemConcentration.IsMandatoryField = true;
            this.textIOHazardSubstanceItemConcentration.MaxLength = 32767;
            this.textIOHazardSubstanceItemConcentration.Multiline = false;
            this.textIOHazardSubstanceItemConcentration.Name = "textIOHazardSubstanceItemConcentration";
            this.textIOHazardSubstanceItemConcentration.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOHazardSubstanceItemConcentration.PasswordChar = '\0';
            this.textIOHazardSubstanceItemConcentration.ReadOnly = false;
            this.textIOHazardSubstanceItemConcentration.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOHazardSubstanceItemConcentration.Value = "";
            // 
            // labelHazardSubstance
            // 
            resources.ApplyResources(this.labelHazardSubstance, "labelHazardSubstance");
            this.labelHazardSubstance.Name = "labelHazardSubstance";
            // 
            // textIOHazardSubstance
            // 
            this.textIOHazardSubstance.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOHazardSubstance, 3);
            resources.ApplyResources(this.textIOHazardSubstance, "textIOHazardSubstance");
            this.textIOHazardSubstance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOHazardSubstance.IsMandatoryField = true;
            this.textIOHazardSubstance.MaxLength = 32767;
            this.textIOHazardSubstance.Multiline = false;
            this.textIOHazardSubstance.Name = "textIOHazardSubstance";
            this.textIOHazardSubstance.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOHazardSubstance.PasswordChar = '\0';
            this.textIOHazardSubstance.ReadOnly = true;
            this.textIOHazardSubstance.TabStop = false;
            this.textIOHazardSubstance.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOHazardSubstance.Value = "";
            // 
            // labelRequiredOnLabel
            // 
            resources.ApplyResources(this.labelRequiredOnLabel, "labelRequiredOnLabel");
            this.labelRequiredOnLabel.Name = "labelRequiredOnLabel";
            // 
            // checkBoxRequiredOnLabel
            // 
            resources.ApplyResources(this.checkBoxRequiredOnLabel, "checkBoxRequiredOnLabel");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxRequiredOnLabel, 3);
            this.checkBoxRequiredOnLabel.Name = "checkBoxRequiredOnLabel";
            this.checkBoxRequiredOnLabel.UseVisualStyleBackColor = true;
            // 
            // FormHazardSubstanceItem
            // 
            this.AcceptButton = this.buttonOk;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Name = "FormHazardSubstanceItem";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormHazardSubstanceItem_FormClosing);
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panelOkCancel.PerformLayout();
            this.panelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonOk;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.Panel panelFields;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private Controls.textIO textIOHazardSubstance;
        private System.Windows.Forms.Label labelHazardSubstance;
        private Controls.textIO textIOHazardSubstanceItemConcentration;
        private System.Windows.Forms.Label labelHazardSubstanceItemConcentration;
        private System.Windows.Forms.Button buttonSelectHazardSubstance;
        private System.Windows.Forms.Label labelRequiredOnLabel;
        private System.Windows.Forms.CheckBox checkBoxRequiredOnLabel;
    }
}
