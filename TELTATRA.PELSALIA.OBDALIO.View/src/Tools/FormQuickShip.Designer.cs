namespace TELTATRA.PELSALIA.OBDALIO.View.Tools
{
    partial class FormQuickShip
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormQuickShip));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonPrint = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.checkBoxIsShippingDateUnknown = new System.Windows.Forms.CheckBox();
            this.buttonRemoveArticleItem = new System.Windows.Forms.Button();
            this.buttonEditArticleItem = new System.Windows.Forms.Button();
            this.buttonAddArticleItem = new System.Windows.Forms.Button();
            this.labelShippingDate = new System.Windows.Forms.Label();
            this.buttonConsigneeIsShipper = new System.Windows.Forms.Button();
            this.labelArticleItem = new System.Windows.Forms.Label();
            this.labelTitleMinimumRequirements = new System.Windows.Forms.Label();
            this.textBoxConsigneeText = new System.Windows.Forms.TextBox();
            this.buttonSelectConsigneeAdress = new System.Windows.Forms.Button();
            this.labelShipperText = new System.Windows.Forms.Label();
            this.textBoxShipperText = new System.Windows.Forms.TextBox();
            this.buttonSelectShipperAdress = new System.Windows.Forms.Button();
            this.dataGridViewArticleItems = new System.Windows.Forms.DataGridView();
            this.ARTICLE_NAME = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Anzahl = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.dateTimePickerShippingDate = new System.Windows.Forms.DateTimePicker();
            this.MenuStripMain = new System.Windows.Forms.MenuStrip();
            this.ToolStripMenuItemFile = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemNew = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemOpen = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.ToolStripMenuItemSave = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemSaveAs = new System.Windows.Forms.ToolStripMenuItem();
            this.SaveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.OpenFileDialog = new System.Windows.Forms.OpenFileDialog();
            this.labelConsigneeText = new System.Windows.Forms.Label();
            this.tableLayoutPanelMain.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.panelFields.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridViewArticleItems)).BeginInit();
            this.MenuStripMain.SuspendLayout();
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
            this.panelOkCancel.Controls.Add(this.buttonPrint);
            this.panelOkCancel.Controls.Add(this.buttonCancel);
            resources.ApplyResources(this.panelOkCancel, "panelOkCancel");
            this.panelOkCancel.Name = "panelOkCancel";
            // 
            // buttonPrint
            // 
            this.buttonPrint.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.buttonPrint, "buttonPrint");
            this.buttonPrint.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Printer_18x18;
            this.buttonPrint.Name = "buttonPrint";
            this.buttonPrint.UseVisualStyleBackColor = true;
            this.buttonPrint.Click += new System.EventHandler(this.buttonOk_Click);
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
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsShippingDateUnknown, 3, 1);
            this.tableLayoutPanelFields.Controls.Add(this.buttonRemoveArticleItem, 12, 7);
            this.tableLayoutPanelFields.Controls.Add(this.buttonEditArticleItem, 12, 6);
            this.tableLayoutPanelFields.Controls.Add(this.buttonAddArticleItem, 12, 5);
            this.tableLayoutPanelFields.Controls.Add(this.labelShippingDate, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.buttonConsigneeIsShipper, 5, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelArticleItem, 0, 5);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleMinimumRequirements, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelConsigneeText, 7, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textBoxConsigneeText, 8, 2);
            this.tableLayoutPanelFields.Controls.Add(this.buttonSelectConsigneeAdress, 12, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelShipperText, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textBoxShipperText, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.buttonSelectShipperAdress, 5, 2);
            this.tableLayoutPanelFields.Controls.Add(this.dataGridViewArticleItems, 1, 5);
            this.tableLayoutPanelFields.Controls.Add(this.dateTimePickerShippingDate, 1, 1);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // checkBoxIsShippingDateUnknown
            // 
            resources.ApplyResources(this.checkBoxIsShippingDateUnknown, "checkBoxIsShippingDateUnknown");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIsShippingDateUnknown, 4);
            this.checkBoxIsShippingDateUnknown.Name = "checkBoxIsShippingDateUnknown";
            this.checkBoxIsShippingDateUnknown.UseVisualStyleBackColor = true;
            this.checkBoxIsShippingDateUnknown.CheckedChanged += new System.EventHandler(this.checkBoxIsShippingDateUnknown_CheckedChanged);
            // 
            // buttonRemoveArticleItem
            // 
            resources.ApplyResources(this.buttonRemoveArticleItem, "buttonRemoveArticleItem");
            this.buttonRemoveArticleItem.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Minus_18x18;
            this.buttonRemoveArticleItem.Name = "buttonRemoveArticleItem";
            this.buttonRemoveArticleItem.UseVisualStyleBackColor = true;
            this.buttonRemoveArticleItem.Click += new System.EventHandler(this.buttonRemoveArticleItem_Click);
            // 
            // buttonEditArticleItem
            // 
            resources.ApplyResources(this.buttonEditArticleItem, "buttonEditArticleItem");
            this.buttonEditArticleItem.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
            this.buttonEditArticleItem.Name = "buttonEditArticleItem";
            this.buttonEditArticleItem.UseVisualStyleBackColor = true;
            this.buttonEditArticleItem.Click += new System.EventHandler(this.buttonEditArticleItem_Click);
            // 
            // buttonAddArticleItem
            // 
            resources.ApplyResources(this.buttonAddArticleItem, "buttonAddArticleItem");
            this.buttonAddArticleItem.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Plus_18x18;
            this.buttonAddArticleItem.Name = "buttonAddArticleItem";
            this.buttonAddArticleItem.UseVisualStyleBackColor = true;
            this.buttonAddArticleItem.Click += new System.EventHandler(this.buttonAddArticleItem_Click);
            // 
            // labelShippingDate
            // 
            resources.ApplyResources(this.labelShippingDate, "labelShippingDate");
            this.labelShippingDate.Name = "labelShippingDate";
            // 
            // buttonConsigneeIsShipper
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.buttonConsigneeIsShipper, 3);
            resources.ApplyResources(this.buttonConsigneeIsShipper, "buttonConsigneeIsShipper");
            this.buttonConsigneeIsShipper.Name = "buttonConsigneeIsShipper";
            this.buttonConsigneeIsShipper.UseVisualStyleBackColor = true;
            this.buttonConsigneeIsShipper.Click += new System.EventHandler(this.buttonConsigneeIsShipper_Click);
            // 
            // labelArticleItem
            // 
            resources.ApplyResources(this.labelArticleItem, "labelArticleItem");
            this.labelArticleItem.Name = "labelArticleItem";
            // 
            // labelTitleMinimumRequirements
            // 
            resources.ApplyResources(this.labelTitleMinimumRequirements, "labelTitleMinimumRequirements");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleMinimumRequirements, 13);
            this.labelTitleMinimumRequirements.Name = "labelTitleMinimumRequirements";
            // 
            // textBoxConsigneeText
            // 
            this.textBoxConsigneeText.BackColor = System.Drawing.SystemColors.Window;
            this.tableLayoutPanelFields.SetColumnSpan(this.textBoxConsigneeText, 4);
            resources.ApplyResources(this.textBoxConsigneeText, "textBoxConsigneeText");
            this.textBoxConsigneeText.Name = "textBoxConsigneeText";
            this.tableLayoutPanelFields.SetRowSpan(this.textBoxConsigneeText, 3);
            // 
            // buttonSelectConsigneeAdress
            // 
            resources.ApplyResources(this.buttonSelectConsigneeAdress, "buttonSelectConsigneeAdress");
            this.buttonSelectConsigneeAdress.Name = "buttonSelectConsigneeAdress";
            this.buttonSelectConsigneeAdress.UseVisualStyleBackColor = true;
            this.buttonSelectConsigneeAdress.Click += new System.EventHandler(this.buttonSelectConsigneeAdress_Click);
            // 
            // labelShipperText
            // 
            resources.ApplyResources(this.labelShipperText, "labelShipperText");
            this.labelShipperText.Name = "labelShipperText";
            // 
            // textBoxShipperText
            // 
            this.textBoxShipperText.BackColor = System.Drawing.SystemColors.Window;
            this.tableLayoutPanelFields.SetColumnSpan(this.textBoxShipperText, 4);
            resources.ApplyResources(this.textBoxShipperText, "textBoxShipperText");
            this.textBoxShipperText.Name = "textBoxShipperText";
            this.tableLayoutPanelFields.SetRowSpan(this.textBoxShipperText, 3);
            // 
            // buttonSelectShipperAdress
            // 
            resources.ApplyResources(this.buttonSelectShipperAdress, "buttonSelectShipperAdress");
            this.buttonSelectShipperAdress.Name = "buttonSelectShipperAdress";
            this.buttonSelectShipperAdress.UseVisualStyleBackColor = true;
            this.buttonSelectShipperAdress.Click += new System.EventHandler(this.buttonShipperAdress_Click);
            // 
            // dataGridViewArticleItems
            // 
            this.dataGridViewArticleItems.AllowUserToAddRows = false;
            this.dataGridViewArticleItems.AllowUserToDeleteRows = false;
            this.dataGridViewArticleItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dataGridViewArticleItems.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.ARTICLE_NAME,
            this.Anzahl});
            this.tableLayoutPanelFields.SetColumnSpan(this.dataGridViewArticleItems, 11);
            resources.ApplyResources(this.dataGridViewArticleItems, "dataGridViewArticleItems");
            this.dataGridViewArticleItems.MultiSelect = false;
            this.dataGridViewArticleItems.Name = "dataGridViewArticleItems";
            this.tableLayoutPanelFields.SetRowSpan(this.dataGridViewArticleItems, 4);
            this.dataGridViewArticleItems.CellContentDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dataGridViewArticleItems_CellContentDoubleClick);
            this.dataGridViewArticleItems.CellValueChanged += new System.Windows.Forms.DataGridViewCellEventHandler(this.dataGridViewArticleItems_CellValueChanged);
            // 
            // ARTICLE_NAME
            // 
            this.ARTICLE_NAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            resources.ApplyResources(this.ARTICLE_NAME, "ARTICLE_NAME");
            this.ARTICLE_NAME.Name = "ARTICLE_NAME";
            this.ARTICLE_NAME.ReadOnly = true;
            // 
            // Anzahl
            // 
            resources.ApplyResources(this.Anzahl, "Anzahl");
            this.Anzahl.Name = "Anzahl";
            // 
            // dateTimePickerShippingDate
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.dateTimePickerShippingDate, 2);
            resources.ApplyResources(this.dateTimePickerShippingDate, "dateTimePickerShippingDate");
            this.dateTimePickerShippingDate.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dateTimePickerShippingDate.Name = "dateTimePickerShippingDate";
            // 
            // MenuStripMain
            // 
            this.MenuStripMain.ImageScalingSize = new System.Drawing.Size(36, 36);
            this.MenuStripMain.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ToolStripMenuItemFile});
            resources.ApplyResources(this.MenuStripMain, "MenuStripMain");
            this.MenuStripMain.Name = "MenuStripMain";
            // 
            // ToolStripMenuItemFile
            // 
            this.ToolStripMenuItemFile.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ToolStripMenuItemNew,
            this.ToolStripMenuItemOpen,
            this.toolStripSeparator1,
            this.ToolStripMenuItemSave,
            this.ToolStripMenuItemSaveAs});
            this.ToolStripMenuItemFile.Name = "ToolStripMenuItemFile";
            resources.ApplyResources(this.ToolStripMenuItemFile, "ToolStripMenuItemFile");
            // 
            // ToolStripMenuItemNew
            // 
            this.ToolStripMenuItemNew.Name = "ToolStripMenuItemNew";
            resources.ApplyResources(this.ToolStripMenuItemNew, "ToolStripMenuItemNew");
            this.ToolStripMenuItemNew.Click += new System.EventHandler(this.ToolStripMenuItemNewAndSaveAs_Click);
            // 
            // ToolStripMenuItemOpen
            // 
            this.ToolStripMenuItemOpen.Name = "ToolStripMenuItemOpen";
            resources.ApplyResources(this.ToolStripMenuItemOpen, "ToolStripMenuItemOpen");
            this.ToolStripMenuItemOpen.Click += new System.EventHandler(this.ToolStripMenuItemOpen_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            resources.ApplyResources(this.toolStripSeparator1, "toolStripSeparator1");
            // 
            // ToolStripMenuItemSave
            // 
            this.ToolStripMenuItemSave.Name = "ToolStripMenuItemSave";
            resources.ApplyResources(this.ToolStripMenuItemSave, "ToolStripMenuItemSave");
            this.ToolStripMenuItemSave.Click += new System.EventHandler(this.ToolStripMenuItemSave_Click);
            // 
            // ToolStripMenuItemSaveAs
            // 
            this.ToolStripMenuItemSaveAs.Name = "ToolStripMenuItemSaveAs";
            resources.ApplyResources(this.ToolStripMenuItemSaveAs, "ToolStripMenuItemSaveAs");
            this.ToolStripMenuItemSaveAs.Click += new System.EventHandler(this.ToolStripMenuItemNewAndSaveAs_Click);
            // 
            // SaveFileDialog
            // 
            resources.ApplyResources(this.SaveFileDialog, "SaveFileDialog");
            this.SaveFileDialog.RestoreDirectory = true;
            // 
            // OpenFileDialog
            // 
            this.OpenFileDialog.RestoreDirectory = true;
            // 
            // labelConsigneeText
            // 
            resources.ApplyResources(this.labelConsigneeText, "labelConsigneeText");
            this.labelConsigneeText.Name = "labelConsigneeText";
            // 
            // FormQuickShip
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Controls.Add(this.MenuStripMain);
            this.MainMenuStrip = this.MenuStripMain;
            this.Name = "FormQuickShip";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormQuickShip_FormClosing);
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridViewArticleItems)).EndInit();
            this.MenuStripMain.ResumeLayout(false);
            this.MenuStripMain.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonPrint;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.Panel panelFields;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private System.Windows.Forms.Button buttonSelectShipperAdress;
        private System.Windows.Forms.TextBox textBoxShipperText;
        private System.Windows.Forms.Label labelShipperText;
        private System.Windows.Forms.TextBox textBoxConsigneeText;
        private System.Windows.Forms.Button buttonSelectConsigneeAdress;
        private System.Windows.Forms.Label labelTitleMinimumRequirements;
        private System.Windows.Forms.DataGridView dataGridViewArticleItems;
        private System.Windows.Forms.DataGridViewTextBoxColumn ARTICLE_NAME;
        private System.Windows.Forms.DataGridViewTextBoxColumn Anzahl;
        private System.Windows.Forms.Label labelArticleItem;
        private System.Windows.Forms.Button buttonConsigneeIsShipper;
        private System.Windows.Forms.Label labelShippingDate;
        private System.Windows.Forms.DateTimePicker dateTimePickerShippingDate;
        private System.Windows.Forms.Button buttonAddArticleItem;
        private System.Windows.Forms.Button buttonRemoveArticleItem;
        private System.Windows.Forms.Button buttonEditArticleItem;
        private System.Windows.Forms.MenuStrip MenuStripMain;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemFile;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemNew;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemOpen;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemSaveAs;
        private System.Windows.Forms.SaveFileDialog SaveFileDialog;
        private System.Windows.Forms.OpenFileDialog OpenFileDialog;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemSave;
        private System.Windows.Forms.CheckBox checkBoxIsShippingDateUnknown;
        private System.Windows.Forms.Label labelConsigneeText;
    }
}
