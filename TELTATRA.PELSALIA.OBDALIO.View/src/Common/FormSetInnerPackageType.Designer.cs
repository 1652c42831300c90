namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
    partial class FormSetInnerPackageType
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormSetInnerPackageType));
            this.TableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.checkBoxDoNotShowAgain = new System.Windows.Forms.CheckBox();
            this.checkBoxApplyForNextTime = new System.Windows.Forms.CheckBox();
            this.label1 = new System.Windows.Forms.Label();
            this.ButtonFromArticleData = new System.Windows.Forms.Button();
            this.labelTitleFromClientData = new System.Windows.Forms.Label();
            this.ButtonFromDangerousGoodList = new System.Windows.Forms.Button();
            this.TableLayoutPanelMain.SuspendLayout();
            this.SuspendLayout();
            // 
            // TableLayoutPanelMain
            // 
            resources.ApplyResources(this.TableLayoutPanelMain, "TableLayoutPanelMain");
            this.TableLayoutPanelMain.Controls.Add(this.checkBoxDoNotShowAgain, 0, 6);
            this.TableLayoutPanelMain.Controls.Add(this.checkBoxApplyForNextTime, 0, 5);
            this.TableLayoutPanelMain.Controls.Add(this.label1, 0, 2);
            this.TableLayoutPanelMain.Controls.Add(this.ButtonFromArticleData, 0, 1);
            this.TableLayoutPanelMain.Controls.Add(this.labelTitleFromClientData, 0, 0);
            this.TableLayoutPanelMain.Controls.Add(this.ButtonFromDangerousGoodList, 0, 3);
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
            // ButtonFromArticleData
            // 
            resources.ApplyResources(this.ButtonFromArticleData, "ButtonFromArticleData");
            this.ButtonFromArticleData.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Plus_18x18;
            this.ButtonFromArticleData.Name = "ButtonFromArticleData";
            this.ButtonFromArticleData.UseVisualStyleBackColor = true;
            this.ButtonFromArticleData.Click += new System.EventHandler(this.ButtonFromArticleData_Click);
            // 
            // labelTitleFromClientData
            // 
            resources.ApplyResources(this.labelTitleFromClientData, "labelTitleFromClientData");
            this.labelTitleFromClientData.Name = "labelTitleFromClientData";
            // 
            // ButtonFromDangerousGoodList
            // 
            resources.ApplyResources(this.ButtonFromDangerousGoodList, "ButtonFromDangerousGoodList");
            this.ButtonFromDangerousGoodList.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Plus_18x18;
            this.ButtonFromDangerousGoodList.Name = "ButtonFromDangerousGoodList";
            this.ButtonFromDangerousGoodList.UseVisualStyleBackColor = true;
            this.ButtonFromDangerousGoodList.Click += new System.EventHandler(this.ButtonFromDangerousGoodList_Click);
            // 
            // FormSetInnerPackageType
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.TableLayoutPanelMain);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormSetInnerPackageType";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormSetInnerPackageType_FormClosing);
            this.Shown += new System.EventHandler(this.FormSetInnerPackageType_Shown);
            this.TableLayoutPanelMain.ResumeLayout(false);
            this.TableLayoutPanelMain.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.TableLayoutPanel TableLayoutPanelMain;
        private System.Windows.Forms.Button ButtonFromDangerousGoodList;
        private System.Windows.Forms.Label labelTitleFromClientData;
        private System.Windows.Forms.Button ButtonFromArticleData;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.CheckBox checkBoxApplyForNextTime;
        private System.Windows.Forms.CheckBox checkBoxDoNotShowAgain;
    }
}
