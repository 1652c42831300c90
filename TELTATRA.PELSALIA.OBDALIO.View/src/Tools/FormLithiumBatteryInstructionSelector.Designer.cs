using TELTATRA.PELSALIA.OBDALIO.View.Controls;

namespace TELTATRA.PELSALIA.OBDALIO.View.Tools
{
	partial class FormLithiumBatteryInstructionSelector
	{
		#region Private Fields

		/// <summary>
		/// Erforderliche Designervariable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
		private System.Windows.Forms.Panel panelOkCancel;
		private System.Windows.Forms.Button buttonOk;
		private System.Windows.Forms.Button buttonCancel;
		private System.Windows.Forms.Panel panelFields;
		private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
		private textIO textIOWeightPerBatteryValue;
		private textIO textIOLithiumAmountPerCell;
		private System.Windows.Forms.Label labelWeightPerBattery;
		private System.Windows.Forms.Label labelLithiumAmountPerCell;
		private System.Windows.Forms.Label labelElectricalPowerPerCellUnit;
		private System.Windows.Forms.ComboBox comboBoxBatteryType;
		private textIO textIOCountOfBatteries;
		private System.Windows.Forms.Label labelCountOfBatteries;
		private System.Windows.Forms.Label labelTransportMode;
		private System.Windows.Forms.ComboBox comboBoxTransportMode;
		private System.Windows.Forms.Label labelBatteryType;
		private System.Windows.Forms.Label labelElectricalPowerPerCell;
		private System.Windows.Forms.Label labelCountOfCellsPerBattery;
		private textIO textIOCountOfCellsPerBattery;
		private System.Windows.Forms.Label labelShippingMethod;
		private System.Windows.Forms.ComboBox comboBoxShippingMethod;
		private System.Windows.Forms.Label labelLithiumAmountPerCellUnit;
		private textIO textIOElectricalPowerPerCell;
		private System.Windows.Forms.ComboBox comboBoxWeightPerBatteryUnit;

		#endregion Private Fields

		#region Protected Methods

		/// <summary>
		/// Verwendete Ressourcen bereinigen.
		/// </summary>
		/// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (this.components != null))
			{
				this.components.Dispose();
			}
			base.Dispose(disposing);
		}

		#endregion Protected Methods

		#region Private Methods

