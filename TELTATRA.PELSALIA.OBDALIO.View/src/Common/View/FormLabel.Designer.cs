namespace TELTATRA.PELSALIA.OBDALIO.View.Common.View
{
    partial class FormLabel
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormLabel));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panel1 = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.labelImage = new System.Windows.Forms.Label();
            this.textIOLayout = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelName = new System.Windows.Forms.Label();
            this.textIOPackageSize = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelPackageSize = new System.Windows.Forms.Label();
            this.textIOName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelText = new System.Windows.Forms.Label();
            this.pictureBoxImage = new System.Windows.Forms.PictureBox();
            this.buttonRequestLabel = new System.Windows.Forms.Button();
            this.tableLayoutPanelMain.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.panel1.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxImage)).BeginInit();
            this.SuspendLayout();
            // 
            // tableLayoutPanelMain
            // 
            resources.ApplyResources(this.tableLayoutPanelMain, "tableLayoutPanelMain");
            this.tableLayoutPanelMain.Controls.Add(this.panelOkCancel, 0, 2);
            this.tableLayoutPanelMain.Controls.Add(this.panel1, 0, 0);
            this.tableLayoutPanelMain.Name = "tableLayoutPanelMain";
            // 
            // panelOkCancel
            // 
            this.panelOkCancel.Controls.Add(this.buttonCancel);
            resources.ApplyResources(this.panelOkCancel, "panelOkCancel");
            this.panelOkCancel.Name = "panelOkCancel";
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
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Controls.Add(this.tableLayoutPanelFields);
            resources.ApplyResources(this.panel1, "panel1");
            this.panel1.Name = "panel1";
            // 
            // tableLayoutPanelFields
            // 
            resources.ApplyResources(this.tableLayoutPanelFields, "tableLayoutPanelFields");
            this.tableLayoutPanelFields.Controls.Add(this.labelImage, 0, 3);
            this.tableLayoutPanelFields.Controls.Add(this.textIOLayout, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelName, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIOPackageSize, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelPackageSize, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textIOName, 1, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelText, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxImage, 1, 3);
            this.tableLayoutPanelFields.Controls.Add(this.buttonRequestLabel, 1, 9);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // labelImage
            // 
            resources.ApplyResources(this.labelImage, "labelImage");
            this.labelImage.Name = "labelImage";
            // 
            // textIOLayout
            // 
            this.textIOLayout.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOLayout.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOLayout, 3);
            resources.ApplyResources(this.textIOLayout, "textIOLayout");
            this.textIOLayout.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOLayout.HelpText = "";
            this.textIOLayout.InvalidInput = false;
            this.textIOLayout.IsMandatoryField = false;
            this.textIOLayout.MaxLength = 32767;
            this.textIOLayout.Multiline = false;
            this.textIOLayout.Name = "textIOLayout";
            this.textIOLayout.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOLayout.PasswordChar = '\0';
            this.textIOLayout.ReadOnly = true;
            this.textIOLayout.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOLayout.Value = "";
            // 
            // labelName
            // 
            resources.ApplyResources(this.labelName, "labelName");
            this.labelName.Name = "labelName";
            // 
            // textIOPackageSize
            // 
            this.textIOPackageSize.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOPackageSize.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOPackageSize, 3);
            resources.ApplyResources(this.textIOPackageSize, "textIOPackageSize");
            this.textIOPackageSize.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOPackageSize.HelpText = "";
            this.textIOPackageSize.InvalidInput = false;
            this.textIOPackageSize.IsMandatoryField = false;
            this.textIOPackageSize.MaxLength = 32767;
            this.textIOPackageSize.Multiline = false;
            this.textIOPackageSize.Name = "textIOPackageSize";
            this.textIOPackageSize.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOPackageSize.PasswordChar = '\0';
            this.textIOPackageSize.ReadOnly = true;
            this.textIOPackageSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOPackageSize.Value = "";
            // 
            // labelPackageSize
            // 
            resources.ApplyResources(this.labelPackageSize, "labelPackageSize");
            this.labelPackageSize.Name = "labelPackageSize";
            // 
            // textIOName
            // 
            this.textIOName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOName, 4);
            resources.ApplyResources(this.textIOName, "textIOName");
            this.textIOName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOName.HelpText = "";
            this.textIOName.InvalidInput = false;
            this.textIOName.IsMandatoryField = false;
            this.textIOName.MaxLength = 32767;
            this.textIOName.Multiline = false;
            this.textIOName.Name = "textIOName";
            this.textIOName.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOName.PasswordChar = '\0';
            this.textIOName.ReadOnly = true;
            this.textIOName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOName.Value = "";
            // 
            // labelText
            // 
            resources.ApplyResources(this.labelText, "labelText");
            this.labelText.Name = "labelText";
            // 
            // pictureBoxImage
            // 
            this.pictureBoxImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxImage, 3);
            this.pictureBoxImage.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxImage, "pictureBoxImage");
            this.pictureBoxImage.Name = "pictureBoxImage";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxImage, 6);
            this.pictureBoxImage.TabStop = false;
            // 
            // buttonRequestLabel
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.buttonRequestLabel, 3);
            resources.ApplyResources(this.buttonRequestLabel, "buttonRequestLabel");
            this.buttonRequestLabel.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.CartSolid_16x16;
            this.buttonRequestLabel.Name = "buttonRequestLabel";
            this.buttonRequestLabel.UseVisualStyleBackColor = true;
            this.buttonRequestLabel.Click += new System.EventHandler(this.buttonRequestLabel_Click);
            // 
            // FormLabel
            // 
            this.AcceptButton = this.buttonCancel;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "FormLabel";
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxImage)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private System.Windows.Forms.Label labelImage;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOLayout;
        private System.Windows.Forms.Label labelName;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOPackageSize;
        private System.Windows.Forms.Label labelPackageSize;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOName;
        private System.Windows.Forms.Label labelText;
        private System.Windows.Forms.PictureBox pictureBoxImage;
        private System.Windows.Forms.Button buttonRequestLabel;
    }
}
