namespace TELTATRA.PELSALIA.OBDALIO.View.Common.View
{
    partial class FormDangerousGood
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormDangerousGood));
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.buttonShowPackingInstructionPassengerAndCargoAircraft = new System.Windows.Forms.Button();
            this.textIOShippingExpression = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.label2 = new System.Windows.Forms.Label();
            this.labelCargoAircraftOnlyPackingInstruction = new System.Windows.Forms.Label();
            this.textIOCargoAircraftOnlyPackingInstruction = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelCargoAircraftOnlyNetQuantity = new System.Windows.Forms.Label();
            this.textIOCargoAircraftOnlyNetQuantity = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelCargoAircraftOnly = new System.Windows.Forms.Label();
            this.textIOPassengerAndCargoAircraftPackingInstruction = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelPassengerAndCargoAircraftNetQuantityPerPackage = new System.Windows.Forms.Label();
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelPassengerAndCargoAircraft = new System.Windows.Forms.Label();
            this.labelLimitedQuantityGrossWeightPerOuterPacking = new System.Windows.Forms.Label();
            this.textIOLimitedQuantityGrossWeightPerOuterPacking = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labeltextIOExceptedQuantityOuterPacking = new System.Windows.Forms.Label();
            this.textIOExceptedQuantityPerInnerPacking = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labeltextIOExceptedQuantityInnerPacking = new System.Windows.Forms.Label();
            this.textIOExceptedQuantityPerOuterPacking = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelLimitedQuantityPerOuterPacking = new System.Windows.Forms.Label();
            this.textIOLimitedQuantityPerOuterPacking = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelLimitedQuantityPerInnerPacking = new System.Windows.Forms.Label();
            this.textIOLimitedQuantityPerInnerPacking = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelExceptedQuantity = new System.Windows.Forms.Label();
            this.labelLimitedQuantity = new System.Windows.Forms.Label();
            this.textIOOtherProperty1 = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelOtherProperty1 = new System.Windows.Forms.Label();
            this.labelTransportStateMessage = new System.Windows.Forms.Label();
            this.labelTransportState = new System.Windows.Forms.Label();
            this.checkBoxIsHighRisk = new System.Windows.Forms.CheckBox();
            this.buttonRequestLabel = new System.Windows.Forms.Button();
            this.pictureBoxLabel4 = new System.Windows.Forms.PictureBox();
            this.pictureBoxLabel3 = new System.Windows.Forms.PictureBox();
            this.pictureBoxLabel2 = new System.Windows.Forms.PictureBox();
            this.textIOPackingGroup = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelPackingGroup = new System.Windows.Forms.Label();
            this.labelLabels = new System.Windows.Forms.Label();
            this.textIOClassificationCode = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOUnNumber = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelUnNumber = new System.Windows.Forms.Label();
            this.labelClassificationCode = new System.Windows.Forms.Label();
            this.textIOClass = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelClass = new System.Windows.Forms.Label();
            this.textIODescription = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelDescription = new System.Windows.Forms.Label();
            this.textIOProperShippingName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelProperShippingName = new System.Windows.Forms.Label();
            this.pictureBoxLabel1 = new System.Windows.Forms.PictureBox();
            this.pictureBoxLabel5 = new System.Windows.Forms.PictureBox();
            this.checkBoxIsNosRequired = new System.Windows.Forms.CheckBox();
            this.checkBoxIsMarinePollutant = new System.Windows.Forms.CheckBox();
            this.label1 = new System.Windows.Forms.Label();
            this.pictureBoxTransportState = new System.Windows.Forms.PictureBox();
            this.tableLayoutPanel1.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.panelFields.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxTransportState)).BeginInit();
            this.SuspendLayout();
            // 
            // tableLayoutPanel1
            // 
            resources.ApplyResources(this.tableLayoutPanel1, "tableLayoutPanel1");
            this.tableLayoutPanel1.Controls.Add(this.panelOkCancel, 0, 2);
            this.tableLayoutPanel1.Controls.Add(this.panelFields, 0, 0);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            // 
            // panelOkCancel
            // 
            this.panelOkCancel.Controls.Add(this.buttonCancel);
            resources.ApplyResources(this.panelOkCancel, "panelOkCancel");
            this.panelOkCancel.Name = "panelOkCancel";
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
            this.tableLayoutPanelFields.Controls.Add(this.buttonShowPackingInstructionPassengerAndCargoAircraft, 5, 11);
            this.tableLayoutPanelFields.Controls.Add(this.textIOShippingExpression, 1, 21);
            this.tableLayoutPanelFields.Controls.Add(this.label2, 0, 21);
            this.tableLayoutPanelFields.Controls.Add(this.labelCargoAircraftOnlyPackingInstruction, 5, 12);
            this.tableLayoutPanelFields.Controls.Add(this.textIOCargoAircraftOnlyPackingInstruction, 4, 12);
            this.tableLayoutPanelFields.Controls.Add(this.labelCargoAircraftOnlyNetQuantity, 2, 12);
            this.tableLayoutPanelFields.Controls.Add(this.textIOCargoAircraftOnlyNetQuantity, 1, 12);
            this.tableLayoutPanelFields.Controls.Add(this.labelCargoAircraftOnly, 0, 12);
            this.tableLayoutPanelFields.Controls.Add(this.textIOPassengerAndCargoAircraftPackingInstruction, 4, 11);
            this.tableLayoutPanelFields.Controls.Add(this.labelPassengerAndCargoAircraftNetQuantityPerPackage, 2, 11);
            this.tableLayoutPanelFields.Controls.Add(this.textIOPassengerAndCargoAircraftNetQuantityPerPackage, 1, 11);
            this.tableLayoutPanelFields.Controls.Add(this.labelPassengerAndCargoAircraft, 0, 11);
            this.tableLayoutPanelFields.Controls.Add(this.labelLimitedQuantityGrossWeightPerOuterPacking, 8, 10);
            this.tableLayoutPanelFields.Controls.Add(this.textIOLimitedQuantityGrossWeightPerOuterPacking, 7, 10);
            this.tableLayoutPanelFields.Controls.Add(this.labeltextIOExceptedQuantityOuterPacking, 2, 9);
            this.tableLayoutPanelFields.Controls.Add(this.textIOExceptedQuantityPerInnerPacking, 4, 9);
            this.tableLayoutPanelFields.Controls.Add(this.labeltextIOExceptedQuantityInnerPacking, 5, 9);
            this.tableLayoutPanelFields.Controls.Add(this.textIOExceptedQuantityPerOuterPacking, 1, 9);
            this.tableLayoutPanelFields.Controls.Add(this.labelLimitedQuantityPerOuterPacking, 2, 10);
            this.tableLayoutPanelFields.Controls.Add(this.textIOLimitedQuantityPerOuterPacking, 1, 10);
            this.tableLayoutPanelFields.Controls.Add(this.labelLimitedQuantityPerInnerPacking, 5, 10);
            this.tableLayoutPanelFields.Controls.Add(this.textIOLimitedQuantityPerInnerPacking, 4, 10);
            this.tableLayoutPanelFields.Controls.Add(this.labelExceptedQuantity, 0, 9);
            this.tableLayoutPanelFields.Controls.Add(this.labelLimitedQuantity, 0, 10);
            this.tableLayoutPanelFields.Controls.Add(this.textIOOtherProperty1, 1, 13);
            this.tableLayoutPanelFields.Controls.Add(this.labelOtherProperty1, 0, 13);
            this.tableLayoutPanelFields.Controls.Add(this.labelTransportStateMessage, 2, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelTransportState, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsHighRisk, 1, 14);
            this.tableLayoutPanelFields.Controls.Add(this.buttonRequestLabel, 1, 20);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabel4, 7, 15);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabel3, 5, 15);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabel2, 3, 15);
            this.tableLayoutPanelFields.Controls.Add(this.textIOPackingGroup, 1, 7);
            this.tableLayoutPanelFields.Controls.Add(this.labelPackingGroup, 0, 7);
            this.tableLayoutPanelFields.Controls.Add(this.labelLabels, 0, 15);
            this.tableLayoutPanelFields.Controls.Add(this.textIOClassificationCode, 1, 6);
            this.tableLayoutPanelFields.Controls.Add(this.textIOUnNumber, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelUnNumber, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelClassificationCode, 0, 6);
            this.tableLayoutPanelFields.Controls.Add(this.textIOClass, 1, 5);
            this.tableLayoutPanelFields.Controls.Add(this.labelClass, 0, 5);
            this.tableLayoutPanelFields.Controls.Add(this.textIODescription, 1, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelDescription, 0, 4);
            this.tableLayoutPanelFields.Controls.Add(this.textIOProperShippingName, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelProperShippingName, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabel1, 1, 15);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabel5, 9, 15);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsNosRequired, 1, 3);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsMarinePollutant, 1, 8);
            this.tableLayoutPanelFields.Controls.Add(this.label1, 1, 19);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxTransportState, 1, 0);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // buttonShowPackingInstructionPassengerAndCargoAircraft
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.buttonShowPackingInstructionPassengerAndCargoAircraft, 2);
            resources.ApplyResources(this.buttonShowPackingInstructionPassengerAndCargoAircraft, "buttonShowPackingInstructionPassengerAndCargoAircraft");
            this.buttonShowPackingInstructionPassengerAndCargoAircraft.Name = "buttonShowPackingInstructionPassengerAndCargoAircraft";
            this.buttonShowPackingInstructionPassengerAndCargoAircraft.UseVisualStyleBackColor = true;
            this.buttonShowPackingInstructionPassengerAndCargoAircraft.Click += new System.EventHandler(this.buttonShowPackingInstructionPassengerAndCargoAircraft_Click);
            // 
            // textIOShippingExpression
            // 
            this.textIOShippingExpression.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOShippingExpression.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOShippingExpression, 11);
            resources.ApplyResources(this.textIOShippingExpression, "textIOShippingExpression");
            this.textIOShippingExpression.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOShippingExpression.HelpText = "";
            this.textIOShippingExpression.InvalidInput = false;
            this.textIOShippingExpression.IsMandatoryField = false;
            this.textIOShippingExpression.MaxLength = 32767;
            this.textIOShippingExpression.Multiline = false;
            this.textIOShippingExpression.Name = "textIOShippingExpression";
            this.textIOShippingExpression.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOShippingExpression.PasswordChar = '\0';
            this.textIOShippingExpression.ReadOnly = true;
            this.textIOShippingExpression.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOShippingExpression.Value = "";
            // 
            // label2
            // 
            resources.ApplyResources(this.label2, "label2");
            this.label2.Name = "label2";
            // 
            // labelCargoAircraftOnlyPackingInstruction
            // 
            resources.ApplyResources(this.labelCargoAircraftOnlyPackingInstruction, "labelCargoAircraftOnlyPackingInstruction");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelCargoAircraftOnlyPackingInstruction, 2);
            this.labelCargoAircraftOnlyPackingInstruction.Name = "labelCargoAircraftOnlyPackingInstruction";
            // 
            // textIOCargoAircraftOnlyPackingInstruction
            // 
            this.textIOCargoAircraftOnlyPackingInstruction.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOCargoAircraftOnlyPackingInstruction.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOCargoAircraftOnlyPackingInstruction, "textIOCargoAircraftOnlyPackingInstruction");
            this.textIOCargoAircraftOnlyPackingInstruction.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOCargoAircraftOnlyPackingInstruction.HelpText = "";
            this.textIOCargoAircraftOnlyPackingInstruction.InvalidInput = false;
            this.textIOCargoAircraftOnlyPackingInstruction.IsMandatoryField = false;
            this.textIOCargoAircraftOnlyPackingInstruction.MaxLength = 32767;
            this.textIOCargoAircraftOnlyPackingInstruction.Multiline = false;
            this.textIOCargoAircraftOnlyPackingInstruction.Name = "textIOCargoAircraftOnlyPackingInstruction";
            this.textIOCargoAircraftOnlyPackingInstruction.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOCargoAircraftOnlyPackingInstruction.PasswordChar = '\0';
            this.textIOCargoAircraftOnlyPackingInstruction.ReadOnly = true;
            this.textIOCargoAircraftOnlyPackingInstruction.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textIOCargoAircraftOnlyPackingInstruction.Value = "";
            // 
            // labelCargoAircraftOnlyNetQuantity
            // 
            resources.ApplyResources(this.labelCargoAircraftOnlyNetQuantity, "labelCargoAircraftOnlyNetQuantity");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelCargoAircraftOnlyNetQuantity, 2);
            this.labelCargoAircraftOnlyNetQuantity.Name = "labelCargoAircraftOnlyNetQuantity";
            // 
            // textIOCargoAircraftOnlyNetQuantity
            // 
            this.textIOCargoAircraftOnlyNetQuantity.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOCargoAircraftOnlyNetQuantity.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOCargoAircraftOnlyNetQuantity, "textIOCargoAircraftOnlyNetQuantity");
            this.textIOCargoAircraftOnlyNetQuantity.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOCargoAircraftOnlyNetQuantity.HelpText = "";
            this.textIOCargoAircraftOnlyNetQuantity.InvalidInput = false;
            this.textIOCargoAircraftOnlyNetQuantity.IsMandatoryField = false;
            this.textIOCargoAircraftOnlyNetQuantity.MaxLength = 32767;
            this.textIOCargoAircraftOnlyNetQuantity.Multiline = false;
            this.textIOCargoAircraftOnlyNetQuantity.Name = "textIOCargoAircraftOnlyNetQuantity";
            this.textIOCargoAircraftOnlyNetQuantity.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOCargoAircraftOnlyNetQuantity.PasswordChar = '\0';
            this.textIOCargoAircraftOnlyNetQuantity.ReadOnly = true;
            this.textIOCargoAircraftOnlyNetQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textIOCargoAircraftOnlyNetQuantity.Value = "";
            // 
            // labelCargoAircraftOnly
            // 
            resources.ApplyResources(this.labelCargoAircraftOnly, "labelCargoAircraftOnly");
            this.labelCargoAircraftOnly.Name = "labelCargoAircraftOnly";
            // 
            // textIOPassengerAndCargoAircraftPackingInstruction
            // 
            this.textIOPassengerAndCargoAircraftPackingInstruction.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOPassengerAndCargoAircraftPackingInstruction.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOPassengerAndCargoAircraftPackingInstruction, "textIOPassengerAndCargoAircraftPackingInstruction");
            this.textIOPassengerAndCargoAircraftPackingInstruction.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOPassengerAndCargoAircraftPackingInstruction.HelpText = "";
            this.textIOPassengerAndCargoAircraftPackingInstruction.InvalidInput = false;
            this.textIOPassengerAndCargoAircraftPackingInstruction.IsMandatoryField = false;
            this.textIOPassengerAndCargoAircraftPackingInstruction.MaxLength = 32767;
            this.textIOPassengerAndCargoAircraftPackingInstruction.Multiline = false;
            this.textIOPassengerAndCargoAircraftPackingInstruction.Name = "textIOPassengerAndCargoAircraftPackingInstruction";
            this.textIOPassengerAndCargoAircraftPackingInstruction.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOPassengerAndCargoAircraftPackingInstruction.PasswordChar = '\0';
            this.textIOPassengerAndCargoAircraftPackingInstruction.ReadOnly = true;
            this.textIOPassengerAndCargoAircraftPackingInstruction.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textIOPassengerAndCargoAircraftPackingInstruction.Value = "";
            // 
            // labelPassengerAndCargoAircraftNetQuantityPerPackage
            // 
            resources.ApplyResources(this.labelPassengerAndCargoAircraftNetQuantityPerPackage, "labelPassengerAndCargoAircraftNetQuantityPerPackage");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelPassengerAndCargoAircraftNetQuantityPerPackage, 2);
            this.labelPassengerAndCargoAircraftNetQuantityPerPackage.Name = "labelPassengerAndCargoAircraftNetQuantityPerPackage";
            // 
            // textIOPassengerAndCargoAircraftNetQuantityPerPackage
            // 
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOPassengerAndCargoAircraftNetQuantityPerPackage, "textIOPassengerAndCargoAircraftNetQuantityPerPackage");
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.HelpText = "";
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.InvalidInput = false;
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.IsMandatoryField = false;
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.MaxLength = 32767;
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.Multiline = false;
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.Name = "textIOPassengerAndCargoAircraftNetQuantityPerPackage";
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.PasswordChar = '\0';
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.ReadOnly = true;
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textIOPassengerAndCargoAircraftNetQuantityPerPackage.Value = "";
            // 
            // labelPassengerAndCargoAircraft
            // 
            resources.ApplyResources(this.labelPassengerAndCargoAircraft, "labelPassengerAndCargoAircraft");
            this.labelPassengerAndCargoAircraft.Name = "labelPassengerAndCargoAircraft";
            // 
            // labelLimitedQuantityGrossWeightPerOuterPacking
            // 
            resources.ApplyResources(this.labelLimitedQuantityGrossWeightPerOuterPacking, "labelLimitedQuantityGrossWeightPerOuterPacking");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelLimitedQuantityGrossWeightPerOuterPacking, 2);
            this.labelLimitedQuantityGrossWeightPerOuterPacking.Name = "labelLimitedQuantityGrossWeightPerOuterPacking";
            // 
            // textIOLimitedQuantityGrossWeightPerOuterPacking
            // 
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOLimitedQuantityGrossWeightPerOuterPacking, "textIOLimitedQuantityGrossWeightPerOuterPacking");
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.HelpText = "";
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.InvalidInput = false;
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.IsMandatoryField = false;
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.MaxLength = 32767;
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.Multiline = false;
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.Name = "textIOLimitedQuantityGrossWeightPerOuterPacking";
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.PasswordChar = '\0';
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.ReadOnly = true;
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textIOLimitedQuantityGrossWeightPerOuterPacking.Value = "";
            // 
            // labeltextIOExceptedQuantityOuterPacking
            // 
            resources.ApplyResources(this.labeltextIOExceptedQuantityOuterPacking, "labeltextIOExceptedQuantityOuterPacking");
            this.tableLayoutPanelFields.SetColumnSpan(this.labeltextIOExceptedQuantityOuterPacking, 2);
            this.labeltextIOExceptedQuantityOuterPacking.Name = "labeltextIOExceptedQuantityOuterPacking";
            // 
            // textIOExceptedQuantityPerInnerPacking
            // 
            this.textIOExceptedQuantityPerInnerPacking.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOExceptedQuantityPerInnerPacking.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOExceptedQuantityPerInnerPacking, "textIOExceptedQuantityPerInnerPacking");
            this.textIOExceptedQuantityPerInnerPacking.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOExceptedQuantityPerInnerPacking.HelpText = "";
            this.textIOExceptedQuantityPerInnerPacking.InvalidInput = false;
            this.textIOExceptedQuantityPerInnerPacking.IsMandatoryField = false;
            this.textIOExceptedQuantityPerInnerPacking.MaxLength = 32767;
            this.textIOExceptedQuantityPerInnerPacking.Multiline = false;
            this.textIOExceptedQuantityPerInnerPacking.Name = "textIOExceptedQuantityPerInnerPacking";
            this.textIOExceptedQuantityPerInnerPacking.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOExceptedQuantityPerInnerPacking.PasswordChar = '\0';
            this.textIOExceptedQuantityPerInnerPacking.ReadOnly = true;
            this.textIOExceptedQuantityPerInnerPacking.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textIOExceptedQuantityPerInnerPacking.Value = "";
            // 
            // labeltextIOExceptedQuantityInnerPacking
            // 
            resources.ApplyResources(this.labeltextIOExceptedQuantityInnerPacking, "labeltextIOExceptedQuantityInnerPacking");
            this.tableLayoutPanelFields.SetColumnSpan(this.labeltextIOExceptedQuantityInnerPacking, 2);
            this.labeltextIOExceptedQuantityInnerPacking.Name = "labeltextIOExceptedQuantityInnerPacking";
            // 
            // textIOExceptedQuantityPerOuterPacking
            // 
            this.textIOExceptedQuantityPerOuterPacking.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOExceptedQuantityPerOuterPacking.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOExceptedQuantityPerOuterPacking, "textIOExceptedQuantityPerOuterPacking");
            this.textIOExceptedQuantityPerOuterPacking.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOExceptedQuantityPerOuterPacking.HelpText = "";
            this.textIOExceptedQuantityPerOuterPacking.InvalidInput = false;
            this.textIOExceptedQuantityPerOuterPacking.IsMandatoryField = false;
            this.textIOExceptedQuantityPerOuterPacking.MaxLength = 32767;
            this.textIOExceptedQuantityPerOuterPacking.Multiline = false;
            this.textIOExceptedQuantityPerOuterPacking.Name = "textIOExceptedQuantityPerOuterPacking";
            this.textIOExceptedQuantityPerOuterPacking.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOExceptedQuantityPerOuterPacking.PasswordChar = '\0';
            this.textIOExceptedQuantityPerOuterPacking.ReadOnly = true;
            this.textIOExceptedQuantityPerOuterPacking.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textIOExceptedQuantityPerOuterPacking.Value = "";
            // 
            // labelLimitedQuantityPerOuterPacking
            // 
            resources.ApplyResources(this.labelLimitedQuantityPerOuterPacking, "labelLimitedQuantityPerOuterPacking");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelLimitedQuantityPerOuterPacking, 2);
            this.labelLimitedQuantityPerOuterPacking.Name = "labelLimitedQuantityPerOuterPacking";
            // 
            // textIOLimitedQuantityPerOuterPacking
            // 
            this.textIOLimitedQuantityPerOuterPacking.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOLimitedQuantityPerOuterPacking.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOLimitedQuantityPerOuterPacking, "textIOLimitedQuantityPerOuterPacking");
            this.textIOLimitedQuantityPerOuterPacking.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOLimitedQuantityPerOuterPacking.HelpText = "";
            this.textIOLimitedQuantityPerOuterPacking.InvalidInput = false;
            this.textIOLimitedQuantityPerOuterPacking.IsMandatoryField = false;
            this.textIOLimitedQuantityPerOuterPacking.MaxLength = 32767;
            this.textIOLimitedQuantityPerOuterPacking.Multiline = false;
            this.textIOLimitedQuantityPerOuterPacking.Name = "textIOLimitedQuantityPerOuterPacking";
            this.textIOLimitedQuantityPerOuterPacking.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOLimitedQuantityPerOuterPacking.PasswordChar = '\0';
            this.textIOLimitedQuantityPerOuterPacking.ReadOnly = true;
            this.textIOLimitedQuantityPerOuterPacking.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textIOLimitedQuantityPerOuterPacking.Value = "";
            // 
            // labelLimitedQuantityPerInnerPacking
            // 
            resources.ApplyResources(this.labelLimitedQuantityPerInnerPacking, "labelLimitedQuantityPerInnerPacking");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelLimitedQuantityPerInnerPacking, 2);
            this.labelLimitedQuantityPerInnerPacking.Name = "labelLimitedQuantityPerInnerPacking";
            // 
            // textIOLimitedQuantityPerInnerPacking
            // 
            this.textIOLimitedQuantityPerInnerPacking.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOLimitedQuantityPerInnerPacking.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOLimitedQuantityPerInnerPacking, "textIOLimitedQuantityPerInnerPacking");
            this.textIOLimitedQuantityPerInnerPacking.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOLimitedQuantityPerInnerPacking.HelpText = "";
            this.textIOLimitedQuantityPerInnerPacking.InvalidInput = false;
            this.textIOLimitedQuantityPerInnerPacking.IsMandatoryField = false;
            this.textIOLimitedQuantityPerInnerPacking.MaxLength = 32767;
            this.textIOLimitedQuantityPerInnerPacking.Multiline = false;
            this.textIOLimitedQuantityPerInnerPacking.Name = "textIOLimitedQuantityPerInnerPacking";
            this.textIOLimitedQuantityPerInnerPacking.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOLimitedQuantityPerInnerPacking.PasswordChar = '\0';
            this.textIOLimitedQuantityPerInnerPacking.ReadOnly = true;
            this.textIOLimitedQuantityPerInnerPacking.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textIOLimitedQuantityPerInnerPacking.Value = "";
            // 
            // labelExceptedQuantity
            // 
            resources.ApplyResources(this.labelExceptedQuantity, "labelExceptedQuantity");
            this.labelExceptedQuantity.Name = "labelExceptedQuantity";
            // 
            // labelLimitedQuantity
            // 
            resources.ApplyResources(this.labelLimitedQuantity, "labelLimitedQuantity");
            this.labelLimitedQuantity.Name = "labelLimitedQuantity";
            // 
            // textIOOtherProperty1
            // 
            this.textIOOtherProperty1.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOOtherProperty1.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOOtherProperty1, 2);
            resources.ApplyResources(this.textIOOtherProperty1, "textIOOtherProperty1");
            this.textIOOtherProperty1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOOtherProperty1.HelpText = "";
            this.textIOOtherProperty1.InvalidInput = false;
            this.textIOOtherProperty1.IsMandatoryField = false;
            this.textIOOtherProperty1.MaxLength = 32767;
            this.textIOOtherProperty1.Multiline = false;
            this.textIOOtherProperty1.Name = "textIOOtherProperty1";
            this.textIOOtherProperty1.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOOtherProperty1.PasswordChar = '\0';
            this.textIOOtherProperty1.ReadOnly = true;
            this.textIOOtherProperty1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOOtherProperty1.Value = "";
            // 
            // labelOtherProperty1
            // 
            resources.ApplyResources(this.labelOtherProperty1, "labelOtherProperty1");
            this.labelOtherProperty1.Name = "labelOtherProperty1";
            // 
            // labelTransportStateMessage
            // 
            resources.ApplyResources(this.labelTransportStateMessage, "labelTransportStateMessage");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTransportStateMessage, 10);
            this.labelTransportStateMessage.Name = "labelTransportStateMessage";
            // 
            // labelTransportState
            // 
            resources.ApplyResources(this.labelTransportState, "labelTransportState");
            this.labelTransportState.Name = "labelTransportState";
            // 
            // checkBoxIsHighRisk
            // 
            resources.ApplyResources(this.checkBoxIsHighRisk, "checkBoxIsHighRisk");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIsHighRisk, 11);
            this.checkBoxIsHighRisk.Name = "checkBoxIsHighRisk";
            this.checkBoxIsHighRisk.UseVisualStyleBackColor = true;
            // 
            // buttonRequestLabel
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.buttonRequestLabel, 4);
            resources.ApplyResources(this.buttonRequestLabel, "buttonRequestLabel");
            this.buttonRequestLabel.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.CartSolid_16x16;
            this.buttonRequestLabel.Name = "buttonRequestLabel";
            this.buttonRequestLabel.UseVisualStyleBackColor = true;
            this.buttonRequestLabel.Click += new System.EventHandler(this.buttonRequestLabel_Click);
            // 
            // pictureBoxLabel4
            // 
            this.pictureBoxLabel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabel4, 2);
            this.pictureBoxLabel4.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabel4, "pictureBoxLabel4");
            this.pictureBoxLabel4.Name = "pictureBoxLabel4";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabel4, 4);
            this.pictureBoxLabel4.TabStop = false;
            this.pictureBoxLabel4.Click += new System.EventHandler(this.pictureBoxLabel_Click);
            // 
            // pictureBoxLabel3
            // 
            this.pictureBoxLabel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabel3, 2);
            this.pictureBoxLabel3.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabel3, "pictureBoxLabel3");
            this.pictureBoxLabel3.Name = "pictureBoxLabel3";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabel3, 4);
            this.pictureBoxLabel3.TabStop = false;
            this.pictureBoxLabel3.Click += new System.EventHandler(this.pictureBoxLabel_Click);
            // 
            // pictureBoxLabel2
            // 
            this.pictureBoxLabel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabel2, 2);
            this.pictureBoxLabel2.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabel2, "pictureBoxLabel2");
            this.pictureBoxLabel2.Name = "pictureBoxLabel2";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabel2, 4);
            this.pictureBoxLabel2.TabStop = false;
            this.pictureBoxLabel2.Click += new System.EventHandler(this.pictureBoxLabel_Click);
            // 
            // textIOPackingGroup
            // 
            this.textIOPackingGroup.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOPackingGroup.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOPackingGroup, "textIOPackingGroup");
            this.textIOPackingGroup.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOPackingGroup.HelpText = "";
            this.textIOPackingGroup.InvalidInput = false;
            this.textIOPackingGroup.IsMandatoryField = false;
            this.textIOPackingGroup.MaxLength = 32767;
            this.textIOPackingGroup.Multiline = false;
            this.textIOPackingGroup.Name = "textIOPackingGroup";
            this.textIOPackingGroup.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOPackingGroup.PasswordChar = '\0';
            this.textIOPackingGroup.ReadOnly = true;
            this.textIOPackingGroup.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOPackingGroup.Value = "";
            // 
            // labelPackingGroup
            // 
            resources.ApplyResources(this.labelPackingGroup, "labelPackingGroup");
            this.labelPackingGroup.Name = "labelPackingGroup";
            // 
            // labelLabels
            // 
            resources.ApplyResources(this.labelLabels, "labelLabels");
            this.labelLabels.Name = "labelLabels";
            // 
            // textIOClassificationCode
            // 
            this.textIOClassificationCode.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOClassificationCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOClassificationCode, "textIOClassificationCode");
            this.textIOClassificationCode.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOClassificationCode.HelpText = "";
            this.textIOClassificationCode.InvalidInput = false;
            this.textIOClassificationCode.IsMandatoryField = false;
            this.textIOClassificationCode.MaxLength = 32767;
            this.textIOClassificationCode.Multiline = false;
            this.textIOClassificationCode.Name = "textIOClassificationCode";
            this.textIOClassificationCode.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOClassificationCode.PasswordChar = '\0';
            this.textIOClassificationCode.ReadOnly = true;
            this.textIOClassificationCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOClassificationCode.Value = "";
            // 
            // textIOUnNumber
            // 
            this.textIOUnNumber.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOUnNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOUnNumber, "textIOUnNumber");
            this.textIOUnNumber.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOUnNumber.HelpText = "";
            this.textIOUnNumber.InvalidInput = false;
            this.textIOUnNumber.IsMandatoryField = false;
            this.textIOUnNumber.MaxLength = 32767;
            this.textIOUnNumber.Multiline = false;
            this.textIOUnNumber.Name = "textIOUnNumber";
            this.textIOUnNumber.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOUnNumber.PasswordChar = '\0';
            this.textIOUnNumber.ReadOnly = true;
            this.textIOUnNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOUnNumber.Value = "";
            // 
            // labelUnNumber
            // 
            resources.ApplyResources(this.labelUnNumber, "labelUnNumber");
            this.labelUnNumber.Name = "labelUnNumber";
            // 
            // labelClassificationCode
            // 
            resources.ApplyResources(this.labelClassificationCode, "labelClassificationCode");
            this.labelClassificationCode.Name = "labelClassificationCode";
            // 
            // textIOClass
            // 
            this.textIOClass.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOClass.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOClass, "textIOClass");
            this.textIOClass.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOClass.HelpText = "";
            this.textIOClass.InvalidInput = false;
            this.textIOClass.IsMandatoryField = false;
            this.textIOClass.MaxLength = 32767;
            this.textIOClass.Multiline = false;
            this.textIOClass.Name = "textIOClass";
            this.textIOClass.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOClass.PasswordChar = '\0';
            this.textIOClass.ReadOnly = true;
            this.textIOClass.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOClass.Value = "";
            // 
            // labelClass
            // 
            resources.ApplyResources(this.labelClass, "labelClass");
            this.labelClass.Name = "labelClass";
            // 
            // textIODescription
            // 
            this.textIODescription.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIODescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIODescription, 11);
            resources.ApplyResources(this.textIODescription, "textIODescription");
            this.textIODescription.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIODescription.HelpText = "";
            this.textIODescription.InvalidInput = false;
            this.textIODescription.IsMandatoryField = false;
            this.textIODescription.MaxLength = 32767;
            this.textIODescription.Multiline = false;
            this.textIODescription.Name = "textIODescription";
            this.textIODescription.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIODescription.PasswordChar = '\0';
            this.textIODescription.ReadOnly = true;
            this.textIODescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIODescription.Value = "";
            // 
            // labelDescription
            // 
            resources.ApplyResources(this.labelDescription, "labelDescription");
            this.labelDescription.Name = "labelDescription";
            // 
            // textIOProperShippingName
            // 
            this.textIOProperShippingName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOProperShippingName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOProperShippingName, 11);
            resources.ApplyResources(this.textIOProperShippingName, "textIOProperShippingName");
            this.textIOProperShippingName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOProperShippingName.HelpText = "";
            this.textIOProperShippingName.InvalidInput = false;
            this.textIOProperShippingName.IsMandatoryField = false;
            this.textIOProperShippingName.MaxLength = 32767;
            this.textIOProperShippingName.Multiline = false;
            this.textIOProperShippingName.Name = "textIOProperShippingName";
            this.textIOProperShippingName.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOProperShippingName.PasswordChar = '\0';
            this.textIOProperShippingName.ReadOnly = true;
            this.textIOProperShippingName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOProperShippingName.Value = "";
            // 
            // labelProperShippingName
            // 
            resources.ApplyResources(this.labelProperShippingName, "labelProperShippingName");
            this.labelProperShippingName.Name = "labelProperShippingName";
            // 
            // pictureBoxLabel1
            // 
            this.pictureBoxLabel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabel1, 2);
            this.pictureBoxLabel1.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabel1, "pictureBoxLabel1");
            this.pictureBoxLabel1.Name = "pictureBoxLabel1";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabel1, 4);
            this.pictureBoxLabel1.TabStop = false;
            this.pictureBoxLabel1.Click += new System.EventHandler(this.pictureBoxLabel_Click);
            // 
            // pictureBoxLabel5
            // 
            this.pictureBoxLabel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabel5, 2);
            this.pictureBoxLabel5.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabel5, "pictureBoxLabel5");
            this.pictureBoxLabel5.Name = "pictureBoxLabel5";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabel5, 4);
            this.pictureBoxLabel5.TabStop = false;
            this.pictureBoxLabel5.Click += new System.EventHandler(this.pictureBoxLabel_Click);
            // 
            // checkBoxIsNosRequired
            // 
            resources.ApplyResources(this.checkBoxIsNosRequired, "checkBoxIsNosRequired");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIsNosRequired, 11);
            this.checkBoxIsNosRequired.Name = "checkBoxIsNosRequired";
            this.checkBoxIsNosRequired.UseVisualStyleBackColor = true;
            // 
            // checkBoxIsMarinePollutant
            // 
            resources.ApplyResources(this.checkBoxIsMarinePollutant, "checkBoxIsMarinePollutant");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIsMarinePollutant, 11);
            this.checkBoxIsMarinePollutant.Name = "checkBoxIsMarinePollutant";
            this.checkBoxIsMarinePollutant.UseVisualStyleBackColor = true;
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.tableLayoutPanelFields.SetColumnSpan(this.label1, 11);
            this.label1.ForeColor = System.Drawing.Color.Blue;
            this.label1.Name = "label1";
            // 
            // pictureBoxTransportState
            // 
            resources.ApplyResources(this.pictureBoxTransportState, "pictureBoxTransportState");
            this.pictureBoxTransportState.Name = "pictureBoxTransportState";
            this.pictureBoxTransportState.TabStop = false;
            // 
            // FormDangerousGood
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanel1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "FormDangerousGood";
            this.tableLayoutPanel1.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxTransportState)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.Panel panelFields;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOPackingGroup;
        private System.Windows.Forms.Label labelPackingGroup;
        private System.Windows.Forms.Label labelLabels;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOClassificationCode;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOUnNumber;
        private System.Windows.Forms.Label labelUnNumber;
        private System.Windows.Forms.Label labelClassificationCode;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOClass;
        private System.Windows.Forms.Label labelClass;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIODescription;
        private System.Windows.Forms.Label labelDescription;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOProperShippingName;
        private System.Windows.Forms.Label labelProperShippingName;
        private System.Windows.Forms.PictureBox pictureBoxLabel1;
        private System.Windows.Forms.PictureBox pictureBoxLabel5;
        private System.Windows.Forms.CheckBox checkBoxIsNosRequired;
        private System.Windows.Forms.CheckBox checkBoxIsMarinePollutant;
        private System.Windows.Forms.PictureBox pictureBoxLabel4;
        private System.Windows.Forms.PictureBox pictureBoxLabel3;
        private System.Windows.Forms.PictureBox pictureBoxLabel2;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Button buttonRequestLabel;
        private System.Windows.Forms.CheckBox checkBoxIsHighRisk;
        private System.Windows.Forms.Label labelTransportState;
        private System.Windows.Forms.PictureBox pictureBoxTransportState;
        private System.Windows.Forms.Label labelTransportStateMessage;
        private System.Windows.Forms.Label labelOtherProperty1;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOOtherProperty1;
        private System.Windows.Forms.Label labelLimitedQuantityPerOuterPacking;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOLimitedQuantityPerOuterPacking;
        private System.Windows.Forms.Label labelLimitedQuantityPerInnerPacking;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOLimitedQuantityPerInnerPacking;
        private System.Windows.Forms.Label labelExceptedQuantity;
        private System.Windows.Forms.Label labelLimitedQuantity;
        private System.Windows.Forms.Label labeltextIOExceptedQuantityOuterPacking;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOExceptedQuantityPerInnerPacking;
        private System.Windows.Forms.Label labeltextIOExceptedQuantityInnerPacking;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOExceptedQuantityPerOuterPacking;
        private System.Windows.Forms.Label labelLimitedQuantityGrossWeightPerOuterPacking;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOLimitedQuantityGrossWeightPerOuterPacking;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOPassengerAndCargoAircraftPackingInstruction;
        private System.Windows.Forms.Label labelPassengerAndCargoAircraftNetQuantityPerPackage;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOPassengerAndCargoAircraftNetQuantityPerPackage;
        private System.Windows.Forms.Label labelPassengerAndCargoAircraft;
        private System.Windows.Forms.Label labelCargoAircraftOnlyNetQuantity;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOCargoAircraftOnlyNetQuantity;
        private System.Windows.Forms.Label labelCargoAircraftOnly;
        private System.Windows.Forms.Label labelCargoAircraftOnlyPackingInstruction;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOCargoAircraftOnlyPackingInstruction;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOShippingExpression;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Button buttonShowPackingInstructionPassengerAndCargoAircraft;
    }
}
