namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
	partial class FormSetArticleItemType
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
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormSetArticleItemType));
			this.TableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
			this.ButtonAddressData = new System.Windows.Forms.Button();
			this.labelTitleFromClientData = new System.Windows.Forms.Label();
			this.ButtonMaterialData = new System.Windows.Forms.Button();
			this.TableLayoutPanelMain.SuspendLayout();
			this.SuspendLayout();
			// 
			// TableLayoutPanelMain
			// 
			resources.ApplyResources(this.TableLayoutPanelMain, "TableLayoutPanelMain");
			this.TableLayoutPanelMain.Controls.Add(this.ButtonAddressData, 0, 1);
			this.TableLayoutPanelMain.Controls.Add(this.labelTitleFromClientData, 0, 0);
			this.TableLayoutPanelMain.Controls.Add(this.ButtonMaterialData, 0, 2);
			this.TableLayoutPanelMain.Name = "TableLayoutPanelMain";
			// 
			// ButtonAddressData
			// 
			resources.ApplyResources(this.ButtonAddressData, "ButtonAddressData");
			this.ButtonAddressData.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.single_packaging_32px;
			this.ButtonAddressData.Name = "ButtonAddressData";
			this.ButtonAddressData.UseVisualStyleBackColor = true;
			this.ButtonAddressData.Click += new System.EventHandler(this.ButtonSinglePackaging_Click);
			// 
			// labelTitleFromClientData
			// 
			resources.ApplyResources(this.labelTitleFromClientData, "labelTitleFromClientData");
			this.labelTitleFromClientData.Name = "labelTitleFromClientData";
			// 
			// ButtonMaterialData
			// 
			resources.ApplyResources(this.ButtonMaterialData, "ButtonMaterialData");
			this.ButtonMaterialData.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.composite_packaging_32px;
			this.ButtonMaterialData.Name = "ButtonMaterialData";
			this.ButtonMaterialData.UseVisualStyleBackColor = true;
			this.ButtonMaterialData.Click += new System.EventHandler(this.ButtonCompositePackaging_Click);
			// 
			// FormSetArticleItemType
			// 
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.TableLayoutPanelMain);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FormSetArticleItemType";
			this.TableLayoutPanelMain.ResumeLayout(false);
			this.TableLayoutPanelMain.PerformLayout();
			this.ResumeLayout(false);
		}

		private System.Windows.Forms.TableLayoutPanel TableLayoutPanelMain;
		private System.Windows.Forms.Button ButtonMaterialData;
		private System.Windows.Forms.Label labelTitleFromClientData;
		private System.Windows.Forms.Button ButtonAddressData;
	}
}
