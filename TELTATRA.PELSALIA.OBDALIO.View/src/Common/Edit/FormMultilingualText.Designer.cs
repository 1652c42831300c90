namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    partial class FormMultilingualText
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormMultilingualText));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonOk = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.textIOFrench = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelFrench = new System.Windows.Forms.Label();
            this.textIOEnglish = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOGerman = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelEnglish = new System.Windows.Forms.Label();
            this.labelGerman = new System.Windows.Forms.Label();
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
            this.buttonOk.UseVisualStyleBackColor = true;
            this.buttonOk.Click += new System.EventHandler(this.buttonOk_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.buttonCancel, "buttonCancel");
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
            this.tableLayoutPanelFields.Controls.Add(this.textIOFrench, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelFrench, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textIOEnglish, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIOGerman, 1, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelEnglish, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelGerman, 0, 0);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // textIOFrench
            // 
            this.textIOFrench.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOFrench.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOFrench, 2);
            resources.ApplyResources(this.textIOFrench, "textIOFrench");
            this.textIOFrench.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOFrench.InvalidInput = false;
            this.textIOFrench.IsMandatoryField = false;
            this.textIOFrench.MaxLength = 32767;
            this.textIOFrench.Multiline = false;
            this.textIOFrench.Name = "textIOFrench";
            this.textIOFrench.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOFrench.PasswordChar = '\0';
            this.textIOFrench.ReadOnly = false;
            this.textIOFrench.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOFrench.Value = "";
            // 
            // labelFrench
            // 
            resources.ApplyResources(this.labelFrench, "labelFrench");
            this.labelFrench.Name = "labelFrench";
            // 
            // textIOEnglish
            // 
            this.textIOEnglish.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOEnglish.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOEnglish, 2);
            resources.ApplyResources(this.textIOEnglish, "textIOEnglish");
            this.textIOEnglish.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOEnglish.InvalidInput = false;
            this.textIOEnglish.IsMandatoryField = false;
            this.textIOEnglish.MaxLength = 32767;
            this.textIOEnglish.Multiline = false;
            this.textIOEnglish.Name = "textIOEnglish";
            this.textIOEnglish.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOEnglish.PasswordChar = '\0';
            this.textIOEnglish.ReadOnly = false;
            this.textIOEnglish.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOEnglish.Value = "";
            // 
            // textIOGerman
            // 
            this.textIOGerman.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOGerman.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOGerman, 2);
            resources.ApplyResources(this.textIOGerman, "textIOGerman");
            this.textIOGerman.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOGerman.InvalidInput = false;
            this.textIOGerman.IsMandatoryField = false;
            this.textIOGerman.MaxLength = 32767;
            this.textIOGerman.Multiline = false;
            this.textIOGerman.Name = "textIOGerman";
            this.textIOGerman.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOGerman.PasswordChar = '\0';
            this.textIOGerman.ReadOnly = false;
            this.textIOGerman.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOGerman.Value = "";
            // 
            // labelEnglish
            // 
            resources.ApplyResources(this.labelEnglish, "labelEnglish");
            this.labelEnglish.Name = "labelEnglish";
            // 
            // labelGerman
            // 
            resources.ApplyResources(this.labelGerman, "labelGerman");
            this.labelGerman.Name = "labelGerman";
            // 
            // FormMultilingualText
            // 
            this.AcceptButton = this.buttonOk;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Name = "FormMultilingualtext";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormFormMultilingualText_FormClosing);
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
        private System.Windows.Forms.Label labelEnglish;
        private System.Windows.Forms.Label labelGerman;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOEnglish;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOGerman;
        private System.Windows.Forms.Label labelFrench;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOFrench;
    }
}
