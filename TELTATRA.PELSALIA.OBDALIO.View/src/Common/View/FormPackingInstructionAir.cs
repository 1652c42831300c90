/*
 * Shows one air packing instruction in a read-only dialog. The constructor builds the controls,
 * loads the record by id into the packingInstructionAir field, and then fills the controls from
 * it. That order matters because the fill step uses both the controls and the record. Five
 * properties are data-bound, while the special provisions, totals and inner package names are
 * copied once as text. Choosing an inner package type in the combo box looks up its net quantity
 * in the same record and shows it.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.View
{
    public class FormPackingInstructionAir : Form
    {
        /// <summary>
        /// Loaded once by the constructor and read by both SetDataBinding and the combo box
        /// handler. It is never reassigned.
        /// </summary>
        private PackingInstructionAir packingInstructionAir;

        public FormPackingInstructionAir(int PackingInstructionAirId)
        {
            // Must run first, because SetDataBinding writes into controls that exist only after
            // this call.
            InitializeComponent();

            // Get data from DB
            packingInstructionAir = PackingInstructionAir.Get(PackingInstructionAirId);

            SetDataBinding();
        }

        private void SetDataBinding()
        {
            // Appends to the designer title. For example, a Number of 620 gives "Details zu
            // Packinstruktion - 620".
            this.Text += " - " + this.packingInstructionAir.Number;

            this.textIONumber.DataBindings.Add("Value", packingInstructionAir, "Number");
            this.checkBoxGeneralRequirements.DataBindings.Add("Checked", packingInstructionAir, "GeneralRequirements");
            this.textBoxCompatibilityRequirements.DataBindings.Add("Text", packingInstructionAir, "CompatibilityRequirements");
            this.textBoxClosureRequirements.DataBindings.Add("Text", packingInstructionAir, "ClosureRequirements");
            this.checkBoxIsSinglePackagingPermitted.DataBindings.Add("Checked", packingInstructionAir, "IsSinglePackagingPermitted");

            // Not bound: each provision list is joined once into a ';'-separated string, so later
            // changes to the record do not show here.
            textIOSpecialProvisionStates.Value = packingInstructionAir.GetSeparatedSpecialProvisionStates(";");
            textIOSpecialProvisionAirlines.Value = packingInstructionAir.GetSeparatedSpecialProvisionAirlines(";");

            comboBoxInnerPackageTypeName.Items.AddRange(packingInstructionAir.GetInnerPackageTypeNameList());
            if (comboBoxInnerPackageTypeName.Items.Count > 0)
            {
                // Setting the first entry raises SelectedIndexChanged, which fills the
                // inner-package quantity. With an empty list no index is set, and that field keeps
                // its empty designer value.
                comboBoxInnerPackageTypeName.SelectedIndex = 0;
            }
            
            // Copied once as text. These controls are read-only, so nothing is written back.
            textIOTotalNetQuantityPerPackagePassengerAircraft.Value = packingInstructionAir.TotalNetQuantityPerPackagePassengerAircraft.ToString();
            textIOTotalNetQuantityPerPackageCargoAircraftOnly.Value = packingInstructionAir.TotalNetQuantityPerPackageCargoAircraftOnly.ToString();
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void comboBoxInnerPackageTypeName_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Linear search that compares the combo text with each item's current-culture name.
            // The first match wins, and if none matches the quantity field keeps its previous
            // value.
            foreach (QuantityPerInnerPackageItem _quantityPerInnerPackageItem in this.packingInstructionAir.QuantityPerInnerPackageItems)
            {
                if (comboBoxInnerPackageTypeName.Text == _quantityPerInnerPackageItem.InnerPackageTypeName.CurrentCulture)
                {
                    textIONetQuantityPerInnerPackage.Value = _quantityPerInnerPackageItem.NetQuantityPerInnerPackage.ToString();
                    return;
                }
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds a 13-row grid of label/value pairs above a close button. That button is both
        /// AcceptButton and CancelButton, so Enter and Esc both close the form. This method also
        /// wires the close button and combo box handlers.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormPackingInstructionAir));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panelControls = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.labelTotalNetQuantityPerPackagePassengerAircraft = new System.Windows.Forms.Label();
            this.textIONetQuantityPerInnerPackage = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelNetQuantityPerInnerPackageType = new System.Windows.Forms.Label();
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelTotalNetQuantityPerPackageCargoAircraftOnly = new System.Windows.Forms.Label();
            this.textIOTotalNetQuantityPerPackagePassengerAircraft = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelTotalNetQuantityPerPackage = new System.Windows.Forms.Label();
            this.checkBoxIsSinglePackagingPermitted = new System.Windows.Forms.CheckBox();
            this.labelClosureRequirements = new System.Windows.Forms.Label();
            this.textBoxClosureRequirements = new System.Windows.Forms.TextBox();
            this.labelCompatibilityRequirements = new System.Windows.Forms.Label();
            this.checkBoxGeneralRequirements = new System.Windows.Forms.CheckBox();
            this.textIOSpecialProvisionStates = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelSpecialProvisionStates = new System.Windows.Forms.Label();
            this.textIOSpecialProvisionAirlines = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelSpecialProvisionAirlines = new System.Windows.Forms.Label();
            this.textIONumber = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelNumber = new System.Windows.Forms.Label();
            this.textBoxCompatibilityRequirements = new System.Windows.Forms.TextBox();
            this.comboBoxInnerPackageTypeName = new System.Windows.Forms.ComboBox();
            this.tableLayoutPanelMain.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.panelControls.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            this.SuspendLayout();
            // 
            // tableLayoutPanelMain
            // 
            this.tableLayoutPanelMain.ColumnCount = 1;
            this.tableLayoutPanelMain.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanelMain.Controls.Add(this.panelOkCancel, 0, 2);
            this.tableLayoutPanelMain.Controls.Add(this.panelControls, 0, 0);
            this.tableLayoutPanelMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanelMain.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanelMain.Name = "tableLayoutPanelMain";
            this.tableLayoutPanelMain.RowCount = 3;
            this.tableLayoutPanelMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanelMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8F));
            this.tableLayoutPanelMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 42F));
            this.tableLayoutPanelMain.Size = new System.Drawing.Size(784, 434);
            this.tableLayoutPanelMain.TabIndex = 9;
            // 
            // panelOkCancel
            // 
            this.panelOkCancel.Controls.Add(this.buttonCancel);
            this.panelOkCancel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelOkCancel.Location = new System.Drawing.Point(3, 395);
            this.panelOkCancel.Name = "panelOkCancel";
            this.panelOkCancel.Size = new System.Drawing.Size(778, 36);
            this.panelOkCancel.TabIndex = 4;
            // 
            // buttonCancel
            // 
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Dock = System.Windows.Forms.DockStyle.Right;
            this.buttonCancel.ImageKey = "(Keine)";
            this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCancel.Location = new System.Drawing.Point(658, 0);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(120, 36);
            this.buttonCancel.TabIndex = 1;
            this.buttonCancel.Text = "Schliessen";
            this.buttonCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.buttonCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.buttonCancel.UseVisualStyleBackColor = true;
            this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            // 
            // panelControls
            // 
            this.panelControls.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panelControls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelControls.Controls.Add(this.tableLayoutPanelFields);
            this.panelControls.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelControls.Location = new System.Drawing.Point(3, 3);
            this.panelControls.Name = "panelControls";
            this.panelControls.Padding = new System.Windows.Forms.Padding(6);
            this.panelControls.Size = new System.Drawing.Size(778, 378);
            this.panelControls.TabIndex = 5;
            // 
            // tableLayoutPanelFields
            // 
            this.tableLayoutPanelFields.ColumnCount = 6;
            this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 220F));
            this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60F));
            this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60F));
            this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60F));
            this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60F));
            this.tableLayoutPanelFields.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanelFields.Controls.Add(this.labelTotalNetQuantityPerPackagePassengerAircraft, 2, 10);
            this.tableLayoutPanelFields.Controls.Add(this.textIONetQuantityPerInnerPackage, 1, 9);
            this.tableLayoutPanelFields.Controls.Add(this.labelNetQuantityPerInnerPackageType, 0, 9);
            this.tableLayoutPanelFields.Controls.Add(this.textIOTotalNetQuantityPerPackageCargoAircraftOnly, 1, 11);
            this.tableLayoutPanelFields.Controls.Add(this.labelTotalNetQuantityPerPackageCargoAircraftOnly, 2, 11);
            this.tableLayoutPanelFields.Controls.Add(this.textIOTotalNetQuantityPerPackagePassengerAircraft, 1, 10);
            this.tableLayoutPanelFields.Controls.Add(this.labelTotalNetQuantityPerPackage, 0, 10);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsSinglePackagingPermitted, 1, 8);
            this.tableLayoutPanelFields.Controls.Add(this.labelClosureRequirements, 0, 6);
            this.tableLayoutPanelFields.Controls.Add(this.textBoxClosureRequirements, 1, 6);
            this.tableLayoutPanelFields.Controls.Add(this.labelCompatibilityRequirements, 0, 4);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxGeneralRequirements, 1, 3);
            this.tableLayoutPanelFields.Controls.Add(this.textIOSpecialProvisionStates, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelSpecialProvisionStates, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIOSpecialProvisionAirlines, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelSpecialProvisionAirlines, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textIONumber, 1, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelNumber, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.textBoxCompatibilityRequirements, 1, 4);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxInnerPackageTypeName, 2, 9);
            this.tableLayoutPanelFields.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanelFields.Location = new System.Drawing.Point(6, 6);
            this.tableLayoutPanelFields.Margin = new System.Windows.Forms.Padding(0);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            this.tableLayoutPanelFields.RowCount = 13;
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28F));
            this.tableLayoutPanelFields.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanelFields.Size = new System.Drawing.Size(764, 364);
            this.tableLayoutPanelFields.TabIndex = 8;
            // 
            // labelTotalNetQuantityPerPackagePassengerAircraft
            // 
            this.labelTotalNetQuantityPerPackagePassengerAircraft.AutoSize = true;
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTotalNetQuantityPerPackagePassengerAircraft, 3);
            this.labelTotalNetQuantityPerPackagePassengerAircraft.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelTotalNetQuantityPerPackagePassengerAircraft.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTotalNetQuantityPerPackagePassengerAircraft.Location = new System.Drawing.Point(283, 280);
            this.labelTotalNetQuantityPerPackagePassengerAircraft.Name = "labelTotalNetQuantityPerPackagePassengerAircraft";
            this.labelTotalNetQuantityPerPackagePassengerAircraft.Size = new System.Drawing.Size(174, 28);
            this.labelTotalNetQuantityPerPackagePassengerAircraft.TabIndex = 27;
            this.labelTotalNetQuantityPerPackagePassengerAircraft.Text = "Passagierflugzeug (PAX)";
            this.labelTotalNetQuantityPerPackagePassengerAircraft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // textIONetQuantityPerInnerPackage
            // 
            this.textIONetQuantityPerInnerPackage.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIONetQuantityPerInnerPackage.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textIONetQuantityPerInnerPackage.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIONetQuantityPerInnerPackage.IsMandatoryField = false;
            this.textIONetQuantityPerInnerPackage.Location = new System.Drawing.Point(223, 255);
            this.textIONetQuantityPerInnerPackage.MaxLength = 32767;
            this.textIONetQuantityPerInnerPackage.Multiline = false;
            this.textIONetQuantityPerInnerPackage.Name = "textIONetQuantityPerInnerPackage";
            this.textIONetQuantityPerInnerPackage.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIONetQuantityPerInnerPackage.PasswordChar = '\0';
            this.textIONetQuantityPerInnerPackage.ReadOnly = true;
            this.textIONetQuantityPerInnerPackage.Size = new System.Drawing.Size(54, 22);
            this.textIONetQuantityPerInnerPackage.TabIndex = 25;
            this.textIONetQuantityPerInnerPackage.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIONetQuantityPerInnerPackage.Value = "";
            // 
            // labelNetQuantityPerInnerPackageType
            // 
            this.labelNetQuantityPerInnerPackageType.AutoSize = true;
            this.labelNetQuantityPerInnerPackageType.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelNetQuantityPerInnerPackageType.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelNetQuantityPerInnerPackageType.Location = new System.Drawing.Point(3, 252);
            this.labelNetQuantityPerInnerPackageType.Name = "labelNetQuantityPerInnerPackageType";
            this.labelNetQuantityPerInnerPackageType.Size = new System.Drawing.Size(214, 28);
            this.labelNetQuantityPerInnerPackageType.TabIndex = 24;
            this.labelNetQuantityPerInnerPackageType.Text = "Nettomenge je Innenverpackung:";
            this.labelNetQuantityPerInnerPackageType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // textIOTotalNetQuantityPerPackageCargoAircraftOnly
            // 
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.IsMandatoryField = false;
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.Location = new System.Drawing.Point(223, 311);
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.MaxLength = 32767;
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.Multiline = false;
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.Name = "textIOTotalNetQuantityPerPackageCargoAircraftOnly";
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.PasswordChar = '\0';
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.ReadOnly = true;
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.Size = new System.Drawing.Size(54, 22);
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.TabIndex = 23;
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOTotalNetQuantityPerPackageCargoAircraftOnly.Value = "";
            // 
            // labelTotalNetQuantityPerPackageCargoAircraftOnly
            // 
            this.labelTotalNetQuantityPerPackageCargoAircraftOnly.AutoSize = true;
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTotalNetQuantityPerPackageCargoAircraftOnly, 3);
            this.labelTotalNetQuantityPerPackageCargoAircraftOnly.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelTotalNetQuantityPerPackageCargoAircraftOnly.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTotalNetQuantityPerPackageCargoAircraftOnly.Location = new System.Drawing.Point(283, 308);
            this.labelTotalNetQuantityPerPackageCargoAircraftOnly.Name = "labelTotalNetQuantityPerPackageCargoAircraftOnly";
            this.labelTotalNetQuantityPerPackageCargoAircraftOnly.Size = new System.Drawing.Size(174, 28);
            this.labelTotalNetQuantityPerPackageCargoAircraftOnly.TabIndex = 22;
            this.labelTotalNetQuantityPerPackageCargoAircraftOnly.Text = "nur mit Frachtflugzeug (CAO)";
            this.labelTotalNetQuantityPerPackageCargoAircraftOnly.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // textIOTotalNetQuantityPerPackagePassengerAircraft
            // 
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.IsMandatoryField = false;
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.Location = new System.Drawing.Point(223, 283);
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.MaxLength = 32767;
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.Multiline = false;
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.Name = "textIOTotalNetQuantityPerPackagePassengerAircraft";
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.PasswordChar = '\0';
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.ReadOnly = true;
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.Size = new System.Drawing.Size(54, 22);
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.TabIndex = 21;
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOTotalNetQuantityPerPackagePassengerAircraft.Value = "";
            // 
            // labelTotalNetQuantityPerPackage
            // 
            this.labelTotalNetQuantityPerPackage.AutoSize = true;
            this.labelTotalNetQuantityPerPackage.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelTotalNetQuantityPerPackage.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTotalNetQuantityPerPackage.Location = new System.Drawing.Point(3, 280);
            this.labelTotalNetQuantityPerPackage.Name = "labelTotalNetQuantityPerPackage";
            this.labelTotalNetQuantityPerPackage.Size = new System.Drawing.Size(214, 28);
            this.labelTotalNetQuantityPerPackage.TabIndex = 20;
            this.labelTotalNetQuantityPerPackage.Text = "Gesamt-Nettomenge je Versandstück:";
            this.labelTotalNetQuantityPerPackage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // checkBoxIsSinglePackagingPermitted
            // 
            this.checkBoxIsSinglePackagingPermitted.AutoSize = true;
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIsSinglePackagingPermitted, 5);
            this.checkBoxIsSinglePackagingPermitted.Dock = System.Windows.Forms.DockStyle.Fill;
            this.checkBoxIsSinglePackagingPermitted.Enabled = false;
            this.checkBoxIsSinglePackagingPermitted.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxIsSinglePackagingPermitted.Location = new System.Drawing.Point(223, 227);
            this.checkBoxIsSinglePackagingPermitted.Name = "checkBoxIsSinglePackagingPermitted";
            this.checkBoxIsSinglePackagingPermitted.Size = new System.Drawing.Size(538, 22);
            this.checkBoxIsSinglePackagingPermitted.TabIndex = 19;
            this.checkBoxIsSinglePackagingPermitted.Text = "Einzelverpackungen sind erlaubt";
            this.checkBoxIsSinglePackagingPermitted.UseVisualStyleBackColor = true;
            // 
            // labelClosureRequirements
            // 
            this.labelClosureRequirements.AutoSize = true;
            this.labelClosureRequirements.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelClosureRequirements.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelClosureRequirements.Location = new System.Drawing.Point(3, 168);
            this.labelClosureRequirements.Name = "labelClosureRequirements";
            this.labelClosureRequirements.Size = new System.Drawing.Size(214, 28);
            this.labelClosureRequirements.TabIndex = 17;
            this.labelClosureRequirements.Text = "Verschlussanforderungen:";
            this.labelClosureRequirements.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // textBoxClosureRequirements
            // 
            this.textBoxClosureRequirements.BackColor = System.Drawing.Color.LightGray;
            this.tableLayoutPanelFields.SetColumnSpan(this.textBoxClosureRequirements, 5);
            this.textBoxClosureRequirements.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBoxClosureRequirements.Location = new System.Drawing.Point(223, 171);
            this.textBoxClosureRequirements.Multiline = true;
            this.textBoxClosureRequirements.Name = "textBoxClosureRequirements";
            this.textBoxClosureRequirements.ReadOnly = true;
            this.tableLayoutPanelFields.SetRowSpan(this.textBoxClosureRequirements, 2);
            this.textBoxClosureRequirements.Size = new System.Drawing.Size(538, 50);
            this.textBoxClosureRequirements.TabIndex = 18;
            // 
            // labelCompatibilityRequirements
            // 
            this.labelCompatibilityRequirements.AutoSize = true;
            this.labelCompatibilityRequirements.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelCompatibilityRequirements.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCompatibilityRequirements.Location = new System.Drawing.Point(3, 112);
            this.labelCompatibilityRequirements.Name = "labelCompatibilityRequirements";
            this.labelCompatibilityRequirements.Size = new System.Drawing.Size(214, 28);
            this.labelCompatibilityRequirements.TabIndex = 15;
            this.labelCompatibilityRequirements.Text = "Verträglichkeitsanforderungen:";
            this.labelCompatibilityRequirements.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // checkBoxGeneralRequirements
            // 
            this.checkBoxGeneralRequirements.AutoSize = true;
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxGeneralRequirements, 5);
            this.checkBoxGeneralRequirements.Dock = System.Windows.Forms.DockStyle.Fill;
            this.checkBoxGeneralRequirements.Enabled = false;
            this.checkBoxGeneralRequirements.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxGeneralRequirements.Location = new System.Drawing.Point(223, 87);
            this.checkBoxGeneralRequirements.Name = "checkBoxGeneralRequirements";
            this.checkBoxGeneralRequirements.Size = new System.Drawing.Size(538, 22);
            this.checkBoxGeneralRequirements.TabIndex = 14;
            this.checkBoxGeneralRequirements.Text = "Die allgemeinen Verpackungsanforderungen von 5.0.2 müssen erfüllt werden";
            this.checkBoxGeneralRequirements.UseVisualStyleBackColor = true;
            // 
            // textIOSpecialProvisionStates
            // 
            this.textIOSpecialProvisionStates.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOSpecialProvisionStates, 5);
            this.textIOSpecialProvisionStates.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textIOSpecialProvisionStates.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOSpecialProvisionStates.IsMandatoryField = false;
            this.textIOSpecialProvisionStates.Location = new System.Drawing.Point(223, 31);
            this.textIOSpecialProvisionStates.MaxLength = 32767;
            this.textIOSpecialProvisionStates.Multiline = false;
            this.textIOSpecialProvisionStates.Name = "textIOSpecialProvisionStates";
            this.textIOSpecialProvisionStates.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOSpecialProvisionStates.PasswordChar = '\0';
            this.textIOSpecialProvisionStates.ReadOnly = true;
            this.textIOSpecialProvisionStates.Size = new System.Drawing.Size(538, 22);
            this.textIOSpecialProvisionStates.TabIndex = 12;
            this.textIOSpecialProvisionStates.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOSpecialProvisionStates.Value = "";
            // 
            // labelSpecialProvisionStates
            // 
            this.labelSpecialProvisionStates.AutoSize = true;
            this.labelSpecialProvisionStates.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelSpecialProvisionStates.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSpecialProvisionStates.Location = new System.Drawing.Point(3, 28);
            this.labelSpecialProvisionStates.Name = "labelSpecialProvisionStates";
            this.labelSpecialProvisionStates.Size = new System.Drawing.Size(214, 28);
            this.labelSpecialProvisionStates.TabIndex = 11;
            this.labelSpecialProvisionStates.Text = "Abweichung der Staaten:";
            this.labelSpecialProvisionStates.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // textIOSpecialProvisionAirlines
            // 
            this.textIOSpecialProvisionAirlines.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOSpecialProvisionAirlines, 5);
            this.textIOSpecialProvisionAirlines.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textIOSpecialProvisionAirlines.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOSpecialProvisionAirlines.IsMandatoryField = false;
            this.textIOSpecialProvisionAirlines.Location = new System.Drawing.Point(223, 59);
            this.textIOSpecialProvisionAirlines.MaxLength = 32767;
            this.textIOSpecialProvisionAirlines.Multiline = false;
            this.textIOSpecialProvisionAirlines.Name = "textIOSpecialProvisionAirlines";
            this.textIOSpecialProvisionAirlines.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOSpecialProvisionAirlines.PasswordChar = '\0';
            this.textIOSpecialProvisionAirlines.ReadOnly = true;
            this.textIOSpecialProvisionAirlines.Size = new System.Drawing.Size(538, 22);
            this.textIOSpecialProvisionAirlines.TabIndex = 5;
            this.textIOSpecialProvisionAirlines.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOSpecialProvisionAirlines.Value = "";
            // 
            // labelSpecialProvisionAirlines
            // 
            this.labelSpecialProvisionAirlines.AutoSize = true;
            this.labelSpecialProvisionAirlines.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelSpecialProvisionAirlines.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSpecialProvisionAirlines.Location = new System.Drawing.Point(3, 56);
            this.labelSpecialProvisionAirlines.Name = "labelSpecialProvisionAirlines";
            this.labelSpecialProvisionAirlines.Size = new System.Drawing.Size(214, 28);
            this.labelSpecialProvisionAirlines.TabIndex = 4;
            this.labelSpecialProvisionAirlines.Text = "Abweichung der Fluggesellschaften:";
            this.labelSpecialProvisionAirlines.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // textIONumber
            // 
            this.textIONumber.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIONumber.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textIONumber.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIONumber.IsMandatoryField = false;
            this.textIONumber.Location = new System.Drawing.Point(223, 3);
            this.textIONumber.MaxLength = 32767;
            this.textIONumber.Multiline = false;
            this.textIONumber.Name = "textIONumber";
            this.textIONumber.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIONumber.PasswordChar = '\0';
            this.textIONumber.ReadOnly = true;
            this.textIONumber.Size = new System.Drawing.Size(54, 22);
            this.textIONumber.TabIndex = 0;
            this.textIONumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIONumber.Value = "";
            // 
            // labelNumber
            // 
            this.labelNumber.AutoSize = true;
            this.labelNumber.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelNumber.Location = new System.Drawing.Point(3, 0);
            this.labelNumber.Name = "labelNumber";
            this.labelNumber.Size = new System.Drawing.Size(214, 28);
            this.labelNumber.TabIndex = 1;
            this.labelNumber.Text = "Nummer:";
            this.labelNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // textBoxCompatibilityRequirements
            // 
            this.textBoxCompatibilityRequirements.BackColor = System.Drawing.Color.LightGray;
            this.tableLayoutPanelFields.SetColumnSpan(this.textBoxCompatibilityRequirements, 5);
            this.textBoxCompatibilityRequirements.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBoxCompatibilityRequirements.Location = new System.Drawing.Point(223, 115);
            this.textBoxCompatibilityRequirements.Multiline = true;
            this.textBoxCompatibilityRequirements.Name = "textBoxCompatibilityRequirements";
            this.textBoxCompatibilityRequirements.ReadOnly = true;
            this.tableLayoutPanelFields.SetRowSpan(this.textBoxCompatibilityRequirements, 2);
            this.textBoxCompatibilityRequirements.Size = new System.Drawing.Size(538, 50);
            this.textBoxCompatibilityRequirements.TabIndex = 16;
            // 
            // comboBoxInnerPackageTypeName
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxInnerPackageTypeName, 3);
            this.comboBoxInnerPackageTypeName.Dock = System.Windows.Forms.DockStyle.Fill;
            this.comboBoxInnerPackageTypeName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxInnerPackageTypeName.FormattingEnabled = true;
            this.comboBoxInnerPackageTypeName.Location = new System.Drawing.Point(283, 255);
            this.comboBoxInnerPackageTypeName.Name = "comboBoxInnerPackageTypeName";
            this.comboBoxInnerPackageTypeName.Size = new System.Drawing.Size(174, 21);
            this.comboBoxInnerPackageTypeName.TabIndex = 26;
            this.comboBoxInnerPackageTypeName.SelectedIndexChanged += new System.EventHandler(this.comboBoxInnerPackageTypeName_SelectedIndexChanged);
            // 
            // FormPackingInstructionAir
            // 
            this.AcceptButton = this.buttonCancel;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(784, 434);
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MinimumSize = new System.Drawing.Size(800, 472);
            this.Name = "FormPackingInstructionAir";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Details zu Packinstruktion";
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panelControls.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            this.ResumeLayout(false);
        }

        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.Panel panelControls;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOSpecialProvisionStates;
        private System.Windows.Forms.Label labelSpecialProvisionStates;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOSpecialProvisionAirlines;
        private System.Windows.Forms.Label labelSpecialProvisionAirlines;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIONumber;
        private System.Windows.Forms.Label labelNumber;
        private System.Windows.Forms.CheckBox checkBoxGeneralRequirements;
        private System.Windows.Forms.Label labelCompatibilityRequirements;
        private System.Windows.Forms.TextBox textBoxCompatibilityRequirements;
        private System.Windows.Forms.Label labelClosureRequirements;
        private System.Windows.Forms.TextBox textBoxClosureRequirements;
        private System.Windows.Forms.CheckBox checkBoxIsSinglePackagingPermitted;
        private System.Windows.Forms.Label labelTotalNetQuantityPerPackage;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOTotalNetQuantityPerPackagePassengerAircraft;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOTotalNetQuantityPerPackageCargoAircraftOnly;
        private System.Windows.Forms.Label labelTotalNetQuantityPerPackageCargoAircraftOnly;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIONetQuantityPerInnerPackage;
        private System.Windows.Forms.Label labelNetQuantityPerInnerPackageType;
        private System.Windows.Forms.ComboBox comboBoxInnerPackageTypeName;
        private System.Windows.Forms.Label labelTotalNetQuantityPerPackagePassengerAircraft;
    }
}
