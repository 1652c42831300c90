namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
	partial class FormSetCarrier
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
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormSetCarrier));
			this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
			this.radioButtonAir = new System.Windows.Forms.RadioButton();
			this.radioButtonSea = new System.Windows.Forms.RadioButton();
			this.panelOkCancel = new System.Windows.Forms.Panel();
			this.buttonOk = new System.Windows.Forms.Button();
			this.buttonCancel = new System.Windows.Forms.Button();
			this.radioButtonRail = new System.Windows.Forms.RadioButton();
			this.radioButtonRoad = new System.Windows.Forms.RadioButton();
			this.checkBoxApplyForNextTime = new System.Windows.Forms.CheckBox();
			this.tableLayoutPanelMain.SuspendLayout();
			this.panelOkCancel.SuspendLayout();
			this.SuspendLayout();
			// 
			// tableLayoutPanelMain
			// 
			resources.ApplyResources(this.tableLayoutPanelMain, "tableLayoutPanelMain");
			this.tableLayoutPanelMain.Controls.Add(this.radioButtonAir, 0, 3);
			this.tableLayoutPanelMain.Controls.Add(this.radioButtonSea, 0, 2);
			this.tableLayoutPanelMain.Controls.Add(this.panelOkCancel, 0, 7);
			this.tableLayoutPanelMain.Controls.Add(this.radioButtonRail, 0, 1);
			this.tableLayoutPanelMain.Controls.Add(this.radioButtonRoad, 0, 0);
			this.tableLayoutPanelMain.Controls.Add(this.checkBoxApplyForNextTime, 0, 5);
			this.tableLayoutPanelMain.Name = "tableLayoutPanelMain";
			// 
			// radioButtonAir
			// 
			resources.ApplyResources(this.radioButtonAir, "radioButtonAir");
			this.radioButtonAir.Name = "radioButtonAir";
			this.radioButtonAir.UseVisualStyleBackColor = true;
			// 
			// radioButtonSea
			// 
			resources.ApplyResources(this.radioButtonSea, "radioButtonSea");
			this.radioButtonSea.Name = "radioButtonSea";
			this.radioButtonSea.UseVisualStyleBackColor = true;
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
			this.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
			resources.ApplyResources(this.buttonOk, "buttonOk");
			this.buttonOk.Name = "buttonOk";
			this.buttonOk.UseVisualStyleBackColor = true;
			this.buttonOk.Click += new System.EventHandler(this.buttonOk_Click);
			// 
			// buttonCancel
			// 
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			resources.ApplyResources(this.buttonCancel, "buttonCancel");
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.UseVisualStyleBackColor = true;
			// 
			// radioButtonRail
			// 
			resources.ApplyResources(this.radioButtonRail, "radioButtonRail");
			this.radioButtonRail.Name = "radioButtonRail";
			this.radioButtonRail.UseVisualStyleBackColor = true;
			// 
			// radioButtonRoad
			// 
			resources.ApplyResources(this.radioButtonRoad, "radioButtonRoad");
			this.radioButtonRoad.Name = "radioButtonRoad";
			this.radioButtonRoad.UseVisualStyleBackColor = true;
			// 
			// checkBoxApplyForNextTime
			// 
			resources.ApplyResources(this.checkBoxApplyForNextTime, "checkBoxApplyForNextTime");
			this.checkBoxApplyForNextTime.Name = "checkBoxApplyForNextTime";
			this.checkBoxApplyForNextTime.UseVisualStyleBackColor = true;
			// 
			// FormSetCarrier
			// 
			this.AcceptButton = this.buttonOk;
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.buttonCancel;
			this.Controls.Add(this.tableLayoutPanelMain);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FormSetCarrier";
			this.Load += new System.EventHandler(this.FormAddPackingListItemSelection_Load);
			this.tableLayoutPanelMain.ResumeLayout(false);
			this.tableLayoutPanelMain.PerformLayout();
			this.panelOkCancel.ResumeLayout(false);
			this.ResumeLayout(false);
		}

		private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
		private System.Windows.Forms.RadioButton radioButtonRail;
		private System.Windows.Forms.RadioButton radioButtonRoad;
		private System.Windows.Forms.Panel panelOkCancel;
		private System.Windows.Forms.Button buttonOk;
		private System.Windows.Forms.Button buttonCancel;
		private System.Windows.Forms.CheckBox checkBoxApplyForNextTime;
		private System.Windows.Forms.RadioButton radioButtonAir;
		private System.Windows.Forms.RadioButton radioButtonSea;
	}
}
