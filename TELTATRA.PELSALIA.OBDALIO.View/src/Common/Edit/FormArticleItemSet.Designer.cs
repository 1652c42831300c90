namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    partial class FormArticleItemSet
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
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.labelArticleNumber = new System.Windows.Forms.Label();
            this.textIOArticleNumber = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelName = new System.Windows.Forms.Label();
            this.textIOName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelDescription1 = new System.Windows.Forms.Label();
            this.textIODescription1 = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelDescription2 = new System.Windows.Forms.Label();
            this.textIODescription2 = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelClosure = new System.Windows.Forms.Label();
            this.comboBoxClosureType = new System.Windows.Forms.ComboBox();
            this.comboBoxClosureUnCode = new System.Windows.Forms.ComboBox();
            this.checkBoxHasApprovedClosure = new System.Windows.Forms.CheckBox();
            this.labelGrossWeight = new System.Windows.Forms.Label();
            this.textIOGrossWeightValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.comboBoxGrossWeightUnit = new System.Windows.Forms.ComboBox();
            this.labelChildArticleItems = new System.Windows.Forms.Label();
            this.dataGridViewChildArticleItems = new System.Windows.Forms.DataGridView();
            this.flowLayoutPanelChildArticleItemButtons = new System.Windows.Forms.FlowLayoutPanel();
            this.buttonAddChildArticleItem = new System.Windows.Forms.Button();
            this.buttonEditChildArticleItem = new System.Windows.Forms.Button();
            this.buttonRemoveChildArticleItem = new System.Windows.Forms.Button();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonOk = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.tableLayoutPanelFields.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridViewChildArticleItems)).BeginInit();
            this.flowLayoutPanelChildArticleItemButtons.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.SuspendLayout();
            // 
            // tableLayoutPanelFields
            // 
            this.tableLayoutPanelFields.ColumnCount = 3;
            this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130F));
            this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160F));
            this.tableLayoutPanelFields.Controls.Add(this.labelArticleNumber, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.textIOArticleNumber, 1, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelName, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIOName, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelDescription1, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textIODescription1, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelDescription2, 0, 3);
            this.tableLayoutPanelFields.Controls.Add(this.textIODescription2, 1, 3);
            this.tableLayoutPanelFields.Controls.Add(this.labelClosure, 0, 4);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxClosureType, 1, 4);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxClosureUnCode, 2, 4);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxHasApprovedClosure, 1, 5);
            this.tableLayoutPanelFields.Controls.Add(this.labelGrossWeight, 0, 6);
            this.tableLayoutPanelFields.Controls.Add(this.textIOGrossWeightValue, 1, 6);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxGrossWeightUnit, 2, 6);
            this.tableLayoutPanelFields.Controls.Add(this.labelChildArticleItems, 0, 7);
            this.tableLayoutPanelFields.Controls.Add(this.dataGridViewChildArticleItems, 1, 7);
            this.tableLayoutPanelFields.Controls.Add(this.flowLayoutPanelChildArticleItemButtons, 1, 8);
            this.tableLayoutPanelFields.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            this.tableLayoutPanelFields.Padding = new System.Windows.Forms.Padding(6);
            this.tableLayoutPanelFields.RowCount = 9;
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36F));
            this.tableLayoutPanelFields.TabIndex = 0;
            // 
            // labels
            // 
            this.labelArticleNumber.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelArticleNumber.Name = "labelArticleNumber";
            this.labelArticleNumber.Text = "Artikelnummer";
            this.labelArticleNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.labelName.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelName.Name = "labelName";
            this.labelName.Text = "Bezeichnung";
            this.labelName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.labelDescription1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelDescription1.Name = "labelDescription1";
            this.labelDescription1.Text = "Beschreibung 1";
            this.labelDescription1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.labelDescription2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelDescription2.Name = "labelDescription2";
            this.labelDescription2.Text = "Beschreibung 2";
            this.labelDescription2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.labelClosure.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelClosure.Name = "labelClosure";
            this.labelClosure.Text = "Verpackung";
            this.labelClosure.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.labelGrossWeight.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelGrossWeight.Name = "labelGrossWeight";
            this.labelGrossWeight.Text = "Bruttogewicht";
            this.labelGrossWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.labelChildArticleItems.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelChildArticleItems.Name = "labelChildArticleItems";
            this.labelChildArticleItems.Text = "Artikel im Set";
            // 
            // textIOArticleNumber
            // 
            this.textIOArticleNumber.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textIOArticleNumber.Name = "textIOArticleNumber";
            this.textIOArticleNumber.TabIndex = 1;
            // 
            // textIOName
            // 
            this.textIOName.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textIOName.IsMandatoryField = true;
            this.textIOName.Name = "textIOName";
            this.textIOName.TabIndex = 2;
            // 
            // textIODescription1
            // 
            this.textIODescription1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textIODescription1.Name = "textIODescription1";
            this.textIODescription1.TabIndex = 3;
            // 
            // textIODescription2
            // 
            this.textIODescription2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textIODescription2.Name = "textIODescription2";
            this.textIODescription2.TabIndex = 4;
            // 
            // comboBoxClosureType
            // 
            this.comboBoxClosureType.Dock = System.Windows.Forms.DockStyle.Fill;
            this.comboBoxClosureType.Name = "comboBoxClosureType";
            this.comboBoxClosureType.TabIndex = 5;
            // 
            // comboBoxClosureUnCode
            // 
            this.comboBoxClosureUnCode.Dock = System.Windows.Forms.DockStyle.Fill;
            this.comboBoxClosureUnCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxClosureUnCode.Name = "comboBoxClosureUnCode";
            this.comboBoxClosureUnCode.TabIndex = 6;
            // 
            // checkBoxHasApprovedClosure
            // 
            this.checkBoxHasApprovedClosure.Dock = System.Windows.Forms.DockStyle.Fill;
            this.checkBoxHasApprovedClosure.Name = "checkBoxHasApprovedClosure";
            this.checkBoxHasApprovedClosure.TabIndex = 7;
            this.checkBoxHasApprovedClosure.Text = "UN-geprüfte Verpackung";
            this.checkBoxHasApprovedClosure.UseVisualStyleBackColor = true;
            // 
            // textIOGrossWeightValue
            // 
            this.textIOGrossWeightValue.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textIOGrossWeightValue.Name = "textIOGrossWeightValue";
            this.textIOGrossWeightValue.TabIndex = 8;
            this.textIOGrossWeightValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // comboBoxGrossWeightUnit
            // 
            this.comboBoxGrossWeightUnit.Dock = System.Windows.Forms.DockStyle.Fill;
            this.comboBoxGrossWeightUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxGrossWeightUnit.Name = "comboBoxGrossWeightUnit";
            this.comboBoxGrossWeightUnit.TabIndex = 9;
            // 
            // dataGridViewChildArticleItems
            // 
            this.dataGridViewChildArticleItems.AllowUserToAddRows = false;
            this.dataGridViewChildArticleItems.AllowUserToDeleteRows = false;
            this.dataGridViewChildArticleItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.dataGridViewChildArticleItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.tableLayoutPanelFields.SetColumnSpan(this.dataGridViewChildArticleItems, 2);
            this.dataGridViewChildArticleItems.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dataGridViewChildArticleItems.MultiSelect = false;
            this.dataGridViewChildArticleItems.Name = "dataGridViewChildArticleItems";
            this.dataGridViewChildArticleItems.ReadOnly = true;
            this.dataGridViewChildArticleItems.RowHeadersVisible = false;
            this.dataGridViewChildArticleItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dataGridViewChildArticleItems.TabIndex = 10;
            this.dataGridViewChildArticleItems.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dataGridViewChildArticleItems_CellDoubleClick);
            this.dataGridViewChildArticleItems.DataBindingComplete += new System.Windows.Forms.DataGridViewBindingCompleteEventHandler(this.dataGridViewChildArticleItems_DataBindingComplete);
            // 
            // flowLayoutPanelChildArticleItemButtons
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.flowLayoutPanelChildArticleItemButtons, 2);
            this.flowLayoutPanelChildArticleItemButtons.Controls.Add(this.buttonAddChildArticleItem);
            this.flowLayoutPanelChildArticleItemButtons.Controls.Add(this.buttonEditChildArticleItem);
            this.flowLayoutPanelChildArticleItemButtons.Controls.Add(this.buttonRemoveChildArticleItem);
            this.flowLayoutPanelChildArticleItemButtons.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanelChildArticleItemButtons.Name = "flowLayoutPanelChildArticleItemButtons";
            this.flowLayoutPanelChildArticleItemButtons.TabIndex = 11;
            // 
            // buttonAddChildArticleItem
            // 
            this.buttonAddChildArticleItem.Name = "buttonAddChildArticleItem";
            this.buttonAddChildArticleItem.Size = new System.Drawing.Size(100, 25);
            this.buttonAddChildArticleItem.TabIndex = 0;
            this.buttonAddChildArticleItem.Text = "Hinzufügen";
            this.buttonAddChildArticleItem.UseVisualStyleBackColor = true;
            this.buttonAddChildArticleItem.Click += new System.EventHandler(this.buttonAddChildArticleItem_Click);
            // 
            // buttonEditChildArticleItem
            // 
            this.buttonEditChildArticleItem.Name = "buttonEditChildArticleItem";
            this.buttonEditChildArticleItem.Size = new System.Drawing.Size(100, 25);
            this.buttonEditChildArticleItem.TabIndex = 1;
            this.buttonEditChildArticleItem.Text = "Bearbeiten";
            this.buttonEditChildArticleItem.UseVisualStyleBackColor = true;
            this.buttonEditChildArticleItem.Click += new System.EventHandler(this.buttonEditChildArticleItem_Click);
            // 
            // buttonRemoveChildArticleItem
            // 
            this.buttonRemoveChildArticleItem.Name = "buttonRemoveChildArticleItem";
            this.buttonRemoveChildArticleItem.Size = new System.Drawing.Size(100, 25);
            this.buttonRemoveChildArticleItem.TabIndex = 2;
            this.buttonRemoveChildArticleItem.Text = "Entfernen";
            this.buttonRemoveChildArticleItem.UseVisualStyleBackColor = true;
            this.buttonRemoveChildArticleItem.Click += new System.EventHandler(this.buttonRemoveChildArticleItem_Click);
            // 
            // panelOkCancel
            // 
            this.panelOkCancel.Controls.Add(this.buttonOk);
            this.panelOkCancel.Controls.Add(this.buttonCancel);
            this.panelOkCancel.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelOkCancel.Name = "panelOkCancel";
            this.panelOkCancel.Size = new System.Drawing.Size(684, 40);
            this.panelOkCancel.TabIndex = 1;
            // 
            // buttonOk
            // 
            this.buttonOk.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonOk.Location = new System.Drawing.Point(516, 8);
            this.buttonOk.Name = "buttonOk";
            this.buttonOk.Size = new System.Drawing.Size(75, 25);
            this.buttonOk.TabIndex = 0;
            this.buttonOk.Text = "OK";
            this.buttonOk.UseVisualStyleBackColor = true;
            this.buttonOk.Click += new System.EventHandler(this.buttonOk_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.Location = new System.Drawing.Point(597, 8);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(75, 25);
            this.buttonCancel.TabIndex = 1;
            this.buttonCancel.Text = "Abbrechen";
            this.buttonCancel.UseVisualStyleBackColor = true;
            this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            // 
            // FormArticleItemSet
            // 
            this.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(684, 501);
            this.Controls.Add(this.tableLayoutPanelFields);
            this.Controls.Add(this.panelOkCancel);
            this.MinimizeBox = false;
            this.Name = "FormArticleItemSet";
            this.ShowIcon = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Artikelset";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormArticleItemSet_FormClosing);
            this.tableLayoutPanelFields.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.dataGridViewChildArticleItems)).EndInit();
            this.flowLayoutPanelChildArticleItemButtons.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private System.Windows.Forms.Label labelArticleNumber;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOArticleNumber;
        private System.Windows.Forms.Label labelName;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOName;
        private System.Windows.Forms.Label labelDescription1;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIODescription1;
        private System.Windows.Forms.Label labelDescription2;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIODescription2;
        private System.Windows.Forms.Label labelClosure;
        private System.Windows.Forms.ComboBox comboBoxClosureType;
        private System.Windows.Forms.ComboBox comboBoxClosureUnCode;
        private System.Windows.Forms.CheckBox checkBoxHasApprovedClosure;
        private System.Windows.Forms.Label labelGrossWeight;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOGrossWeightValue;
        private System.Windows.Forms.ComboBox comboBoxGrossWeightUnit;
        private System.Windows.Forms.Label labelChildArticleItems;
        private System.Windows.Forms.DataGridView dataGridViewChildArticleItems;
        private System.Windows.Forms.FlowLayoutPanel flowLayoutPanelChildArticleItemButtons;
        private System.Windows.Forms.Button buttonAddChildArticleItem;
        private System.Windows.Forms.Button buttonEditChildArticleItem;
        private System.Windows.Forms.Button buttonRemoveChildArticleItem;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonOk;
        private System.Windows.Forms.Button buttonCancel;
    }
}