		private void InitializeComponent()
		{
			this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
			this.panelOkCancel = new System.Windows.Forms.Panel();
			this.buttonOk = new System.Windows.Forms.Button();
			this.buttonCancel = new System.Windows.Forms.Button();
			this.panelFields = new System.Windows.Forms.Panel();
			this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
			this.comboBoxWeightPerBatteryUnit = new System.Windows.Forms.ComboBox();
			this.labelLithiumAmountPerCellUnit = new System.Windows.Forms.Label();
			this.textIOElectricalPowerPerCell = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.comboBoxShippingMethod = new System.Windows.Forms.ComboBox();
			this.textIOWeightPerBatteryValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.textIOLithiumAmountPerCell = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelWeightPerBattery = new System.Windows.Forms.Label();
			this.labelLithiumAmountPerCell = new System.Windows.Forms.Label();
			this.labelElectricalPowerPerCellUnit = new System.Windows.Forms.Label();
			this.comboBoxBatteryType = new System.Windows.Forms.ComboBox();
			this.textIOCountOfBatteries = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelCountOfBatteries = new System.Windows.Forms.Label();
			this.labelTransportMode = new System.Windows.Forms.Label();
			this.comboBoxTransportMode = new System.Windows.Forms.ComboBox();
			this.labelBatteryType = new System.Windows.Forms.Label();
			this.labelElectricalPowerPerCell = new System.Windows.Forms.Label();
			this.labelCountOfCellsPerBattery = new System.Windows.Forms.Label();
			this.textIOCountOfCellsPerBattery = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelShippingMethod = new System.Windows.Forms.Label();
			this.tableLayoutPanel1.SuspendLayout();
			this.panelOkCancel.SuspendLayout();
			this.panelFields.SuspendLayout();
			this.tableLayoutPanelFields.SuspendLayout();
			this.SuspendLayout();
			// 
			// tableLayoutPanel1
			// 
			this.tableLayoutPanel1.ColumnCount = 1;
			this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
			this.tableLayoutPanel1.Controls.Add(this.panelOkCancel, 0, 2);
			this.tableLayoutPanel1.Controls.Add(this.panelFields, 0, 0);
			this.tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.tableLayoutPanel1.Location = new System.Drawing.Point(0, 0);
			this.tableLayoutPanel1.Name = "tableLayoutPanel1";
			this.tableLayoutPanel1.RowCount = 3;
			this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
			this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8F));
			this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48F));
			this.tableLayoutPanel1.Size = new System.Drawing.Size(404, 333);
			this.tableLayoutPanel1.TabIndex = 0;
			// 
			// panelOkCancel
			// 
			this.panelOkCancel.Controls.Add(this.buttonOk);
			this.panelOkCancel.Controls.Add(this.buttonCancel);
			this.panelOkCancel.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelOkCancel.Location = new System.Drawing.Point(3, 288);
			this.panelOkCancel.Name = "panelOkCancel";
			this.panelOkCancel.Size = new System.Drawing.Size(398, 42);
			this.panelOkCancel.TabIndex = 1;
			// 
			// buttonOk
			// 
			this.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonOk.Dock = System.Windows.Forms.DockStyle.Right;
			this.buttonOk.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.buttonOk.ImageKey = "(Keine)";
			this.buttonOk.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonOk.Location = new System.Drawing.Point(278, 0);
			this.buttonOk.Name = "buttonOk";
			this.buttonOk.Size = new System.Drawing.Size(120, 42);
			this.buttonOk.TabIndex = 1;
			this.buttonOk.Text = "Ok";
			this.buttonOk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.buttonOk.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
			this.buttonOk.UseVisualStyleBackColor = true;
			this.buttonOk.Click += new System.EventHandler(this.buttonOk_Click);
			// 
			// buttonCancel
			// 
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Dock = System.Windows.Forms.DockStyle.Left;
			this.buttonCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.buttonCancel.ImageKey = "(Keine)";
			this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonCancel.Location = new System.Drawing.Point(0, 0);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(120, 42);
			this.buttonCancel.TabIndex = 0;
			this.buttonCancel.Text = "Abbrechen";
			this.buttonCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.buttonCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
			this.buttonCancel.UseVisualStyleBackColor = true;
			// 
			// panelFields
			// 
			this.panelFields.BackColor = System.Drawing.Color.WhiteSmoke;
			this.panelFields.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelFields.Controls.Add(this.tableLayoutPanelFields);
			this.panelFields.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelFields.Location = new System.Drawing.Point(3, 3);
			this.panelFields.Name = "panelFields";
			this.panelFields.Padding = new System.Windows.Forms.Padding(6);
			this.panelFields.Size = new System.Drawing.Size(398, 271);
			this.panelFields.TabIndex = 0;
			// 
			// tableLayoutPanelFields
			// 
			this.tableLayoutPanelFields.ColumnCount = 4;
			this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160F));
			this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60F));
			this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60F));
			this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
			this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20F));
			this.tableLayoutPanelFields.Controls.Add(this.comboBoxWeightPerBatteryUnit, 2, 7);
			this.tableLayoutPanelFields.Controls.Add(this.labelLithiumAmountPerCellUnit, 2, 6);
			this.tableLayoutPanelFields.Controls.Add(this.textIOElectricalPowerPerCell, 1, 5);
			this.tableLayoutPanelFields.Controls.Add(this.comboBoxShippingMethod, 1, 2);
			this.tableLayoutPanelFields.Controls.Add(this.textIOWeightPerBatteryValue, 1, 7);
			this.tableLayoutPanelFields.Controls.Add(this.textIOLithiumAmountPerCell, 1, 6);
			this.tableLayoutPanelFields.Controls.Add(this.labelWeightPerBattery, 0, 7);
			this.tableLayoutPanelFields.Controls.Add(this.labelLithiumAmountPerCell, 0, 6);
			this.tableLayoutPanelFields.Controls.Add(this.labelElectricalPowerPerCellUnit, 2, 5);
			this.tableLayoutPanelFields.Controls.Add(this.comboBoxBatteryType, 1, 1);
			this.tableLayoutPanelFields.Controls.Add(this.textIOCountOfBatteries, 1, 4);
			this.tableLayoutPanelFields.Controls.Add(this.labelCountOfBatteries, 0, 4);
			this.tableLayoutPanelFields.Controls.Add(this.labelTransportMode, 0, 0);
			this.tableLayoutPanelFields.Controls.Add(this.comboBoxTransportMode, 1, 0);
			this.tableLayoutPanelFields.Controls.Add(this.labelBatteryType, 0, 1);
			this.tableLayoutPanelFields.Controls.Add(this.labelElectricalPowerPerCell, 0, 5);
			this.tableLayoutPanelFields.Controls.Add(this.labelCountOfCellsPerBattery, 0, 3);
			this.tableLayoutPanelFields.Controls.Add(this.textIOCountOfCellsPerBattery, 1, 3);
			this.tableLayoutPanelFields.Controls.Add(this.labelShippingMethod, 0, 2);
			this.tableLayoutPanelFields.Dock = System.Windows.Forms.DockStyle.Fill;
			this.tableLayoutPanelFields.Location = new System.Drawing.Point(6, 6);
			this.tableLayoutPanelFields.Margin = new System.Windows.Forms.Padding(0);
			this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
			this.tableLayoutPanelFields.RowCount = 9;
			this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
			this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
			this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
			this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
			this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
			this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
			this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
			this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
			this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
			this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
			this.tableLayoutPanelFields.Size = new System.Drawing.Size(384, 257);
			this.tableLayoutPanelFields.TabIndex = 0;
			// 
			// comboBoxWeightPerBatteryUnit
			// 
			this.comboBoxWeightPerBatteryUnit.Dock = System.Windows.Forms.DockStyle.Fill;
			this.comboBoxWeightPerBatteryUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxWeightPerBatteryUnit.FormattingEnabled = true;
			this.comboBoxWeightPerBatteryUnit.Location = new System.Drawing.Point(223, 199);
			this.comboBoxWeightPerBatteryUnit.Name = "comboBoxWeightPerBatteryUnit";
			this.comboBoxWeightPerBatteryUnit.Size = new System.Drawing.Size(54, 23);
			this.comboBoxWeightPerBatteryUnit.TabIndex = 18;
			// 
			// labelLithiumAmountPerCellUnit
			// 
			this.labelLithiumAmountPerCellUnit.AutoSize = true;
			this.labelLithiumAmountPerCellUnit.Dock = System.Windows.Forms.DockStyle.Fill;
			this.labelLithiumAmountPerCellUnit.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelLithiumAmountPerCellUnit.Location = new System.Drawing.Point(223, 168);
			this.labelLithiumAmountPerCellUnit.Name = "labelLithiumAmountPerCellUnit";
			this.labelLithiumAmountPerCellUnit.Size = new System.Drawing.Size(54, 28);
			this.labelLithiumAmountPerCellUnit.TabIndex = 15;
			this.labelLithiumAmountPerCellUnit.Text = "g";
			this.labelLithiumAmountPerCellUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// textIOElectricalPowerPerCell
			// 
			this.textIOElectricalPowerPerCell.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOElectricalPowerPerCell.Dock = System.Windows.Forms.DockStyle.Fill;
			this.textIOElectricalPowerPerCell.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOElectricalPowerPerCell.IsMandatoryField = true;
			this.textIOElectricalPowerPerCell.Location = new System.Drawing.Point(163, 143);
			this.textIOElectricalPowerPerCell.MaxLength = 32767;
			this.textIOElectricalPowerPerCell.Multiline = false;
			this.textIOElectricalPowerPerCell.Name = "textIOElectricalPowerPerCell";
			this.textIOElectricalPowerPerCell.Number = ((decimal)(0));
			this.textIOElectricalPowerPerCell.PasswordChar = '\0';
			this.textIOElectricalPowerPerCell.ReadOnly = false;
			this.textIOElectricalPowerPerCell.Size = new System.Drawing.Size(54, 22);
			this.textIOElectricalPowerPerCell.TabIndex = 11;
			this.textIOElectricalPowerPerCell.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOElectricalPowerPerCell.Value = "0";
			// 
			// comboBoxShippingMethod
			// 
			this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxShippingMethod, 3);
			this.comboBoxShippingMethod.Dock = System.Windows.Forms.DockStyle.Fill;
			this.comboBoxShippingMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxShippingMethod.FormattingEnabled = true;
			this.comboBoxShippingMethod.Location = new System.Drawing.Point(163, 59);
			this.comboBoxShippingMethod.Name = "comboBoxShippingMethod";
			this.comboBoxShippingMethod.Size = new System.Drawing.Size(218, 23);
			this.comboBoxShippingMethod.TabIndex = 5;
			// 
			// textIOWeightPerBatteryValue
			// 
			this.textIOWeightPerBatteryValue.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOWeightPerBatteryValue.Dock = System.Windows.Forms.DockStyle.Fill;
			this.textIOWeightPerBatteryValue.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOWeightPerBatteryValue.IsMandatoryField = true;
			this.textIOWeightPerBatteryValue.Location = new System.Drawing.Point(163, 199);
			this.textIOWeightPerBatteryValue.MaxLength = 32767;
			this.textIOWeightPerBatteryValue.Multiline = false;
			this.textIOWeightPerBatteryValue.Name = "textIOWeightPerBatteryValue";
			this.textIOWeightPerBatteryValue.Number = ((decimal)(0));
			this.textIOWeightPerBatteryValue.PasswordChar = '\0';
			this.textIOWeightPerBatteryValue.ReadOnly = true;
			this.textIOWeightPerBatteryValue.Size = new System.Drawing.Size(54, 22);
			this.textIOWeightPerBatteryValue.TabIndex = 17;
			this.textIOWeightPerBatteryValue.TabStop = false;
			this.textIOWeightPerBatteryValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOWeightPerBatteryValue.Value = "0";
			// 
			// textIOLithiumAmountPerCell
			// 
			this.textIOLithiumAmountPerCell.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOLithiumAmountPerCell.Dock = System.Windows.Forms.DockStyle.Fill;
			this.textIOLithiumAmountPerCell.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOLithiumAmountPerCell.IsMandatoryField = true;
			this.textIOLithiumAmountPerCell.Location = new System.Drawing.Point(163, 171);
			this.textIOLithiumAmountPerCell.MaxLength = 32767;
			this.textIOLithiumAmountPerCell.Multiline = false;
			this.textIOLithiumAmountPerCell.Name = "textIOLithiumAmountPerCell";
			this.textIOLithiumAmountPerCell.Number = ((decimal)(0));
			this.textIOLithiumAmountPerCell.PasswordChar = '\0';
			this.textIOLithiumAmountPerCell.ReadOnly = true;
			this.textIOLithiumAmountPerCell.Size = new System.Drawing.Size(54, 22);
			this.textIOLithiumAmountPerCell.TabIndex = 14;
			this.textIOLithiumAmountPerCell.TabStop = false;
			this.textIOLithiumAmountPerCell.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOLithiumAmountPerCell.Value = "0";
			// 
			// labelWeightPerBattery
			// 
			this.labelWeightPerBattery.AutoSize = true;
			this.labelWeightPerBattery.Dock = System.Windows.Forms.DockStyle.Fill;
			this.labelWeightPerBattery.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelWeightPerBattery.Location = new System.Drawing.Point(3, 196);
			this.labelWeightPerBattery.Name = "labelWeightPerBattery";
			this.labelWeightPerBattery.Size = new System.Drawing.Size(154, 28);
			this.labelWeightPerBattery.TabIndex = 16;
			this.labelWeightPerBattery.Text = "Nettogewicht je Batterie:";
			this.labelWeightPerBattery.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// labelLithiumAmountPerCell
			// 
			this.labelLithiumAmountPerCell.AutoSize = true;
			this.labelLithiumAmountPerCell.Dock = System.Windows.Forms.DockStyle.Fill;
			this.labelLithiumAmountPerCell.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelLithiumAmountPerCell.Location = new System.Drawing.Point(3, 168);
			this.labelLithiumAmountPerCell.Name = "labelLithiumAmountPerCell";
			this.labelLithiumAmountPerCell.Size = new System.Drawing.Size(154, 28);
			this.labelLithiumAmountPerCell.TabIndex = 13;
			this.labelLithiumAmountPerCell.Text = "Menge an Lithium je Zelle:";
			this.labelLithiumAmountPerCell.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// labelElectricalPowerPerCellUnit
			// 
			this.labelElectricalPowerPerCellUnit.AutoSize = true;
			this.labelElectricalPowerPerCellUnit.Dock = System.Windows.Forms.DockStyle.Fill;
			this.labelElectricalPowerPerCellUnit.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelElectricalPowerPerCellUnit.Location = new System.Drawing.Point(223, 140);
			this.labelElectricalPowerPerCellUnit.Name = "labelElectricalPowerPerCellUnit";
			this.labelElectricalPowerPerCellUnit.Size = new System.Drawing.Size(54, 28);
			this.labelElectricalPowerPerCellUnit.TabIndex = 12;
			this.labelElectricalPowerPerCellUnit.Text = "Wh";
			this.labelElectricalPowerPerCellUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// comboBoxBatteryType
			// 
			this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxBatteryType, 3);
			this.comboBoxBatteryType.Dock = System.Windows.Forms.DockStyle.Fill;
			this.comboBoxBatteryType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxBatteryType.FormattingEnabled = true;
			this.comboBoxBatteryType.Location = new System.Drawing.Point(163, 31);
			this.comboBoxBatteryType.Name = "comboBoxBatteryType";
			this.comboBoxBatteryType.Size = new System.Drawing.Size(218, 23);
			this.comboBoxBatteryType.TabIndex = 3;
			// 
			// textIOCountOfBatteries
			// 
			this.textIOCountOfBatteries.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOCountOfBatteries.Dock = System.Windows.Forms.DockStyle.Fill;
			this.textIOCountOfBatteries.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOCountOfBatteries.IsMandatoryField = true;
			this.textIOCountOfBatteries.Location = new System.Drawing.Point(163, 115);
			this.textIOCountOfBatteries.MaxLength = 32767;
			this.textIOCountOfBatteries.Multiline = false;
			this.textIOCountOfBatteries.Name = "textIOCountOfBatteries";
			this.textIOCountOfBatteries.Number = ((decimal)(1));
			this.textIOCountOfBatteries.PasswordChar = '\0';
			this.textIOCountOfBatteries.ReadOnly = false;
			this.textIOCountOfBatteries.Size = new System.Drawing.Size(54, 22);
			this.textIOCountOfBatteries.TabIndex = 9;
			this.textIOCountOfBatteries.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOCountOfBatteries.Value = "1";
			// 
			// labelCountOfBatteries
			// 
			this.labelCountOfBatteries.AutoSize = true;
			this.labelCountOfBatteries.Dock = System.Windows.Forms.DockStyle.Fill;
			this.labelCountOfBatteries.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelCountOfBatteries.Location = new System.Drawing.Point(3, 112);
			this.labelCountOfBatteries.Name = "labelCountOfBatteries";
			this.labelCountOfBatteries.Size = new System.Drawing.Size(154, 28);
			this.labelCountOfBatteries.TabIndex = 8;
			this.labelCountOfBatteries.Text = "Anzahl Batterien:";
			this.labelCountOfBatteries.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// labelTransportMode
			// 
			this.labelTransportMode.AutoSize = true;
			this.labelTransportMode.Dock = System.Windows.Forms.DockStyle.Fill;
			this.labelTransportMode.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelTransportMode.Location = new System.Drawing.Point(3, 0);
			this.labelTransportMode.Name = "labelTransportMode";
			this.labelTransportMode.Size = new System.Drawing.Size(154, 28);
			this.labelTransportMode.TabIndex = 0;
			this.labelTransportMode.Text = "Verkehrsträger:";
			this.labelTransportMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// comboBoxTransportMode
			// 
			this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxTransportMode, 3);
			this.comboBoxTransportMode.Dock = System.Windows.Forms.DockStyle.Fill;
			this.comboBoxTransportMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxTransportMode.FormattingEnabled = true;
			this.comboBoxTransportMode.Location = new System.Drawing.Point(163, 3);
			this.comboBoxTransportMode.Name = "comboBoxTransportMode";
			this.comboBoxTransportMode.Size = new System.Drawing.Size(218, 23);
			this.comboBoxTransportMode.TabIndex = 1;
			// 
			// labelBatteryType
			// 
			this.labelBatteryType.AutoSize = true;
			this.labelBatteryType.Dock = System.Windows.Forms.DockStyle.Fill;
			this.labelBatteryType.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelBatteryType.Location = new System.Drawing.Point(3, 28);
			this.labelBatteryType.Name = "labelBatteryType";
			this.labelBatteryType.Size = new System.Drawing.Size(154, 28);
			this.labelBatteryType.TabIndex = 2;
			this.labelBatteryType.Text = "Batterietyp:";
			this.labelBatteryType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// labelElectricalPowerPerCell
			// 
			this.labelElectricalPowerPerCell.AutoSize = true;
			this.labelElectricalPowerPerCell.Dock = System.Windows.Forms.DockStyle.Fill;
			this.labelElectricalPowerPerCell.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelElectricalPowerPerCell.Location = new System.Drawing.Point(3, 140);
			this.labelElectricalPowerPerCell.Name = "labelElectricalPowerPerCell";
			this.labelElectricalPowerPerCell.Size = new System.Drawing.Size(154, 28);
			this.labelElectricalPowerPerCell.TabIndex = 10;
			this.labelElectricalPowerPerCell.Text = "Leistung je Zelle:";
			this.labelElectricalPowerPerCell.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// labelCountOfCellsPerBattery
			// 
			this.labelCountOfCellsPerBattery.AutoSize = true;
			this.labelCountOfCellsPerBattery.Dock = System.Windows.Forms.DockStyle.Fill;
			this.labelCountOfCellsPerBattery.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelCountOfCellsPerBattery.Location = new System.Drawing.Point(3, 84);
			this.labelCountOfCellsPerBattery.Name = "labelCountOfCellsPerBattery";
			this.labelCountOfCellsPerBattery.Size = new System.Drawing.Size(154, 28);
			this.labelCountOfCellsPerBattery.TabIndex = 6;
			this.labelCountOfCellsPerBattery.Text = "Anzahl Zellen je Batterie:";
			this.labelCountOfCellsPerBattery.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// textIOCountOfCellsPerBattery
			// 
			this.textIOCountOfCellsPerBattery.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOCountOfCellsPerBattery.Dock = System.Windows.Forms.DockStyle.Fill;
			this.textIOCountOfCellsPerBattery.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOCountOfCellsPerBattery.IsMandatoryField = true;
			this.textIOCountOfCellsPerBattery.Location = new System.Drawing.Point(163, 87);
			this.textIOCountOfCellsPerBattery.MaxLength = 32767;
			this.textIOCountOfCellsPerBattery.Multiline = false;
			this.textIOCountOfCellsPerBattery.Name = "textIOCountOfCellsPerBattery";
			this.textIOCountOfCellsPerBattery.Number = ((decimal)(1));
			this.textIOCountOfCellsPerBattery.PasswordChar = '\0';
			this.textIOCountOfCellsPerBattery.ReadOnly = false;
			this.textIOCountOfCellsPerBattery.Size = new System.Drawing.Size(54, 22);
			this.textIOCountOfCellsPerBattery.TabIndex = 7;
			this.textIOCountOfCellsPerBattery.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOCountOfCellsPerBattery.Value = "1";
			// 
			// labelShippingMethod
			// 
			this.labelShippingMethod.AutoSize = true;
			this.labelShippingMethod.Dock = System.Windows.Forms.DockStyle.Fill;
			this.labelShippingMethod.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelShippingMethod.Location = new System.Drawing.Point(3, 56);
			this.labelShippingMethod.Name = "labelShippingMethod";
			this.labelShippingMethod.Size = new System.Drawing.Size(154, 28);
			this.labelShippingMethod.TabIndex = 4;
			this.labelShippingMethod.Text = "Versandart:";
			this.labelShippingMethod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// FormLithiumBatteryInstructionSelector
			// 
			this.AcceptButton = this.buttonOk;
			this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 15F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(404, 333);
			this.Controls.Add(this.tableLayoutPanel1);
			this.Font = new System.Drawing.Font("Segoe UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Name = "FormLithiumBatteryInstructionSelector";
			this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Lithium-Batterien Anweisungsselektierer";
			this.tableLayoutPanel1.ResumeLayout(false);
			this.panelOkCancel.ResumeLayout(false);
			this.panelFields.ResumeLayout(false);
			this.tableLayoutPanelFields.ResumeLayout(false);
			this.tableLayoutPanelFields.PerformLayout();
			this.ResumeLayout(false);
		}

		#endregion Private Methods
	}
}
