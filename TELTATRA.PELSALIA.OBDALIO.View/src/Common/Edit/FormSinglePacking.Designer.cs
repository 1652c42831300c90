namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    partial class FormSinglePacking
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormSinglePacking));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonOk = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.checkBoxIsSalvagePackaging = new System.Windows.Forms.CheckBox();
            this.checkBoxIsEmpty = new System.Windows.Forms.CheckBox();
            this.checkBoxIsWaist = new System.Windows.Forms.CheckBox();
            this.comboBoxSegregationGroup = new System.Windows.Forms.ComboBox();
            this.labelSegregationGroup = new System.Windows.Forms.Label();
            this.checkBoxUseAlternativePackagingType = new System.Windows.Forms.CheckBox();
            this.checkBoxHasNoFlashpoint = new System.Windows.Forms.CheckBox();
            this.checkBoxLithiumBatteryShipmentModeIB = new System.Windows.Forms.CheckBox();
            this.pictureBoxExemptionQuantityState = new System.Windows.Forms.PictureBox();
            this.labelLithiumbatteryShippingMode = new System.Windows.Forms.Label();
            this.labelTitlePreview = new System.Windows.Forms.Label();
            this.checkBoxUseRuleCargoAircraftOnly = new System.Windows.Forms.CheckBox();
            this.labelFlashpointUnit = new System.Windows.Forms.Label();
            this.textIOFlashpoint = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelFlashpoint = new System.Windows.Forms.Label();
            this.textIOAlternativeProperShippingName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.linkLabelAlternativeProperShippingName = new System.Windows.Forms.LinkLabel();
            this.checkBoxUseAlternativeProperShippingName = new System.Windows.Forms.CheckBox();
            this.comboBoxOuterPackagingTypeUnCode = new System.Windows.Forms.ComboBox();
            this.labelTransportCategoryValue = new System.Windows.Forms.Label();
            this.labelTransportCategoryAndExemptionQuantity = new System.Windows.Forms.Label();
            this.radioButtonQuantityTotal = new System.Windows.Forms.RadioButton();
            this.labelKindOfQuantity = new System.Windows.Forms.Label();
            this.pictureBoxLabel7 = new System.Windows.Forms.PictureBox();
            this.pictureBoxLabel6 = new System.Windows.Forms.PictureBox();
            this.pictureBoxLabel5 = new System.Windows.Forms.PictureBox();
            this.pictureBoxLabel4 = new System.Windows.Forms.PictureBox();
            this.pictureBoxLabel3 = new System.Windows.Forms.PictureBox();
            this.pictureBoxLabel2 = new System.Windows.Forms.PictureBox();
            this.labelPreviewLabeling = new System.Windows.Forms.Label();
            this.comboBoxNetVolumeUnit = new System.Windows.Forms.ComboBox();
            this.textIONetVolumeValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelUseRuleAir = new System.Windows.Forms.Label();
            this.textBoxPreviewShippingPaperEntry = new System.Windows.Forms.TextBox();
            this.linkLabelOuterPackageCountAndType = new System.Windows.Forms.LinkLabel();
            this.linkLabelNetExplosiveMass = new System.Windows.Forms.LinkLabel();
            this.comboBoxGrossWeightUnit = new System.Windows.Forms.ComboBox();
            this.textIOGrossWeightValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelGrossWeightQuantity = new System.Windows.Forms.Label();
            this.labelExemptionQuantitySumValue = new System.Windows.Forms.Label();
            this.labelSeparatorTransportCategoryExemptionQuantitySum = new System.Windows.Forms.Label();
            this.labelTitleRules = new System.Windows.Forms.Label();
            this.comboBoxNetExplosiveMassUnit = new System.Windows.Forms.ComboBox();
            this.textIONetExplosiveMassValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.comboBoxNetWeightUnit = new System.Windows.Forms.ComboBox();
            this.textIONetWeightValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelOuterPackagingNetQuantity = new System.Windows.Forms.Label();
            this.labelTitlePacking = new System.Windows.Forms.Label();
            this.labelTitleArticle = new System.Windows.Forms.Label();
            this.labelAdditionalProperties = new System.Windows.Forms.Label();
            this.buttonChangeDangerousGood = new System.Windows.Forms.Button();
            this.buttonChangeArticle = new System.Windows.Forms.Button();
            this.textIODangerousGoodIdentification = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelDangerousGoodIdentification = new System.Windows.Forms.Label();
            this.textIOArticleName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOArticleNumber = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelArticle = new System.Windows.Forms.Label();
            this.comboBoxOuterPackagingTypeName = new System.Windows.Forms.ComboBox();
            this.textIOTechnicalName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelTechnicalName = new System.Windows.Forms.Label();
            this.labelPreviewShippingPaperEntry = new System.Windows.Forms.Label();
            this.checkBoxIsEnvironmentallyHazardous = new System.Windows.Forms.CheckBox();
            this.numericUpDownCountOfOuterPacking = new System.Windows.Forms.NumericUpDown();
            this.pictureBoxLabel1 = new System.Windows.Forms.PictureBox();
            this.radioButtonQuantityPerArticle = new System.Windows.Forms.RadioButton();
            this.tableLayoutPanelMain.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.panelFields.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxExemptionQuantityState)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel7)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel6)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownCountOfOuterPacking)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel1)).BeginInit();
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
            this.panelOkCancel.Controls.Add(this.buttonOk);
            this.panelOkCancel.Controls.Add(this.buttonCancel);
            resources.ApplyResources(this.panelOkCancel, "panelOkCancel");
            this.panelOkCancel.Name = "panelOkCancel";
            // 
            // buttonOk
            // 
            resources.ApplyResources(this.buttonOk, "buttonOk");
            this.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOk.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Tick_18x18;
            this.buttonOk.Name = "buttonOk";
            this.buttonOk.UseVisualStyleBackColor = true;
            // 
            // buttonCancel
            // 
            resources.ApplyResources(this.buttonCancel, "buttonCancel");
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.X_Mark_18x18;
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.UseVisualStyleBackColor = true;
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
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsSalvagePackaging, 6, 10);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsEmpty, 1, 10);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsWaist, 6, 6);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxSegregationGroup, 1, 8);
            this.tableLayoutPanelFields.Controls.Add(this.labelSegregationGroup, 0, 8);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxUseAlternativePackagingType, 1, 13);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxHasNoFlashpoint, 4, 7);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxLithiumBatteryShipmentModeIB, 1, 21);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxExemptionQuantityState, 5, 18);
            this.tableLayoutPanelFields.Controls.Add(this.labelLithiumbatteryShippingMode, 0, 21);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitlePreview, 0, 22);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxUseRuleCargoAircraftOnly, 1, 20);
            this.tableLayoutPanelFields.Controls.Add(this.labelFlashpointUnit, 2, 7);
            this.tableLayoutPanelFields.Controls.Add(this.textIOFlashpoint, 1, 7);
            this.tableLayoutPanelFields.Controls.Add(this.labelFlashpoint, 0, 7);
            this.tableLayoutPanelFields.Controls.Add(this.textIOAlternativeProperShippingName, 1, 4);
            this.tableLayoutPanelFields.Controls.Add(this.linkLabelAlternativeProperShippingName, 0, 3);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxUseAlternativeProperShippingName, 1, 3);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxOuterPackagingTypeUnCode, 1, 12);
            this.tableLayoutPanelFields.Controls.Add(this.labelTransportCategoryValue, 1, 18);
            this.tableLayoutPanelFields.Controls.Add(this.labelTransportCategoryAndExemptionQuantity, 0, 18);
            this.tableLayoutPanelFields.Controls.Add(this.radioButtonQuantityTotal, 6, 14);
            this.tableLayoutPanelFields.Controls.Add(this.labelKindOfQuantity, 0, 14);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabel7, 11, 26);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabel6, 10, 26);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabel5, 8, 26);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabel4, 6, 26);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabel3, 4, 26);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabel2, 2, 26);
            this.tableLayoutPanelFields.Controls.Add(this.labelPreviewLabeling, 0, 26);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxNetVolumeUnit, 7, 15);
            this.tableLayoutPanelFields.Controls.Add(this.textIONetVolumeValue, 5, 15);
            this.tableLayoutPanelFields.Controls.Add(this.labelUseRuleAir, 0, 20);
            this.tableLayoutPanelFields.Controls.Add(this.textBoxPreviewShippingPaperEntry, 1, 23);
            this.tableLayoutPanelFields.Controls.Add(this.linkLabelOuterPackageCountAndType, 0, 11);
            this.tableLayoutPanelFields.Controls.Add(this.linkLabelNetExplosiveMass, 0, 17);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxGrossWeightUnit, 3, 16);
            this.tableLayoutPanelFields.Controls.Add(this.textIOGrossWeightValue, 1, 16);
            this.tableLayoutPanelFields.Controls.Add(this.labelGrossWeightQuantity, 0, 16);
            this.tableLayoutPanelFields.Controls.Add(this.labelExemptionQuantitySumValue, 3, 18);
            this.tableLayoutPanelFields.Controls.Add(this.labelSeparatorTransportCategoryExemptionQuantitySum, 2, 18);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleRules, 0, 19);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxNetExplosiveMassUnit, 3, 17);
            this.tableLayoutPanelFields.Controls.Add(this.textIONetExplosiveMassValue, 1, 17);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxNetWeightUnit, 3, 15);
            this.tableLayoutPanelFields.Controls.Add(this.textIONetWeightValue, 1, 15);
            this.tableLayoutPanelFields.Controls.Add(this.labelOuterPackagingNetQuantity, 0, 15);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitlePacking, 0, 9);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleArticle, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelAdditionalProperties, 0, 6);
            this.tableLayoutPanelFields.Controls.Add(this.buttonChangeDangerousGood, 13, 2);
            this.tableLayoutPanelFields.Controls.Add(this.buttonChangeArticle, 13, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIODangerousGoodIdentification, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelDangerousGoodIdentification, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textIOArticleName, 6, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIOArticleNumber, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelArticle, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxOuterPackagingTypeName, 3, 11);
            this.tableLayoutPanelFields.Controls.Add(this.textIOTechnicalName, 1, 5);
            this.tableLayoutPanelFields.Controls.Add(this.labelTechnicalName, 0, 5);
            this.tableLayoutPanelFields.Controls.Add(this.labelPreviewShippingPaperEntry, 0, 23);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsEnvironmentallyHazardous, 1, 6);
            this.tableLayoutPanelFields.Controls.Add(this.numericUpDownCountOfOuterPacking, 1, 11);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabel1, 1, 26);
            this.tableLayoutPanelFields.Controls.Add(this.radioButtonQuantityPerArticle, 1, 14);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // checkBoxIsSalvagePackaging
            // 
            resources.ApplyResources(this.checkBoxIsSalvagePackaging, "checkBoxIsSalvagePackaging");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIsSalvagePackaging, 5);
            this.checkBoxIsSalvagePackaging.Name = "checkBoxIsSalvagePackaging";
            this.checkBoxIsSalvagePackaging.UseVisualStyleBackColor = true;
            // 
            // checkBoxIsEmpty
            // 
            resources.ApplyResources(this.checkBoxIsEmpty, "checkBoxIsEmpty");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIsEmpty, 5);
            this.checkBoxIsEmpty.Name = "checkBoxIsEmpty";
            this.checkBoxIsEmpty.UseVisualStyleBackColor = true;
            // 
            // checkBoxIsWaist
            // 
            resources.ApplyResources(this.checkBoxIsWaist, "checkBoxIsWaist");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIsWaist, 3);
            this.checkBoxIsWaist.Name = "checkBoxIsWaist";
            this.checkBoxIsWaist.UseVisualStyleBackColor = true;
            // 
            // comboBoxSegregationGroup
            // 
            this.comboBoxSegregationGroup.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
            this.comboBoxSegregationGroup.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxSegregationGroup, 12);
            resources.ApplyResources(this.comboBoxSegregationGroup, "comboBoxSegregationGroup");
            this.comboBoxSegregationGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxSegregationGroup.FormattingEnabled = true;
            this.comboBoxSegregationGroup.Name = "comboBoxSegregationGroup";
            // 
            // labelSegregationGroup
            // 
            resources.ApplyResources(this.labelSegregationGroup, "labelSegregationGroup");
            this.labelSegregationGroup.Name = "labelSegregationGroup";
            // 
            // checkBoxUseAlternativePackagingType
            // 
            resources.ApplyResources(this.checkBoxUseAlternativePackagingType, "checkBoxUseAlternativePackagingType");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxUseAlternativePackagingType, 13);
            this.checkBoxUseAlternativePackagingType.Name = "checkBoxUseAlternativePackagingType";
            this.checkBoxUseAlternativePackagingType.UseVisualStyleBackColor = true;
            this.checkBoxUseAlternativePackagingType.Click += new System.EventHandler(this.checkBoxUseAlternativePackagingType_Click);
            // 
            // checkBoxHasNoFlashpoint
            // 
            resources.ApplyResources(this.checkBoxHasNoFlashpoint, "checkBoxHasNoFlashpoint");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxHasNoFlashpoint, 5);
            this.checkBoxHasNoFlashpoint.Name = "checkBoxHasNoFlashpoint";
            this.checkBoxHasNoFlashpoint.UseVisualStyleBackColor = true;
            // 
            // checkBoxLithiumBatteryShipmentModeIB
            // 
            resources.ApplyResources(this.checkBoxLithiumBatteryShipmentModeIB, "checkBoxLithiumBatteryShipmentModeIB");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxLithiumBatteryShipmentModeIB, 8);
            this.checkBoxLithiumBatteryShipmentModeIB.Name = "checkBoxLithiumBatteryShipmentModeIB";
            this.checkBoxLithiumBatteryShipmentModeIB.UseVisualStyleBackColor = true;
            // 
            // pictureBoxExemptionQuantityState
            // 
            this.pictureBoxExemptionQuantityState.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxExemptionQuantityState, "pictureBoxExemptionQuantityState");
            this.pictureBoxExemptionQuantityState.Name = "pictureBoxExemptionQuantityState";
            this.pictureBoxExemptionQuantityState.TabStop = false;
            // 
            // labelLithiumbatteryShippingMode
            // 
            resources.ApplyResources(this.labelLithiumbatteryShippingMode, "labelLithiumbatteryShippingMode");
            this.labelLithiumbatteryShippingMode.Name = "labelLithiumbatteryShippingMode";
            // 
            // labelTitlePreview
            // 
            resources.ApplyResources(this.labelTitlePreview, "labelTitlePreview");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitlePreview, 14);
            this.labelTitlePreview.Name = "labelTitlePreview";
            // 
            // checkBoxUseRuleCargoAircraftOnly
            // 
            resources.ApplyResources(this.checkBoxUseRuleCargoAircraftOnly, "checkBoxUseRuleCargoAircraftOnly");
            this.checkBoxUseRuleCargoAircraftOnly.BackColor = System.Drawing.Color.WhiteSmoke;
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxUseRuleCargoAircraftOnly, 8);
            this.checkBoxUseRuleCargoAircraftOnly.ForeColor = System.Drawing.SystemColors.ControlText;
            this.checkBoxUseRuleCargoAircraftOnly.Name = "checkBoxUseRuleCargoAircraftOnly";
            this.checkBoxUseRuleCargoAircraftOnly.UseVisualStyleBackColor = false;
            // 
            // labelFlashpointUnit
            // 
            resources.ApplyResources(this.labelFlashpointUnit, "labelFlashpointUnit");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelFlashpointUnit, 2);
            this.labelFlashpointUnit.Name = "labelFlashpointUnit";
            // 
            // textIOFlashpoint
            // 
            this.textIOFlashpoint.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOFlashpoint.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOFlashpoint, "textIOFlashpoint");
            this.textIOFlashpoint.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOFlashpoint.HelpText = "";
            this.textIOFlashpoint.InvalidInput = false;
            this.textIOFlashpoint.IsMandatoryField = false;
            this.textIOFlashpoint.MaxLength = 32767;
            this.textIOFlashpoint.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOFlashpoint.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOFlashpoint.Multiline = false;
            this.textIOFlashpoint.Name = "textIOFlashpoint";
            this.textIOFlashpoint.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOFlashpoint.PasswordChar = '\0';
            this.textIOFlashpoint.ReadOnly = false;
            this.textIOFlashpoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textIOFlashpoint.Value = "";
            // 
            // labelFlashpoint
            // 
            resources.ApplyResources(this.labelFlashpoint, "labelFlashpoint");
            this.labelFlashpoint.Name = "labelFlashpoint";
            // 
            // textIOAlternativeProperShippingName
            // 
            this.textIOAlternativeProperShippingName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOAlternativeProperShippingName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOAlternativeProperShippingName, 12);
            resources.ApplyResources(this.textIOAlternativeProperShippingName, "textIOAlternativeProperShippingName");
            this.textIOAlternativeProperShippingName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOAlternativeProperShippingName.HelpText = "";
            this.textIOAlternativeProperShippingName.InvalidInput = false;
            this.textIOAlternativeProperShippingName.IsMandatoryField = false;
            this.textIOAlternativeProperShippingName.MaxLength = 32767;
            this.textIOAlternativeProperShippingName.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOAlternativeProperShippingName.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOAlternativeProperShippingName.Multiline = false;
            this.textIOAlternativeProperShippingName.Name = "textIOAlternativeProperShippingName";
            this.textIOAlternativeProperShippingName.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOAlternativeProperShippingName.PasswordChar = '\0';
            this.textIOAlternativeProperShippingName.ReadOnly = false;
            this.textIOAlternativeProperShippingName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOAlternativeProperShippingName.Value = "";
            // 
            // linkLabelAlternativeProperShippingName
            // 
            resources.ApplyResources(this.linkLabelAlternativeProperShippingName, "linkLabelAlternativeProperShippingName");
            this.linkLabelAlternativeProperShippingName.Name = "linkLabelAlternativeProperShippingName";
            this.linkLabelAlternativeProperShippingName.TabStop = true;
            this.linkLabelAlternativeProperShippingName.UseCompatibleTextRendering = true;
            this.linkLabelAlternativeProperShippingName.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel_LinkClicked);
            // 
            // checkBoxUseAlternativeProperShippingName
            // 
            resources.ApplyResources(this.checkBoxUseAlternativeProperShippingName, "checkBoxUseAlternativeProperShippingName");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxUseAlternativeProperShippingName, 13);
            this.checkBoxUseAlternativeProperShippingName.Name = "checkBoxUseAlternativeProperShippingName";
            this.checkBoxUseAlternativeProperShippingName.UseVisualStyleBackColor = true;
            this.checkBoxUseAlternativeProperShippingName.Click += new System.EventHandler(this.checkBoxUseAlternativeProperShippingName_Click);
            // 
            // comboBoxOuterPackagingTypeUnCode
            // 
            this.comboBoxOuterPackagingTypeUnCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
            this.comboBoxOuterPackagingTypeUnCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxOuterPackagingTypeUnCode, 12);
            resources.ApplyResources(this.comboBoxOuterPackagingTypeUnCode, "comboBoxOuterPackagingTypeUnCode");
            this.comboBoxOuterPackagingTypeUnCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxOuterPackagingTypeUnCode.FormattingEnabled = true;
            this.comboBoxOuterPackagingTypeUnCode.Name = "comboBoxOuterPackagingTypeUnCode";
            // 
            // labelTransportCategoryValue
            // 
            resources.ApplyResources(this.labelTransportCategoryValue, "labelTransportCategoryValue");
            this.labelTransportCategoryValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelTransportCategoryValue.Name = "labelTransportCategoryValue";
            // 
            // labelTransportCategoryAndExemptionQuantity
            // 
            resources.ApplyResources(this.labelTransportCategoryAndExemptionQuantity, "labelTransportCategoryAndExemptionQuantity");
            this.labelTransportCategoryAndExemptionQuantity.Name = "labelTransportCategoryAndExemptionQuantity";
            // 
            // radioButtonQuantityTotal
            // 
            resources.ApplyResources(this.radioButtonQuantityTotal, "radioButtonQuantityTotal");
            this.tableLayoutPanelFields.SetColumnSpan(this.radioButtonQuantityTotal, 5);
            this.radioButtonQuantityTotal.Name = "radioButtonQuantityTotal";
            this.radioButtonQuantityTotal.UseVisualStyleBackColor = true;
            this.radioButtonQuantityTotal.CheckedChanged += new System.EventHandler(this.radioButtonQuantityTotal_CheckedChanged);
            // 
            // labelKindOfQuantity
            // 
            resources.ApplyResources(this.labelKindOfQuantity, "labelKindOfQuantity");
            this.labelKindOfQuantity.Name = "labelKindOfQuantity";
            // 
            // pictureBoxLabel7
            // 
            this.pictureBoxLabel7.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabel7, "pictureBoxLabel7");
            this.pictureBoxLabel7.Name = "pictureBoxLabel7";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabel7, 2);
            this.pictureBoxLabel7.TabStop = false;
            // 
            // pictureBoxLabel6
            // 
            this.pictureBoxLabel6.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabel6, "pictureBoxLabel6");
            this.pictureBoxLabel6.Name = "pictureBoxLabel6";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabel6, 2);
            this.pictureBoxLabel6.TabStop = false;
            // 
            // pictureBoxLabel5
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabel5, 2);
            this.pictureBoxLabel5.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabel5, "pictureBoxLabel5");
            this.pictureBoxLabel5.Name = "pictureBoxLabel5";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabel5, 2);
            this.pictureBoxLabel5.TabStop = false;
            // 
            // pictureBoxLabel4
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabel4, 2);
            this.pictureBoxLabel4.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabel4, "pictureBoxLabel4");
            this.pictureBoxLabel4.Name = "pictureBoxLabel4";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabel4, 2);
            this.pictureBoxLabel4.TabStop = false;
            // 
            // pictureBoxLabel3
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabel3, 2);
            this.pictureBoxLabel3.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabel3, "pictureBoxLabel3");
            this.pictureBoxLabel3.Name = "pictureBoxLabel3";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabel3, 2);
            this.pictureBoxLabel3.TabStop = false;
            // 
            // pictureBoxLabel2
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabel2, 2);
            this.pictureBoxLabel2.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabel2, "pictureBoxLabel2");
            this.pictureBoxLabel2.Name = "pictureBoxLabel2";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabel2, 2);
            this.pictureBoxLabel2.TabStop = false;
            // 
            // labelPreviewLabeling
            // 
            resources.ApplyResources(this.labelPreviewLabeling, "labelPreviewLabeling");
            this.labelPreviewLabeling.Name = "labelPreviewLabeling";
            // 
            // comboBoxNetVolumeUnit
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxNetVolumeUnit, 2);
            resources.ApplyResources(this.comboBoxNetVolumeUnit, "comboBoxNetVolumeUnit");
            this.comboBoxNetVolumeUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxNetVolumeUnit.FormattingEnabled = true;
            this.comboBoxNetVolumeUnit.Name = "comboBoxNetVolumeUnit";
            // 
            // textIONetVolumeValue
            // 
            this.textIONetVolumeValue.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIONetVolumeValue.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIONetVolumeValue, 2);
            resources.ApplyResources(this.textIONetVolumeValue, "textIONetVolumeValue");
            this.textIONetVolumeValue.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIONetVolumeValue.HelpText = "";
            this.textIONetVolumeValue.InvalidInput = false;
            this.textIONetVolumeValue.IsMandatoryField = false;
            this.textIONetVolumeValue.MaxLength = 32767;
            this.textIONetVolumeValue.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIONetVolumeValue.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIONetVolumeValue.Multiline = false;
            this.textIONetVolumeValue.Name = "textIONetVolumeValue";
            this.textIONetVolumeValue.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIONetVolumeValue.PasswordChar = '\0';
            this.textIONetVolumeValue.ReadOnly = false;
            this.textIONetVolumeValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textIONetVolumeValue.Value = "";
            // 
            // labelUseRuleAir
            // 
            resources.ApplyResources(this.labelUseRuleAir, "labelUseRuleAir");
            this.labelUseRuleAir.Name = "labelUseRuleAir";
            // 
            // textBoxPreviewShippingPaperEntry
            // 
            this.textBoxPreviewShippingPaperEntry.BackColor = System.Drawing.Color.LightGray;
            this.tableLayoutPanelFields.SetColumnSpan(this.textBoxPreviewShippingPaperEntry, 12);
            resources.ApplyResources(this.textBoxPreviewShippingPaperEntry, "textBoxPreviewShippingPaperEntry");
            this.textBoxPreviewShippingPaperEntry.Name = "textBoxPreviewShippingPaperEntry";
            this.textBoxPreviewShippingPaperEntry.ReadOnly = true;
            this.tableLayoutPanelFields.SetRowSpan(this.textBoxPreviewShippingPaperEntry, 3);
            this.textBoxPreviewShippingPaperEntry.TabStop = false;
            // 
            // linkLabelOuterPackageCountAndType
            // 
            resources.ApplyResources(this.linkLabelOuterPackageCountAndType, "linkLabelOuterPackageCountAndType");
            this.linkLabelOuterPackageCountAndType.Name = "linkLabelOuterPackageCountAndType";
            this.linkLabelOuterPackageCountAndType.TabStop = true;
            this.linkLabelOuterPackageCountAndType.UseCompatibleTextRendering = true;
            this.linkLabelOuterPackageCountAndType.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel_LinkClicked);
            // 
            // linkLabelNetExplosiveMass
            // 
            resources.ApplyResources(this.linkLabelNetExplosiveMass, "linkLabelNetExplosiveMass");
            this.linkLabelNetExplosiveMass.Name = "linkLabelNetExplosiveMass";
            this.linkLabelNetExplosiveMass.TabStop = true;
            this.linkLabelNetExplosiveMass.UseCompatibleTextRendering = true;
            this.linkLabelNetExplosiveMass.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel_LinkClicked);
            // 
            // comboBoxGrossWeightUnit
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxGrossWeightUnit, 2);
            resources.ApplyResources(this.comboBoxGrossWeightUnit, "comboBoxGrossWeightUnit");
            this.comboBoxGrossWeightUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxGrossWeightUnit.FormattingEnabled = true;
            this.comboBoxGrossWeightUnit.Name = "comboBoxGrossWeightUnit";
            // 
            // textIOGrossWeightValue
            // 
            this.textIOGrossWeightValue.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOGrossWeightValue.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOGrossWeightValue, 2);
            resources.ApplyResources(this.textIOGrossWeightValue, "textIOGrossWeightValue");
            this.textIOGrossWeightValue.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOGrossWeightValue.HelpText = "";
            this.textIOGrossWeightValue.InvalidInput = false;
            this.textIOGrossWeightValue.IsMandatoryField = false;
            this.textIOGrossWeightValue.MaxLength = 32767;
            this.textIOGrossWeightValue.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOGrossWeightValue.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOGrossWeightValue.Multiline = false;
            this.textIOGrossWeightValue.Name = "textIOGrossWeightValue";
            this.textIOGrossWeightValue.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOGrossWeightValue.PasswordChar = '\0';
            this.textIOGrossWeightValue.ReadOnly = false;
            this.textIOGrossWeightValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textIOGrossWeightValue.Value = "";
            // 
            // labelGrossWeightQuantity
            // 
            resources.ApplyResources(this.labelGrossWeightQuantity, "labelGrossWeightQuantity");
            this.labelGrossWeightQuantity.Name = "labelGrossWeightQuantity";
            // 
            // labelExemptionQuantitySumValue
            // 
            resources.ApplyResources(this.labelExemptionQuantitySumValue, "labelExemptionQuantitySumValue");
            this.labelExemptionQuantitySumValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.labelExemptionQuantitySumValue, 2);
            this.labelExemptionQuantitySumValue.Name = "labelExemptionQuantitySumValue";
            // 
            // labelSeparatorTransportCategoryExemptionQuantitySum
            // 
            resources.ApplyResources(this.labelSeparatorTransportCategoryExemptionQuantitySum, "labelSeparatorTransportCategoryExemptionQuantitySum");
            this.labelSeparatorTransportCategoryExemptionQuantitySum.Name = "labelSeparatorTransportCategoryExemptionQuantitySum";
            // 
            // labelTitleRules
            // 
            resources.ApplyResources(this.labelTitleRules, "labelTitleRules");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleRules, 14);
            this.labelTitleRules.Name = "labelTitleRules";
            // 
            // comboBoxNetExplosiveMassUnit
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxNetExplosiveMassUnit, 2);
            resources.ApplyResources(this.comboBoxNetExplosiveMassUnit, "comboBoxNetExplosiveMassUnit");
            this.comboBoxNetExplosiveMassUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxNetExplosiveMassUnit.FormattingEnabled = true;
            this.comboBoxNetExplosiveMassUnit.Name = "comboBoxNetExplosiveMassUnit";
            // 
            // textIONetExplosiveMassValue
            // 
            this.textIONetExplosiveMassValue.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIONetExplosiveMassValue.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIONetExplosiveMassValue, 2);
            resources.ApplyResources(this.textIONetExplosiveMassValue, "textIONetExplosiveMassValue");
            this.textIONetExplosiveMassValue.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIONetExplosiveMassValue.HelpText = "";
            this.textIONetExplosiveMassValue.InvalidInput = false;
            this.textIONetExplosiveMassValue.IsMandatoryField = false;
            this.textIONetExplosiveMassValue.MaxLength = 32767;
            this.textIONetExplosiveMassValue.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIONetExplosiveMassValue.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIONetExplosiveMassValue.Multiline = false;
            this.textIONetExplosiveMassValue.Name = "textIONetExplosiveMassValue";
            this.textIONetExplosiveMassValue.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIONetExplosiveMassValue.PasswordChar = '\0';
            this.textIONetExplosiveMassValue.ReadOnly = false;
            this.textIONetExplosiveMassValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textIONetExplosiveMassValue.Value = "";
            // 
            // comboBoxNetWeightUnit
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxNetWeightUnit, 2);
            resources.ApplyResources(this.comboBoxNetWeightUnit, "comboBoxNetWeightUnit");
            this.comboBoxNetWeightUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxNetWeightUnit.FormattingEnabled = true;
            this.comboBoxNetWeightUnit.Name = "comboBoxNetWeightUnit";
            // 
            // textIONetWeightValue
            // 
            this.textIONetWeightValue.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIONetWeightValue.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIONetWeightValue, 2);
            resources.ApplyResources(this.textIONetWeightValue, "textIONetWeightValue");
            this.textIONetWeightValue.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIONetWeightValue.HelpText = "";
            this.textIONetWeightValue.InvalidInput = false;
            this.textIONetWeightValue.IsMandatoryField = false;
            this.textIONetWeightValue.MaxLength = 32767;
            this.textIONetWeightValue.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIONetWeightValue.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIONetWeightValue.Multiline = false;
            this.textIONetWeightValue.Name = "textIONetWeightValue";
            this.textIONetWeightValue.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIONetWeightValue.PasswordChar = '\0';
            this.textIONetWeightValue.ReadOnly = false;
            this.textIONetWeightValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textIONetWeightValue.Value = "";
            // 
            // labelOuterPackagingNetQuantity
            // 
            resources.ApplyResources(this.labelOuterPackagingNetQuantity, "labelOuterPackagingNetQuantity");
            this.labelOuterPackagingNetQuantity.Name = "labelOuterPackagingNetQuantity";
            // 
            // labelTitlePacking
            // 
            resources.ApplyResources(this.labelTitlePacking, "labelTitlePacking");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitlePacking, 14);
            this.labelTitlePacking.Name = "labelTitlePacking";
            // 
            // labelTitleArticle
            // 
            resources.ApplyResources(this.labelTitleArticle, "labelTitleArticle");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleArticle, 14);
            this.labelTitleArticle.Name = "labelTitleArticle";
            // 
            // labelAdditionalProperties
            // 
            resources.ApplyResources(this.labelAdditionalProperties, "labelAdditionalProperties");
            this.labelAdditionalProperties.Name = "labelAdditionalProperties";
            // 
            // buttonChangeDangerousGood
            // 
            resources.ApplyResources(this.buttonChangeDangerousGood, "buttonChangeDangerousGood");
            this.buttonChangeDangerousGood.Name = "buttonChangeDangerousGood";
            this.buttonChangeDangerousGood.UseVisualStyleBackColor = true;
            this.buttonChangeDangerousGood.Click += new System.EventHandler(this.buttonChangeDangerousGood_Click);
            // 
            // buttonChangeArticle
            // 
            resources.ApplyResources(this.buttonChangeArticle, "buttonChangeArticle");
            this.buttonChangeArticle.Name = "buttonChangeArticle";
            this.buttonChangeArticle.UseVisualStyleBackColor = true;
            this.buttonChangeArticle.Click += new System.EventHandler(this.buttonChangeArticle_Click);
            // 
            // textIODangerousGoodIdentification
            // 
            this.textIODangerousGoodIdentification.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIODangerousGoodIdentification.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIODangerousGoodIdentification, 12);
            resources.ApplyResources(this.textIODangerousGoodIdentification, "textIODangerousGoodIdentification");
            this.textIODangerousGoodIdentification.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIODangerousGoodIdentification.HelpText = "";
            this.textIODangerousGoodIdentification.InvalidInput = false;
            this.textIODangerousGoodIdentification.IsMandatoryField = false;
            this.textIODangerousGoodIdentification.MaxLength = 32767;
            this.textIODangerousGoodIdentification.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIODangerousGoodIdentification.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIODangerousGoodIdentification.Multiline = false;
            this.textIODangerousGoodIdentification.Name = "textIODangerousGoodIdentification";
            this.textIODangerousGoodIdentification.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIODangerousGoodIdentification.PasswordChar = '\0';
            this.textIODangerousGoodIdentification.ReadOnly = true;
            this.textIODangerousGoodIdentification.TabStop = false;
            this.textIODangerousGoodIdentification.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIODangerousGoodIdentification.Value = "";
            // 
            // labelDangerousGoodIdentification
            // 
            resources.ApplyResources(this.labelDangerousGoodIdentification, "labelDangerousGoodIdentification");
            this.labelDangerousGoodIdentification.Name = "labelDangerousGoodIdentification";
            // 
            // textIOArticleName
            // 
            this.textIOArticleName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOArticleName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOArticleName, 7);
            resources.ApplyResources(this.textIOArticleName, "textIOArticleName");
            this.textIOArticleName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOArticleName.HelpText = "";
            this.textIOArticleName.InvalidInput = false;
            this.textIOArticleName.IsMandatoryField = false;
            this.textIOArticleName.MaxLength = 32767;
            this.textIOArticleName.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOArticleName.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOArticleName.Multiline = false;
            this.textIOArticleName.Name = "textIOArticleName";
            this.textIOArticleName.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOArticleName.PasswordChar = '\0';
            this.textIOArticleName.ReadOnly = true;
            this.textIOArticleName.TabStop = false;
            this.textIOArticleName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOArticleName.Value = "";
            // 
            // textIOArticleNumber
            // 
            this.textIOArticleNumber.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOArticleNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOArticleNumber, 5);
            resources.ApplyResources(this.textIOArticleNumber, "textIOArticleNumber");
            this.textIOArticleNumber.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOArticleNumber.HelpText = "";
            this.textIOArticleNumber.InvalidInput = false;
            this.textIOArticleNumber.IsMandatoryField = false;
            this.textIOArticleNumber.MaxLength = 32767;
            this.textIOArticleNumber.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOArticleNumber.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOArticleNumber.Multiline = false;
            this.textIOArticleNumber.Name = "textIOArticleNumber";
            this.textIOArticleNumber.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOArticleNumber.PasswordChar = '\0';
            this.textIOArticleNumber.ReadOnly = true;
            this.textIOArticleNumber.TabStop = false;
            this.textIOArticleNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOArticleNumber.Value = "";
            // 
            // labelArticle
            // 
            resources.ApplyResources(this.labelArticle, "labelArticle");
            this.labelArticle.Name = "labelArticle";
            // 
            // comboBoxOuterPackagingTypeName
            // 
            this.comboBoxOuterPackagingTypeName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
            this.comboBoxOuterPackagingTypeName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxOuterPackagingTypeName, 10);
            resources.ApplyResources(this.comboBoxOuterPackagingTypeName, "comboBoxOuterPackagingTypeName");
            this.comboBoxOuterPackagingTypeName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxOuterPackagingTypeName.FormattingEnabled = true;
            this.comboBoxOuterPackagingTypeName.Name = "comboBoxOuterPackagingTypeName";
            // 
            // textIOTechnicalName
            // 
            this.textIOTechnicalName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOTechnicalName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOTechnicalName, 12);
            resources.ApplyResources(this.textIOTechnicalName, "textIOTechnicalName");
            this.textIOTechnicalName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOTechnicalName.HelpText = "";
            this.textIOTechnicalName.InvalidInput = false;
            this.textIOTechnicalName.IsMandatoryField = true;
            this.textIOTechnicalName.MaxLength = 32767;
            this.textIOTechnicalName.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOTechnicalName.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOTechnicalName.Multiline = false;
            this.textIOTechnicalName.Name = "textIOTechnicalName";
            this.textIOTechnicalName.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOTechnicalName.PasswordChar = '\0';
            this.textIOTechnicalName.ReadOnly = false;
            this.textIOTechnicalName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOTechnicalName.Value = "";
            // 
            // labelTechnicalName
            // 
            resources.ApplyResources(this.labelTechnicalName, "labelTechnicalName");
            this.labelTechnicalName.Name = "labelTechnicalName";
            // 
            // labelPreviewShippingPaperEntry
            // 
            resources.ApplyResources(this.labelPreviewShippingPaperEntry, "labelPreviewShippingPaperEntry");
            this.labelPreviewShippingPaperEntry.Name = "labelPreviewShippingPaperEntry";
            // 
            // checkBoxIsEnvironmentallyHazardous
            // 
            resources.ApplyResources(this.checkBoxIsEnvironmentallyHazardous, "checkBoxIsEnvironmentallyHazardous");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIsEnvironmentallyHazardous, 5);
            this.checkBoxIsEnvironmentallyHazardous.Name = "checkBoxIsEnvironmentallyHazardous";
            this.checkBoxIsEnvironmentallyHazardous.UseVisualStyleBackColor = true;
            // 
            // numericUpDownCountOfOuterPacking
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.numericUpDownCountOfOuterPacking, 2);
            resources.ApplyResources(this.numericUpDownCountOfOuterPacking, "numericUpDownCountOfOuterPacking");
            this.numericUpDownCountOfOuterPacking.Maximum = new decimal(new int[] { 9999, 0, 0, 0 });
            this.numericUpDownCountOfOuterPacking.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.numericUpDownCountOfOuterPacking.Name = "numericUpDownCountOfOuterPacking";
            this.numericUpDownCountOfOuterPacking.Value = new decimal(new int[] { 1, 0, 0, 0 });
            // 
            // pictureBoxLabel1
            // 
            this.pictureBoxLabel1.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabel1, "pictureBoxLabel1");
            this.pictureBoxLabel1.Name = "pictureBoxLabel1";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabel1, 2);
            this.pictureBoxLabel1.TabStop = false;
            this.pictureBoxLabel1.Click += new System.EventHandler(this.pictureBoxLabel_Click);
            // 
            // radioButtonQuantityPerArticle
            // 
            resources.ApplyResources(this.radioButtonQuantityPerArticle, "radioButtonQuantityPerArticle");
            this.radioButtonQuantityPerArticle.Checked = true;
            this.tableLayoutPanelFields.SetColumnSpan(this.radioButtonQuantityPerArticle, 5);
            this.radioButtonQuantityPerArticle.Name = "radioButtonQuantityPerArticle";
            this.radioButtonQuantityPerArticle.TabStop = true;
            this.radioButtonQuantityPerArticle.UseVisualStyleBackColor = true;
            // 
            // FormSinglePacking
            // 
            this.AcceptButton = this.buttonOk;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Name = "FormSinglePacking";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormSinglePacking_FormClosing);
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panelOkCancel.PerformLayout();
            this.panelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxExemptionQuantityState)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel7)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel6)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownCountOfOuterPacking)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabel1)).EndInit();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonOk;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.Panel panelFields;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOTechnicalName;
        private System.Windows.Forms.Label labelTechnicalName;
        private System.Windows.Forms.Label labelPreviewShippingPaperEntry;
        private System.Windows.Forms.CheckBox checkBoxIsEnvironmentallyHazardous;
        private System.Windows.Forms.NumericUpDown numericUpDownCountOfOuterPacking;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOArticleName;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOArticleNumber;
        private System.Windows.Forms.Label labelArticle;
        private System.Windows.Forms.Label labelDangerousGoodIdentification;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIODangerousGoodIdentification;
        private System.Windows.Forms.Button buttonChangeDangerousGood;
        private System.Windows.Forms.Button buttonChangeArticle;
        private System.Windows.Forms.Label labelAdditionalProperties;
        private System.Windows.Forms.Label labelTitleArticle;
        private System.Windows.Forms.Label labelTitlePacking;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIONetWeightValue;
        private System.Windows.Forms.Label labelOuterPackagingNetQuantity;
        private System.Windows.Forms.ComboBox comboBoxNetWeightUnit;
        private System.Windows.Forms.Label labelTitleRules;
        private System.Windows.Forms.Label labelSeparatorTransportCategoryExemptionQuantitySum;
        private System.Windows.Forms.Label labelExemptionQuantitySumValue;
        private System.Windows.Forms.Label labelGrossWeightQuantity;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOGrossWeightValue;
        private System.Windows.Forms.ComboBox comboBoxGrossWeightUnit;
        private System.Windows.Forms.LinkLabel linkLabelNetExplosiveMass;
        private System.Windows.Forms.ComboBox comboBoxNetExplosiveMassUnit;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIONetExplosiveMassValue;
        private System.Windows.Forms.LinkLabel linkLabelOuterPackageCountAndType;
        private System.Windows.Forms.ComboBox comboBoxOuterPackagingTypeName;
        private System.Windows.Forms.TextBox textBoxPreviewShippingPaperEntry;
        private System.Windows.Forms.Label labelUseRuleAir;
        private System.Windows.Forms.ComboBox comboBoxNetVolumeUnit;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIONetVolumeValue;
        private System.Windows.Forms.Label labelPreviewLabeling;
        private System.Windows.Forms.PictureBox pictureBoxLabel1;
        private System.Windows.Forms.PictureBox pictureBoxLabel4;
        private System.Windows.Forms.PictureBox pictureBoxLabel3;
        private System.Windows.Forms.PictureBox pictureBoxLabel2;
        private System.Windows.Forms.PictureBox pictureBoxLabel5;
        private System.Windows.Forms.PictureBox pictureBoxLabel6;
        private System.Windows.Forms.PictureBox pictureBoxLabel7;
        private System.Windows.Forms.Label labelKindOfQuantity;
        private System.Windows.Forms.RadioButton radioButtonQuantityPerArticle;
        private System.Windows.Forms.RadioButton radioButtonQuantityTotal;
        private System.Windows.Forms.Label labelTransportCategoryValue;
        private System.Windows.Forms.Label labelTransportCategoryAndExemptionQuantity;
        private System.Windows.Forms.ComboBox comboBoxOuterPackagingTypeUnCode;
        private System.Windows.Forms.LinkLabel linkLabelAlternativeProperShippingName;
        private System.Windows.Forms.CheckBox checkBoxUseAlternativeProperShippingName;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOAlternativeProperShippingName;
        private System.Windows.Forms.Label labelFlashpoint;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOFlashpoint;
        private System.Windows.Forms.Label labelFlashpointUnit;
        private System.Windows.Forms.CheckBox checkBoxUseRuleCargoAircraftOnly;
        private System.Windows.Forms.Label labelTitlePreview;
        private System.Windows.Forms.Label labelLithiumbatteryShippingMode;
        private System.Windows.Forms.PictureBox pictureBoxExemptionQuantityState;
        private System.Windows.Forms.CheckBox checkBoxLithiumBatteryShipmentModeIB;
        private System.Windows.Forms.CheckBox checkBoxHasNoFlashpoint;
        private System.Windows.Forms.CheckBox checkBoxUseAlternativePackagingType;
        private System.Windows.Forms.ComboBox comboBoxSegregationGroup;
        private System.Windows.Forms.Label labelSegregationGroup;
        private System.Windows.Forms.CheckBox checkBoxIsEmpty;
        private System.Windows.Forms.CheckBox checkBoxIsWaist;
        private System.Windows.Forms.CheckBox checkBoxIsSalvagePackaging;
    }
}
