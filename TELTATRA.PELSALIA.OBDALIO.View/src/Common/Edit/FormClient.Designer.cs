namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    partial class FormClient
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormClient));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonOk = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.labelOwnerAdress = new System.Windows.Forms.Label();
            this.textBoxOwnerAdress = new System.Windows.Forms.TextBox();
            this.buttonSelectOwnerAdress = new System.Windows.Forms.Button();
            this.textIODescription = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelDescription = new System.Windows.Forms.Label();
            this.labelName = new System.Windows.Forms.Label();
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
            this.buttonOk.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Tick_18x18;
            this.buttonOk.Name = "buttonOk";
            this.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOk.UseVisualStyleBackColor = true;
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
            this.tableLayoutPanelFields.Controls.Add(this.labelOwnerAdress, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textBoxOwnerAdress, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.buttonSelectOwnerAdress, 3, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textIODescription, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIOName, 1, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelDescription, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelName, 0, 0);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // labelOwnerAdress
            // 
            resources.ApplyResources(this.labelOwnerAdress, "labelOwnerAdress");
            this.labelOwnerAdress.Name = "labelOwnerAdress";
            // 
            // textBoxOwnerAdress
            // 
            this.textBoxOwnerAdress.BackColor = System.Drawing.Color.LightGray;
            this.tableLayoutPanelFields.SetColumnSpan(this.textBoxOwnerAdress, 2);
            resources.ApplyResources(this.textBoxOwnerAdress, "textBoxOwnerAdress");
            this.textBoxOwnerAdress.Name = "textBoxOwnerAdress";
            this.textBoxOwnerAdress.ReadOnly = true;
            this.tableLayoutPanelFields.SetRowSpan(this.textBoxOwnerAdress, 4);
            this.textBoxOwnerAdress.TabStop = false;
            // 
            // buttonSelectOwnerAdress
            // 
            resources.ApplyResources(this.buttonSelectOwnerAdress, "buttonSelectOwnerAdress");
            this.buttonSelectOwnerAdress.Name = "buttonSelectOwnerAdress";
            this.buttonSelectOwnerAdress.UseVisualStyleBackColor = true;
            this.buttonSelectOwnerAdress.Click += new System.EventHandler(this.buttonSelectOwnerAdress_Click);
            // 
            // textIODescription
            // 
            this.textIODescription.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIODescription, 2);
            resources.ApplyResources(this.textIODescription, "textIODescription");
            this.textIODescription.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIODescription.IsMandatoryField = false;
            this.textIODescription.MaxLength = 32767;
            this.textIODescription.Name = "textIODescription";
            this.textIODescription.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIODescription.PasswordChar = '\0';
            this.textIODescription.ReadOnly = false;
            this.textIODescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIODescription.Value = "";
            // 
            // textIOName
            // 
            this.textIOName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOName, 2);
            resources.ApplyResources(this.textIOName, "textIOName");
            this.textIOName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOName.IsMandatoryField = true;
            this.textIOName.MaxLength = 32767;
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
            // FormClient
            // 
            this.AcceptButton = this.buttonOk;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Name = "FormClient";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormClient_FormClosing);
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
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
        private System.Windows.Forms.Label labelDescription;
        private System.Windows.Forms.Label labelName;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIODescription;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOName;
        private System.Windows.Forms.Button buttonSelectOwnerAdress;
        private System.Windows.Forms.TextBox textBoxOwnerAdress;
        private System.Windows.Forms.Label labelOwnerAdress;
    }
}
