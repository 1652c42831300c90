namespace TELTATRA.PELSALIA.OBDALIO.View.Common.View
{
    partial class FormGlossaryItem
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormGlossaryItem));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.textIOTerm = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textBoxDefinition = new System.Windows.Forms.TextBox();
            this.labelDefiniton = new System.Windows.Forms.Label();
            this.labelInnerPackingCountAndType = new System.Windows.Forms.Label();
            this.tableLayoutPanelMain.SuspendLayout();
            this.SuspendLayout();
            // 
            // tableLayoutPanelMain
            // 
            resources.ApplyResources(this.tableLayoutPanelMain, "tableLayoutPanelMain");
            this.tableLayoutPanelMain.Controls.Add(this.textIOTerm, 1, 0);
            this.tableLayoutPanelMain.Controls.Add(this.textBoxDefinition, 1, 1);
            this.tableLayoutPanelMain.Controls.Add(this.labelDefiniton, 0, 1);
            this.tableLayoutPanelMain.Controls.Add(this.labelInnerPackingCountAndType, 0, 0);
            this.tableLayoutPanelMain.Name = "tableLayoutPanelMain";
            // 
            // textIOTerm
            // 
            this.textIOTerm.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOTerm.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOTerm, "textIOTerm");
            this.textIOTerm.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOTerm.HelpText = "";
            this.textIOTerm.InvalidInput = false;
            this.textIOTerm.IsMandatoryField = false;
            this.textIOTerm.MaxLength = 32767;
            this.textIOTerm.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOTerm.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOTerm.Multiline = false;
            this.textIOTerm.Name = "textIOTerm";
            this.textIOTerm.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOTerm.PasswordChar = '\0';
            this.textIOTerm.ReadOnly = true;
            this.textIOTerm.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOTerm.Value = "";
            // 
            // textBoxDefinition
            // 
            this.textBoxDefinition.BackColor = System.Drawing.Color.LightGray;
            resources.ApplyResources(this.textBoxDefinition, "textBoxDefinition");
            this.textBoxDefinition.Name = "textBoxDefinition";
            this.textBoxDefinition.ReadOnly = true;
            // 
            // labelDefiniton
            // 
            resources.ApplyResources(this.labelDefiniton, "labelDefiniton");
            this.labelDefiniton.Name = "labelDefiniton";
            // 
            // labelInnerPackingCountAndType
            // 
            resources.ApplyResources(this.labelInnerPackingCountAndType, "labelInnerPackingCountAndType");
            this.labelInnerPackingCountAndType.Name = "labelInnerPackingCountAndType";
            // 
            // FormGlossaryItem
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.Name = "FormGlossaryItem";
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.tableLayoutPanelMain.PerformLayout();
            this.ResumeLayout(false);
        }

        #endregion

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Label labelDefiniton;
        private System.Windows.Forms.Label labelInnerPackingCountAndType;
        private System.Windows.Forms.TextBox textBoxDefinition;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOTerm;
    }
}
