namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
    partial class FormSetPackageMarking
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormSetPackageMarking));
            this.TableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.RadioButtonDinA4Portrait = new System.Windows.Forms.RadioButton();
            this.RadioButtonDinA4Landscape = new System.Windows.Forms.RadioButton();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.ButtonOk = new System.Windows.Forms.Button();
            this.ButtonCancel = new System.Windows.Forms.Button();
            this.RadioButtonDinA5Portrait = new System.Windows.Forms.RadioButton();
            this.RadioButtonDinA5Landscape = new System.Windows.Forms.RadioButton();
            this.CheckBoxApplyForNextTime = new System.Windows.Forms.CheckBox();
            this.TableLayoutPanelMain.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.SuspendLayout();
            // 
            // TableLayoutPanelMain
            // 
            resources.ApplyResources(this.TableLayoutPanelMain, "TableLayoutPanelMain");
            this.TableLayoutPanelMain.Controls.Add(this.RadioButtonDinA4Portrait, 0, 3);
            this.TableLayoutPanelMain.Controls.Add(this.RadioButtonDinA4Landscape, 0, 2);
            this.TableLayoutPanelMain.Controls.Add(this.panelOkCancel, 0, 7);
            this.TableLayoutPanelMain.Controls.Add(this.RadioButtonDinA5Portrait, 0, 1);
            this.TableLayoutPanelMain.Controls.Add(this.RadioButtonDinA5Landscape, 0, 0);
            this.TableLayoutPanelMain.Controls.Add(this.CheckBoxApplyForNextTime, 0, 5);
            this.TableLayoutPanelMain.Name = "TableLayoutPanelMain";
            // 
            // RadioButtonDinA4Portrait
            // 
            resources.ApplyResources(this.RadioButtonDinA4Portrait, "RadioButtonDinA4Portrait");
            this.RadioButtonDinA4Portrait.Name = "RadioButtonDinA4Portrait";
            this.RadioButtonDinA4Portrait.UseVisualStyleBackColor = true;
            this.RadioButtonDinA4Portrait.CheckedChanged += new System.EventHandler(this.RadioButtonDinA4Portrait_CheckedChanged);
            // 
            // RadioButtonDinA4Landscape
            // 
            resources.ApplyResources(this.RadioButtonDinA4Landscape, "RadioButtonDinA4Landscape");
            this.RadioButtonDinA4Landscape.Name = "RadioButtonDinA4Landscape";
            this.RadioButtonDinA4Landscape.UseVisualStyleBackColor = true;
            this.RadioButtonDinA4Landscape.CheckedChanged += new System.EventHandler(this.RadioButtonDinA4Landscape_CheckedChanged);
            // 
            // panelOkCancel
            // 
            this.panelOkCancel.Controls.Add(this.ButtonOk);
            this.panelOkCancel.Controls.Add(this.ButtonCancel);
            resources.ApplyResources(this.panelOkCancel, "panelOkCancel");
            this.panelOkCancel.Name = "panelOkCancel";
            // 
            // ButtonOk
            // 
            this.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            resources.ApplyResources(this.ButtonOk, "ButtonOk");
            this.ButtonOk.Name = "ButtonOk";
            this.ButtonOk.UseVisualStyleBackColor = true;
            this.ButtonOk.Click += new System.EventHandler(this.ButtonOk_Click);
            // 
            // ButtonCancel
            // 
            this.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.ButtonCancel, "ButtonCancel");
            this.ButtonCancel.Name = "ButtonCancel";
            this.ButtonCancel.UseVisualStyleBackColor = true;
            // 
            // RadioButtonDinA5Portrait
            // 
            resources.ApplyResources(this.RadioButtonDinA5Portrait, "RadioButtonDinA5Portrait");
            this.RadioButtonDinA5Portrait.Name = "RadioButtonDinA5Portrait";
            this.RadioButtonDinA5Portrait.UseVisualStyleBackColor = true;
            this.RadioButtonDinA5Portrait.CheckedChanged += new System.EventHandler(this.RadioButtonDinA5Portrait_CheckedChanged);
            // 
            // RadioButtonDinA5Landscape
            // 
            resources.ApplyResources(this.RadioButtonDinA5Landscape, "RadioButtonDinA5Landscape");
            this.RadioButtonDinA5Landscape.Name = "RadioButtonDinA5Landscape";
            this.RadioButtonDinA5Landscape.UseVisualStyleBackColor = true;
            this.RadioButtonDinA5Landscape.Click += new System.EventHandler(this.RadioButtonDinA5Landscape_Click);
            // 
            // CheckBoxApplyForNextTime
            // 
            resources.ApplyResources(this.CheckBoxApplyForNextTime, "CheckBoxApplyForNextTime");
            this.CheckBoxApplyForNextTime.Name = "CheckBoxApplyForNextTime";
            this.CheckBoxApplyForNextTime.UseVisualStyleBackColor = true;
            // 
            // FormSetPackageMarking
            // 
            this.AcceptButton = this.ButtonOk;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.ButtonCancel;
            this.Controls.Add(this.TableLayoutPanelMain);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormSetPackageMarking";
            this.Load += new System.EventHandler(this.FormSetPackageMarking_Load);
            this.TableLayoutPanelMain.ResumeLayout(false);
            this.TableLayoutPanelMain.PerformLayout();
            this.panelOkCancel.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.TableLayoutPanel TableLayoutPanelMain;
        private System.Windows.Forms.RadioButton RadioButtonDinA5Portrait;
        private System.Windows.Forms.RadioButton RadioButtonDinA5Landscape;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button ButtonOk;
        private System.Windows.Forms.Button ButtonCancel;
        private System.Windows.Forms.CheckBox CheckBoxApplyForNextTime;
        private System.Windows.Forms.RadioButton RadioButtonDinA4Portrait;
        private System.Windows.Forms.RadioButton RadioButtonDinA4Landscape;
    }
}
