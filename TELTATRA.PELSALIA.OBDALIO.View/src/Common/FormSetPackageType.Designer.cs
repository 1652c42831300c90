namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
    partial class FormSetPackageType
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormSetPackageType));
            this.TableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.checkBoxDoNotShowAgain = new System.Windows.Forms.CheckBox();
            this.checkBoxApplyForNextTime = new System.Windows.Forms.CheckBox();
            this.label1 = new System.Windows.Forms.Label();
            this.ButtonArticleDataPacking = new System.Windows.Forms.Button();
            this.labelTitleFromClientData = new System.Windows.Forms.Label();
            this.ButtonExceptedQuantityPacking = new System.Windows.Forms.Button();
            this.ButtonLimitedQuantityPacking = new System.Windows.Forms.Button();
            this.ButtonCompositePacking = new System.Windows.Forms.Button();
            this.ButtonSinglePacking = new System.Windows.Forms.Button();
            this.TableLayoutPanelMain.SuspendLayout();
            this.SuspendLayout();
            // 
            // TableLayoutPanelMain
            // 
            resources.ApplyResources(this.TableLayoutPanelMain, "TableLayoutPanelMain");
            this.TableLayoutPanelMain.Controls.Add(this.checkBoxDoNotShowAgain, 0, 10);
            this.TableLayoutPanelMain.Controls.Add(this.checkBoxApplyForNextTime, 0, 9);
            this.TableLayoutPanelMain.Controls.Add(this.label1, 0, 2);
            this.TableLayoutPanelMain.Controls.Add(this.ButtonArticleDataPacking, 0, 1);
            this.TableLayoutPanelMain.Controls.Add(this.labelTitleFromClientData, 0, 0);
            this.TableLayoutPanelMain.Controls.Add(this.ButtonExceptedQuantityPacking, 0, 3);
            this.TableLayoutPanelMain.Controls.Add(this.ButtonLimitedQuantityPacking, 0, 4);
            this.TableLayoutPanelMain.Controls.Add(this.ButtonCompositePacking, 0, 6);
            this.TableLayoutPanelMain.Controls.Add(this.ButtonSinglePacking, 0, 5);
            this.TableLayoutPanelMain.Name = "TableLayoutPanelMain";
            // 
            // checkBoxDoNotShowAgain
            // 
            resources.ApplyResources(this.checkBoxDoNotShowAgain, "checkBoxDoNotShowAgain");
            this.checkBoxDoNotShowAgain.Name = "checkBoxDoNotShowAgain";
            this.checkBoxDoNotShowAgain.UseVisualStyleBackColor = true;
            // 
            // checkBoxApplyForNextTime
            // 
            resources.ApplyResources(this.checkBoxApplyForNextTime, "checkBoxApplyForNextTime");
            this.checkBoxApplyForNextTime.Name = "checkBoxApplyForNextTime";
            this.checkBoxApplyForNextTime.UseVisualStyleBackColor = true;
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.Name = "label1";
            // 
            // ButtonArticleDataPacking
            // 
            resources.ApplyResources(this.ButtonArticleDataPacking, "ButtonArticleDataPacking");
            this.ButtonArticleDataPacking.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Plus_18x18;
            this.ButtonArticleDataPacking.Name = "ButtonArticleDataPacking";
            this.ButtonArticleDataPacking.UseVisualStyleBackColor = true;
            this.ButtonArticleDataPacking.Click += new System.EventHandler(this.ButtonArticleDataPacking_Click);
            // 
            // labelTitleFromClientData
            // 
            resources.ApplyResources(this.labelTitleFromClientData, "labelTitleFromClientData");
            this.labelTitleFromClientData.Name = "labelTitleFromClientData";
            // 
            // ButtonExceptedQuantityPacking
            // 
            resources.ApplyResources(this.ButtonExceptedQuantityPacking, "ButtonExceptedQuantityPacking");
            this.ButtonExceptedQuantityPacking.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.excepted_quantity_packaging_32px;
            this.ButtonExceptedQuantityPacking.Name = "ButtonExceptedQuantityPacking";
            this.ButtonExceptedQuantityPacking.UseVisualStyleBackColor = true;
            this.ButtonExceptedQuantityPacking.Click += new System.EventHandler(this.ButtonExceptedQuantityPacking_Click);
            // 
            // ButtonLimitedQuantityPacking
            // 
            resources.ApplyResources(this.ButtonLimitedQuantityPacking, "ButtonLimitedQuantityPacking");
            this.ButtonLimitedQuantityPacking.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.limited_quantity_packaging_32px;
            this.ButtonLimitedQuantityPacking.Name = "ButtonLimitedQuantityPacking";
            this.ButtonLimitedQuantityPacking.UseVisualStyleBackColor = true;
            this.ButtonLimitedQuantityPacking.Click += new System.EventHandler(this.ButtonLimitedQuantityPacking_Click);
            // 
            // ButtonCompositePacking
            // 
            resources.ApplyResources(this.ButtonCompositePacking, "ButtonCompositePacking");
            this.ButtonCompositePacking.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.composite_packaging_32px;
            this.ButtonCompositePacking.Name = "ButtonCompositePacking";
            this.ButtonCompositePacking.UseVisualStyleBackColor = true;
            this.ButtonCompositePacking.Click += new System.EventHandler(this.ButtonCompositePacking_Click);
            // 
            // ButtonSinglePacking
            // 
            resources.ApplyResources(this.ButtonSinglePacking, "ButtonSinglePacking");
            this.ButtonSinglePacking.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.single_packaging_32px;
            this.ButtonSinglePacking.Name = "ButtonSinglePacking";
            this.ButtonSinglePacking.UseVisualStyleBackColor = true;
            this.ButtonSinglePacking.Click += new System.EventHandler(this.ButtonSinglePacking_Click);
            // 
            // FormSetPackageType
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.TableLayoutPanelMain);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormSetPackageType";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormSetPackageType_FormClosing);
            this.Shown += new System.EventHandler(this.FormSetPackageType_Shown);
            this.TableLayoutPanelMain.ResumeLayout(false);
            this.TableLayoutPanelMain.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.TableLayoutPanel TableLayoutPanelMain;
        private System.Windows.Forms.Button ButtonSinglePacking;
        private System.Windows.Forms.Button ButtonCompositePacking;
        private System.Windows.Forms.Button ButtonLimitedQuantityPacking;
        private System.Windows.Forms.Button ButtonExceptedQuantityPacking;
        private System.Windows.Forms.Label labelTitleFromClientData;
        private System.Windows.Forms.Button ButtonArticleDataPacking;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.CheckBox checkBoxApplyForNextTime;
        private System.Windows.Forms.CheckBox checkBoxDoNotShowAgain;
    }
}
