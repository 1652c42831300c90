namespace TELTATRA.PELSALIA.OBDALIO.View.Wizards
{
    partial class FormShippingPaperWizard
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
            this.wizardPages = new TELTATRA.PELSALIA.OBDALIO.View.Controls.WizardPages();
            this.tabPageGeneral = new System.Windows.Forms.TabPage();
            this.tableLayoutPanelGeneral = new System.Windows.Forms.TableLayoutPanel();
            this.labelName = new System.Windows.Forms.Label();
            this.textBoxName = new System.Windows.Forms.TextBox();
            this.labelDescription = new System.Windows.Forms.Label();
            this.textBoxDescription = new System.Windows.Forms.TextBox();
            this.labelLayout = new System.Windows.Forms.Label();
            this.comboBoxLayout = new System.Windows.Forms.ComboBox();
            this.labelShipper = new System.Windows.Forms.Label();
            this.textBoxShipper = new System.Windows.Forms.TextBox();
            this.labelConsignee = new System.Windows.Forms.Label();
            this.textBoxConsignee = new System.Windows.Forms.TextBox();
            this.labelShippingDate = new System.Windows.Forms.Label();
            this.dateTimePickerShippingDate = new System.Windows.Forms.DateTimePicker();
            this.checkBoxIsShippingDateUnknown = new System.Windows.Forms.CheckBox();
            this.labelReference = new System.Windows.Forms.Label();
            this.textBoxReference = new System.Windows.Forms.TextBox();
            this.pictureBoxPreview = new System.Windows.Forms.PictureBox();
            this.tabPagePackingList = new System.Windows.Forms.TabPage();
            this.listBoxPackingList = new System.Windows.Forms.ListBox();
            this.flowLayoutPanelPackingListButtons = new System.Windows.Forms.FlowLayoutPanel();
            this.buttonAddArticleItem = new System.Windows.Forms.Button();
            this.buttonAddDangerousGood = new System.Windows.Forms.Button();
            this.buttonEditPackingListItem = new System.Windows.Forms.Button();
            this.buttonRemovePackingListItem = new System.Windows.Forms.Button();
            this.tabPagePdf = new System.Windows.Forms.TabPage();
            this.buttonCreatePdf = new System.Windows.Forms.Button();
            this.labelPdfFileName = new System.Windows.Forms.Label();
            this.panelNavigation = new System.Windows.Forms.Panel();
            this.buttonBack = new System.Windows.Forms.Button();
            this.buttonNext = new System.Windows.Forms.Button();
            this.buttonClose = new System.Windows.Forms.Button();
            this.wizardPages.SuspendLayout();
            this.tabPageGeneral.SuspendLayout();
            this.tableLayoutPanelGeneral.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxPreview)).BeginInit();
            this.tabPagePackingList.SuspendLayout();
            this.flowLayoutPanelPackingListButtons.SuspendLayout();
            this.tabPagePdf.SuspendLayout();
            this.panelNavigation.SuspendLayout();
            this.SuspendLayout();
            // 
            // wizardPages
            // 
            this.wizardPages.Controls.Add(this.tabPageGeneral);
            this.wizardPages.Controls.Add(this.tabPagePackingList);
            this.wizardPages.Controls.Add(this.tabPagePdf);
            this.wizardPages.Dock = System.Windows.Forms.DockStyle.Fill;
            this.wizardPages.Name = "wizardPages";
            this.wizardPages.SelectedIndex = 0;
            this.wizardPages.TabIndex = 0;
            this.wizardPages.TabStop = false;
            // 
            // tabPageGeneral
            // 
            this.tabPageGeneral.Controls.Add(this.tableLayoutPanelGeneral);
            this.tabPageGeneral.Name = "tabPageGeneral";
            this.tabPageGeneral.Padding = new System.Windows.Forms.Padding(6);
            this.tabPageGeneral.Text = "Allgemeine Angaben";
            this.tabPageGeneral.UseVisualStyleBackColor = true;
            // 
            // tableLayoutPanelGeneral
            // 
            this.tableLayoutPanelGeneral.ColumnCount = 3;
            this.tableLayoutPanelGeneral.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130F));
            this.tableLayoutPanelGeneral.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanelGeneral.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 230F));
            this.tableLayoutPanelGeneral.Controls.Add(this.labelName, 0, 0);
            this.tableLayoutPanelGeneral.Controls.Add(this.textBoxName, 1, 0);
            this.tableLayoutPanelGeneral.Controls.Add(this.labelDescription, 0, 1);
            this.tableLayoutPanelGeneral.Controls.Add(this.textBoxDescription, 1, 1);
            this.tableLayoutPanelGeneral.Controls.Add(this.labelLayout, 0, 2);
            this.tableLayoutPanelGeneral.Controls.Add(this.comboBoxLayout, 1, 2);
            this.tableLayoutPanelGeneral.Controls.Add(this.labelShipper, 0, 3);
            this.tableLayoutPanelGeneral.Controls.Add(this.textBoxShipper, 1, 3);
            this.tableLayoutPanelGeneral.Controls.Add(this.labelConsignee, 0, 4);
            this.tableLayoutPanelGeneral.Controls.Add(this.textBoxConsignee, 1, 4);
            this.tableLayoutPanelGeneral.Controls.Add(this.labelShippingDate, 0, 5);
            this.tableLayoutPanelGeneral.Controls.Add(this.dateTimePickerShippingDate, 1, 5);
            this.tableLayoutPanelGeneral.Controls.Add(this.checkBoxIsShippingDateUnknown, 1, 6);
            this.tableLayoutPanelGeneral.Controls.Add(this.labelReference, 0, 7);
            this.tableLayoutPanelGeneral.Controls.Add(this.textBoxReference, 1, 7);
            this.tableLayoutPanelGeneral.Controls.Add(this.pictureBoxPreview, 2, 0);
            this.tableLayoutPanelGeneral.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanelGeneral.Name = "tableLayoutPanelGeneral";
            this.tableLayoutPanelGeneral.RowCount = 9;
            this.tableLayoutPanelGeneral.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelGeneral.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelGeneral.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelGeneral.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90F));
            this.tableLayoutPanelGeneral.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90F));
            this.tableLayoutPanelGeneral.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelGeneral.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelGeneral.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelGeneral.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanelGeneral.SetRowSpan(this.pictureBoxPreview, 9);
            this.tableLayoutPanelGeneral.TabIndex = 0;
            // 
            // labels of the general page
            // 
            this.labelName.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelName.Name = "labelName";
            this.labelName.Text = "Bezeichnung";
            this.labelName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.labelDescription.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelDescription.Name = "labelDescription";
            this.labelDescription.Text = "Beschreibung";
            this.labelDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.labelLayout.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelLayout.Name = "labelLayout";
            this.labelLayout.Text = "Layout";
            this.labelLayout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.labelShipper.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelShipper.Name = "labelShipper";
            this.labelShipper.Text = "Absender";
            this.labelConsignee.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelConsignee.Name = "labelConsignee";
            this.labelConsignee.Text = "Empfänger";
            this.labelShippingDate.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelShippingDate.Name = "labelShippingDate";
            this.labelShippingDate.Text = "Versanddatum";
            this.labelShippingDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.labelReference.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelReference.Name = "labelReference";
            this.labelReference.Text = "Referenz";
            this.labelReference.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // fields of the general page
            // 
            this.textBoxName.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBoxName.Name = "textBoxName";
            this.textBoxName.TabIndex = 1;
            this.textBoxDescription.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBoxDescription.Name = "textBoxDescription";
            this.textBoxDescription.TabIndex = 2;
            this.comboBoxLayout.Dock = System.Windows.Forms.DockStyle.Fill;
            this.comboBoxLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxLayout.Name = "comboBoxLayout";
            this.comboBoxLayout.TabIndex = 3;
            this.textBoxShipper.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBoxShipper.Multiline = true;
            this.textBoxShipper.Name = "textBoxShipper";
            this.textBoxShipper.TabIndex = 4;
            this.textBoxConsignee.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBoxConsignee.Multiline = true;
            this.textBoxConsignee.Name = "textBoxConsignee";
            this.textBoxConsignee.TabIndex = 5;
            this.dateTimePickerShippingDate.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dateTimePickerShippingDate.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dateTimePickerShippingDate.Name = "dateTimePickerShippingDate";
            this.dateTimePickerShippingDate.TabIndex = 6;
            this.checkBoxIsShippingDateUnknown.Dock = System.Windows.Forms.DockStyle.Fill;
            this.checkBoxIsShippingDateUnknown.Name = "checkBoxIsShippingDateUnknown";
            this.checkBoxIsShippingDateUnknown.TabIndex = 7;
            this.checkBoxIsShippingDateUnknown.Text = "Versanddatum unbekannt";
            this.checkBoxIsShippingDateUnknown.UseVisualStyleBackColor = true;
            this.textBoxReference.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBoxReference.Name = "textBoxReference";
            this.textBoxReference.TabIndex = 8;
            this.pictureBoxPreview.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pictureBoxPreview.Name = "pictureBoxPreview";
            this.pictureBoxPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pictureBoxPreview.TabStop = false;
            // 
            // tabPagePackingList
            // 
            this.tabPagePackingList.Controls.Add(this.listBoxPackingList);
            this.tabPagePackingList.Controls.Add(this.flowLayoutPanelPackingListButtons);
            this.tabPagePackingList.Name = "tabPagePackingList";
            this.tabPagePackingList.Padding = new System.Windows.Forms.Padding(6);
            this.tabPagePackingList.Text = "Versandstücke";
            this.tabPagePackingList.UseVisualStyleBackColor = true;
            // 
            // listBoxPackingList
            // 
            this.listBoxPackingList.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listBoxPackingList.IntegralHeight = false;
            this.listBoxPackingList.Name = "listBoxPackingList";
            this.listBoxPackingList.TabIndex = 0;
            this.listBoxPackingList.DoubleClick += new System.EventHandler(this.buttonEditPackingListItem_Click);
            // 
            // flowLayoutPanelPackingListButtons
            // 
            this.flowLayoutPanelPackingListButtons.Controls.Add(this.buttonAddArticleItem);
            this.flowLayoutPanelPackingListButtons.Controls.Add(this.buttonAddDangerousGood);
            this.flowLayoutPanelPackingListButtons.Controls.Add(this.buttonEditPackingListItem);
            this.flowLayoutPanelPackingListButtons.Controls.Add(this.buttonRemovePackingListItem);
            this.flowLayoutPanelPackingListButtons.Dock = System.Windows.Forms.DockStyle.Right;
            this.flowLayoutPanelPackingListButtons.FlowDirection = System.Windows.Forms.FlowDirection.TopDown;
            this.flowLayoutPanelPackingListButtons.Name = "flowLayoutPanelPackingListButtons";
            this.flowLayoutPanelPackingListButtons.Size = new System.Drawing.Size(170, 400);
            this.flowLayoutPanelPackingListButtons.TabIndex = 1;
            // 
            // buttonAddArticleItem
            // 
            this.buttonAddArticleItem.Name = "buttonAddArticleItem";
            this.buttonAddArticleItem.Size = new System.Drawing.Size(160, 25);
            this.buttonAddArticleItem.TabIndex = 0;
            this.buttonAddArticleItem.Text = "Artikel hinzufügen";
            this.buttonAddArticleItem.UseVisualStyleBackColor = true;
            this.buttonAddArticleItem.Click += new System.EventHandler(this.buttonAddArticleItem_Click);
            // 
            // buttonAddDangerousGood
            // 
            this.buttonAddDangerousGood.Name = "buttonAddDangerousGood";
            this.buttonAddDangerousGood.Size = new System.Drawing.Size(160, 25);
            this.buttonAddDangerousGood.TabIndex = 1;
            this.buttonAddDangerousGood.Text = "Gefahrgut hinzufügen";
            this.buttonAddDangerousGood.UseVisualStyleBackColor = true;
            this.buttonAddDangerousGood.Click += new System.EventHandler(this.buttonAddDangerousGood_Click);
            // 
            // buttonEditPackingListItem
            // 
            this.buttonEditPackingListItem.Name = "buttonEditPackingListItem";
            this.buttonEditPackingListItem.Size = new System.Drawing.Size(160, 25);
            this.buttonEditPackingListItem.TabIndex = 2;
            this.buttonEditPackingListItem.Text = "Bearbeiten";
            this.buttonEditPackingListItem.UseVisualStyleBackColor = true;
            this.buttonEditPackingListItem.Click += new System.EventHandler(this.buttonEditPackingListItem_Click);
            // 
            // buttonRemovePackingListItem
            // 
            this.buttonRemovePackingListItem.Name = "buttonRemovePackingListItem";
            this.buttonRemovePackingListItem.Size = new System.Drawing.Size(160, 25);
            this.buttonRemovePackingListItem.TabIndex = 3;
            this.buttonRemovePackingListItem.Text = "Entfernen";
            this.buttonRemovePackingListItem.UseVisualStyleBackColor = true;
            this.buttonRemovePackingListItem.Click += new System.EventHandler(this.buttonRemovePackingListItem_Click);
            // 
            // tabPagePdf
            // 
            this.tabPagePdf.Controls.Add(this.labelPdfFileName);
            this.tabPagePdf.Controls.Add(this.buttonCreatePdf);
            this.tabPagePdf.Name = "tabPagePdf";
            this.tabPagePdf.Padding = new System.Windows.Forms.Padding(6);
            this.tabPagePdf.Text = "Beförderungspapier erstellen";
            this.tabPagePdf.UseVisualStyleBackColor = true;
            // 
            // buttonCreatePdf
            // 
            this.buttonCreatePdf.Location = new System.Drawing.Point(12, 12);
            this.buttonCreatePdf.Name = "buttonCreatePdf";
            this.buttonCreatePdf.Size = new System.Drawing.Size(200, 30);
            this.buttonCreatePdf.TabIndex = 0;
            this.buttonCreatePdf.Text = "Speichern und PDF erstellen";
            this.buttonCreatePdf.UseVisualStyleBackColor = true;
            this.buttonCreatePdf.Click += new System.EventHandler(this.buttonCreatePdf_Click);
            // 
            // labelPdfFileName
            // 
            this.labelPdfFileName.AutoSize = true;
            this.labelPdfFileName.Location = new System.Drawing.Point(12, 54);
            this.labelPdfFileName.Name = "labelPdfFileName";
            this.labelPdfFileName.TabIndex = 1;
            // 
            // panelNavigation
            // 
            this.panelNavigation.Controls.Add(this.buttonBack);
            this.panelNavigation.Controls.Add(this.buttonNext);
            this.panelNavigation.Controls.Add(this.buttonClose);
            this.panelNavigation.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelNavigation.Name = "panelNavigation";
            this.panelNavigation.Size = new System.Drawing.Size(784, 40);
            this.panelNavigation.TabIndex = 1;
            // 
            // buttonBack
            // 
            this.buttonBack.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonBack.Location = new System.Drawing.Point(535, 8);
            this.buttonBack.Name = "buttonBack";
            this.buttonBack.Size = new System.Drawing.Size(75, 25);
            this.buttonBack.TabIndex = 0;
            this.buttonBack.Text = "< Zurück";
            this.buttonBack.UseVisualStyleBackColor = true;
            this.buttonBack.Click += new System.EventHandler(this.buttonBack_Click);
            // 
            // buttonNext
            // 
            this.buttonNext.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonNext.Location = new System.Drawing.Point(616, 8);
            this.buttonNext.Name = "buttonNext";
            this.buttonNext.Size = new System.Drawing.Size(75, 25);
            this.buttonNext.TabIndex = 1;
            this.buttonNext.Text = "Weiter >";
            this.buttonNext.UseVisualStyleBackColor = true;
            this.buttonNext.Click += new System.EventHandler(this.buttonNext_Click);
            // 
            // buttonClose
            // 
            this.buttonClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonClose.Location = new System.Drawing.Point(697, 8);
            this.buttonClose.Name = "buttonClose";
            this.buttonClose.Size = new System.Drawing.Size(75, 25);
            this.buttonClose.TabIndex = 2;
            this.buttonClose.Text = "Schliessen";
            this.buttonClose.UseVisualStyleBackColor = true;
            this.buttonClose.Click += new System.EventHandler(this.buttonClose_Click);
            // 
            // FormShippingPaperWizard
            // 
            this.ClientSize = new System.Drawing.Size(784, 521);
            this.Controls.Add(this.wizardPages);
            this.Controls.Add(this.panelNavigation);
            this.Name = "FormShippingPaperWizard";
            this.ShowIcon = false;
            this.Text = "Beförderungspapier";
            this.Shown += new System.EventHandler(this.FormShippingPaperWizard_Shown);
            this.wizardPages.ResumeLayout(false);
            this.tabPageGeneral.ResumeLayout(false);
            this.tableLayoutPanelGeneral.ResumeLayout(false);
            this.tableLayoutPanelGeneral.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxPreview)).EndInit();
            this.tabPagePackingList.ResumeLayout(false);
            this.flowLayoutPanelPackingListButtons.ResumeLayout(false);
            this.tabPagePdf.ResumeLayout(false);
            this.tabPagePdf.PerformLayout();
            this.panelNavigation.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        private TELTATRA.PELSALIA.OBDALIO.View.Controls.WizardPages wizardPages;
        private System.Windows.Forms.TabPage tabPageGeneral;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelGeneral;
        private System.Windows.Forms.Label labelName;
        private System.Windows.Forms.TextBox textBoxName;
        private System.Windows.Forms.Label labelDescription;
        private System.Windows.Forms.TextBox textBoxDescription;
        private System.Windows.Forms.Label labelLayout;
        private System.Windows.Forms.ComboBox comboBoxLayout;
        private System.Windows.Forms.Label labelShipper;
        private System.Windows.Forms.TextBox textBoxShipper;
        private System.Windows.Forms.Label labelConsignee;
        private System.Windows.Forms.TextBox textBoxConsignee;
        private System.Windows.Forms.Label labelShippingDate;
        private System.Windows.Forms.DateTimePicker dateTimePickerShippingDate;
        private System.Windows.Forms.CheckBox checkBoxIsShippingDateUnknown;
        private System.Windows.Forms.Label labelReference;
        private System.Windows.Forms.TextBox textBoxReference;
        private System.Windows.Forms.PictureBox pictureBoxPreview;
        private System.Windows.Forms.TabPage tabPagePackingList;
        private System.Windows.Forms.ListBox listBoxPackingList;
        private System.Windows.Forms.FlowLayoutPanel flowLayoutPanelPackingListButtons;
        private System.Windows.Forms.Button buttonAddArticleItem;
        private System.Windows.Forms.Button buttonAddDangerousGood;
        private System.Windows.Forms.Button buttonEditPackingListItem;
        private System.Windows.Forms.Button buttonRemovePackingListItem;
        private System.Windows.Forms.TabPage tabPagePdf;
        private System.Windows.Forms.Button buttonCreatePdf;
        private System.Windows.Forms.Label labelPdfFileName;
        private System.Windows.Forms.Panel panelNavigation;
        private System.Windows.Forms.Button buttonBack;
        private System.Windows.Forms.Button buttonNext;
        private System.Windows.Forms.Button buttonClose;
    }
}
