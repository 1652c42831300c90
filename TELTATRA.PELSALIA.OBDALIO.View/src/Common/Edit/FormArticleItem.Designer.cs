namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
	partial class FormArticleItem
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
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormArticleItem));
			this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
			this.panelOkCancel = new System.Windows.Forms.Panel();
			this.buttonOk = new System.Windows.Forms.Button();
			this.buttonCancel = new System.Windows.Forms.Button();
			this.tabControlMain = new System.Windows.Forms.TabControl();
			this.tabPageIdentification = new System.Windows.Forms.TabPage();
			this.tableLayoutPanelGeneral = new System.Windows.Forms.TableLayoutPanel();
			this.labelTitleIdentification = new System.Windows.Forms.Label();
			this.buttonEditDescription2 = new System.Windows.Forms.Button();
			this.buttonEditDescription1 = new System.Windows.Forms.Button();
			this.buttonEditName = new System.Windows.Forms.Button();
			this.textIODescription2 = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelDescription2 = new System.Windows.Forms.Label();
			this.textIOArticleNumber = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelArticleNumber = new System.Windows.Forms.Label();
			this.textIODescription1 = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelDescription1 = new System.Windows.Forms.Label();
			this.textIOName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelName = new System.Windows.Forms.Label();
			this.tabPageClassification = new System.Windows.Forms.TabPage();
			this.tableLayoutPanelClassification = new System.Windows.Forms.TableLayoutPanel();
			this.pictureBoxGhsPictogram4 = new System.Windows.Forms.PictureBox();
			this.comboBoxGhsPictogram4 = new System.Windows.Forms.ComboBox();
			this.pictureBox1 = new System.Windows.Forms.PictureBox();
			this.comboBoxGhsPictogram3 = new System.Windows.Forms.ComboBox();
			this.pictureBoxGhsPictogram2 = new System.Windows.Forms.PictureBox();
			this.comboBoxGhsPictogram2 = new System.Windows.Forms.ComboBox();
			this.pictureBoxGhsPictogram1 = new System.Windows.Forms.PictureBox();
			this.comboBoxGhsPictogram1 = new System.Windows.Forms.ComboBox();
			this.buttonRemovePrecautionaryPhrase = new System.Windows.Forms.Button();
			this.buttonEditPrecautionaryPhrase = new System.Windows.Forms.Button();
			this.buttonAddPrecautionaryPhrase = new System.Windows.Forms.Button();
			this.dataGridViewPrecautionaryPhraseList = new System.Windows.Forms.DataGridView();
			this.PrecautionaryPhraseID = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.PrecautionaryPhraseNumber = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.PrecautionaryPhraseText = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.buttonRemoveHazardPhrase = new System.Windows.Forms.Button();
			this.buttonEditHazardPhrase = new System.Windows.Forms.Button();
			this.buttonAddHazardPhrase = new System.Windows.Forms.Button();
			this.dataGridViewHazardPhraseList = new System.Windows.Forms.DataGridView();
			this.ID = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.HazardPhraseNumber = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.HazardPhraseText = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.labelTitleClassificationAndLabeling = new System.Windows.Forms.Label();
			this.labelPrecautionaryPhrases = new System.Windows.Forms.Label();
			this.labelHazardPhraseList = new System.Windows.Forms.Label();
			this.labelPictogramList = new System.Windows.Forms.Label();
			this.labelSignalWord = new System.Windows.Forms.Label();
			this.pictureBoxGhsPictogram0 = new System.Windows.Forms.PictureBox();
			this.comboBoxSignalWord = new System.Windows.Forms.ComboBox();
			this.comboBoxGhsPictogram0 = new System.Windows.Forms.ComboBox();
			this.tabPageComposition = new System.Windows.Forms.TabPage();
			this.tableLayoutPanel2 = new System.Windows.Forms.TableLayoutPanel();
			this.buttonRemoveHazardSubstanceItem = new System.Windows.Forms.Button();
			this.buttonEditHazardSubstanceItem = new System.Windows.Forms.Button();
			this.buttonAddHazardSubstanceItem = new System.Windows.Forms.Button();
			this.dataGridViewHazardSubstanceList = new System.Windows.Forms.DataGridView();
			this.label2 = new System.Windows.Forms.Label();
			this.labelHazardSubstanceList = new System.Windows.Forms.Label();
			this.tabPagePhysicalAndChemicalProperties = new System.Windows.Forms.TabPage();
			this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
			this.textIOpHValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelpHValue = new System.Windows.Forms.Label();
			this.labelFlashpoint = new System.Windows.Forms.Label();
			this.textIOFlashpoint = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelFlashpointUnit = new System.Windows.Forms.Label();
			this.label1 = new System.Windows.Forms.Label();
			this.labelRelativeDensityUnit = new System.Windows.Forms.Label();
			this.textIORelativeDensity = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelRelativeDensity = new System.Windows.Forms.Label();
			this.comboBoxAggregationState = new System.Windows.Forms.ComboBox();
			this.labelAggregationState = new System.Windows.Forms.Label();
			this.tabPageTransport = new System.Windows.Forms.TabPage();
			this.tableLayoutPanelTransport = new System.Windows.Forms.TableLayoutPanel();
			this.ButtonRemoveDangerousGoodsRoad = new System.Windows.Forms.Button();
			this.buttonEditAlternativeProperShippingName = new System.Windows.Forms.Button();
			this.labelSegregationGroup = new System.Windows.Forms.Label();
			this.comboBoxSegregationGroup = new System.Windows.Forms.ComboBox();
			this.checkBoxLithiumBatteryShipmentModeIB = new System.Windows.Forms.CheckBox();
			this.textIOAlternativeProperShippingName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.checkBoxUseAlternativeProperShippingName = new System.Windows.Forms.CheckBox();
			this.checkBoxWaist = new System.Windows.Forms.CheckBox();
			this.labelTitleTransport = new System.Windows.Forms.Label();
			this.checkBoxUsePassengerAndCargoAircraftRule = new System.Windows.Forms.CheckBox();
			this.textIODangerousGoodRoad = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.buttonEditTechnicalName = new System.Windows.Forms.Button();
			this.checkBoxIsEnvironmentallyHazardous = new System.Windows.Forms.CheckBox();
			this.labelAdditionalProperties = new System.Windows.Forms.Label();
			this.buttonChangeDangerousGoodAir = new System.Windows.Forms.Button();
			this.buttonChangeDangerousGoodSea = new System.Windows.Forms.Button();
			this.buttonChangeDangerousGoodRail = new System.Windows.Forms.Button();
			this.textIODangerousGoodAir = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.textIODangerousGoodSea = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.textIODangerousGoodRail = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelDangerousGoodAir = new System.Windows.Forms.Label();
			this.labelDangerousGoodSea = new System.Windows.Forms.Label();
			this.labelDangerousGoodRail = new System.Windows.Forms.Label();
			this.labelUseOfRules = new System.Windows.Forms.Label();
			this.textIOTechnicalName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelTechnicalName = new System.Windows.Forms.Label();
			this.checkBoxUseLimitedQuantitesRule = new System.Windows.Forms.CheckBox();
			this.buttonChangeDangerousGoodRoad = new System.Windows.Forms.Button();
			this.labelDangerousGoodRoad = new System.Windows.Forms.Label();
			this.checkBoxUseExceptedQuantitiesRule = new System.Windows.Forms.CheckBox();
			this.tabPagePackaging = new System.Windows.Forms.TabPage();
			this.tableLayoutPanelPackaging = new System.Windows.Forms.TableLayoutPanel();
			this.checkBoxClosureIsEmpty = new System.Windows.Forms.CheckBox();
			this.checkBoxApprovedClosure = new System.Windows.Forms.CheckBox();
			this.labelNetExplosiveMass = new System.Windows.Forms.Label();
			this.textIONetExplosiveMassValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.comboBoxNetExplosiveMassUnit = new System.Windows.Forms.ComboBox();
			this.comboBoxGrossWeightUnit = new System.Windows.Forms.ComboBox();
			this.textIOGrossWeightValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelGrossWeight = new System.Windows.Forms.Label();
			this.comboBoxNetWeightUnit = new System.Windows.Forms.ComboBox();
			this.textIONetWeightValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelTitleQuantitites = new System.Windows.Forms.Label();
			this.comboBoxNetVolumeUnit = new System.Windows.Forms.ComboBox();
			this.textIONetVolumeValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelNetWeightAndVolume = new System.Windows.Forms.Label();
			this.buttonCalculateNetByDensity = new System.Windows.Forms.Button();
			this.buttonAlternativePackagingType = new System.Windows.Forms.Button();
			this.comboBoxPackagingUnCode = new System.Windows.Forms.ComboBox();
			this.labelPackagingUnCode = new System.Windows.Forms.Label();
			this.labelPackagingType = new System.Windows.Forms.Label();
			this.comboBoxPackagingType = new System.Windows.Forms.ComboBox();
			this.labelPackagingKind = new System.Windows.Forms.Label();
			this.labelTitleClosure = new System.Windows.Forms.Label();
			this.ButtonRemoveDangerousGoodsRail = new System.Windows.Forms.Button();
			this.ButtonRemoveDangerousGoodsSea = new System.Windows.Forms.Button();
			this.ButtonRemoveDangerousGoodsAir = new System.Windows.Forms.Button();
			this.tableLayoutPanelMain.SuspendLayout();
			this.panelOkCancel.SuspendLayout();
			this.tabControlMain.SuspendLayout();
			this.tabPageIdentification.SuspendLayout();
			this.tableLayoutPanelGeneral.SuspendLayout();
			this.tabPageClassification.SuspendLayout();
			this.tableLayoutPanelClassification.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.pictureBoxGhsPictogram4)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.pictureBoxGhsPictogram2)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.pictureBoxGhsPictogram1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.dataGridViewPrecautionaryPhraseList)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.dataGridViewHazardPhraseList)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.pictureBoxGhsPictogram0)).BeginInit();
			this.tabPageComposition.SuspendLayout();
			this.tableLayoutPanel2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.dataGridViewHazardSubstanceList)).BeginInit();
			this.tabPagePhysicalAndChemicalProperties.SuspendLayout();
			this.tableLayoutPanel1.SuspendLayout();
			this.tabPageTransport.SuspendLayout();
			this.tableLayoutPanelTransport.SuspendLayout();
			this.tabPagePackaging.SuspendLayout();
			this.tableLayoutPanelPackaging.SuspendLayout();
			this.SuspendLayout();
			// 
			// tableLayoutPanelMain
			// 
			this.tableLayoutPanelMain.CausesValidation = false;
			resources.ApplyResources(this.tableLayoutPanelMain, "tableLayoutPanelMain");
			this.tableLayoutPanelMain.Controls.Add(this.panelOkCancel, 0, 2);
			this.tableLayoutPanelMain.Controls.Add(this.tabControlMain, 0, 0);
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
			this.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
			resources.ApplyResources(this.buttonOk, "buttonOk");
			this.buttonOk.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Tick_18x18;
			this.buttonOk.Name = "buttonOk";
			this.buttonOk.UseVisualStyleBackColor = true;
			this.buttonOk.Click += new System.EventHandler(this.ButtonOk_Click);
			// 
			// buttonCancel
			// 
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			resources.ApplyResources(this.buttonCancel, "buttonCancel");
			this.buttonCancel.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.X_Mark_18x18;
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.UseVisualStyleBackColor = true;
			this.buttonCancel.Click += new System.EventHandler(this.ButtonCancel_Click);
			// 
			// tabControlMain
			// 
			this.tabControlMain.Controls.Add(this.tabPageIdentification);
			this.tabControlMain.Controls.Add(this.tabPageClassification);
			this.tabControlMain.Controls.Add(this.tabPageComposition);
			this.tabControlMain.Controls.Add(this.tabPagePhysicalAndChemicalProperties);
			this.tabControlMain.Controls.Add(this.tabPageTransport);
			this.tabControlMain.Controls.Add(this.tabPagePackaging);
			resources.ApplyResources(this.tabControlMain, "tabControlMain");
			this.tabControlMain.Name = "tabControlMain";
			this.tabControlMain.SelectedIndex = 0;
			// 
			// tabPageIdentification
			// 
			this.tabPageIdentification.Controls.Add(this.tableLayoutPanelGeneral);
			resources.ApplyResources(this.tabPageIdentification, "tabPageIdentification");
			this.tabPageIdentification.Name = "tabPageIdentification";
			this.tabPageIdentification.UseVisualStyleBackColor = true;
			// 
			// tableLayoutPanelGeneral
			// 
			resources.ApplyResources(this.tableLayoutPanelGeneral, "tableLayoutPanelGeneral");
			this.tableLayoutPanelGeneral.Controls.Add(this.labelTitleIdentification, 0, 0);
			this.tableLayoutPanelGeneral.Controls.Add(this.buttonEditDescription2, 6, 4);
			this.tableLayoutPanelGeneral.Controls.Add(this.buttonEditDescription1, 6, 3);
			this.tableLayoutPanelGeneral.Controls.Add(this.buttonEditName, 6, 2);
			this.tableLayoutPanelGeneral.Controls.Add(this.textIODescription2, 1, 4);
			this.tableLayoutPanelGeneral.Controls.Add(this.labelDescription2, 0, 4);
			this.tableLayoutPanelGeneral.Controls.Add(this.textIOArticleNumber, 1, 1);
			this.tableLayoutPanelGeneral.Controls.Add(this.labelArticleNumber, 0, 1);
			this.tableLayoutPanelGeneral.Controls.Add(this.textIODescription1, 1, 3);
			this.tableLayoutPanelGeneral.Controls.Add(this.labelDescription1, 0, 3);
			this.tableLayoutPanelGeneral.Controls.Add(this.textIOName, 1, 2);
			this.tableLayoutPanelGeneral.Controls.Add(this.labelName, 0, 2);
			this.tableLayoutPanelGeneral.Name = "tableLayoutPanelGeneral";
			// 
			// labelTitleIdentification
			// 
			resources.ApplyResources(this.labelTitleIdentification, "labelTitleIdentification");
			this.tableLayoutPanelGeneral.SetColumnSpan(this.labelTitleIdentification, 7);
			this.labelTitleIdentification.Name = "labelTitleIdentification";
			// 
			// buttonEditDescription2
			// 
			resources.ApplyResources(this.buttonEditDescription2, "buttonEditDescription2");
			this.buttonEditDescription2.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
			this.buttonEditDescription2.Name = "buttonEditDescription2";
			this.buttonEditDescription2.UseVisualStyleBackColor = true;
			this.buttonEditDescription2.Click += new System.EventHandler(this.buttonEditDescription2_Click);
			// 
			// buttonEditDescription1
			// 
			resources.ApplyResources(this.buttonEditDescription1, "buttonEditDescription1");
			this.buttonEditDescription1.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
			this.buttonEditDescription1.Name = "buttonEditDescription1";
			this.buttonEditDescription1.UseVisualStyleBackColor = true;
			this.buttonEditDescription1.Click += new System.EventHandler(this.buttonEditDescription1_Click);
			// 
			// buttonEditName
			// 
			resources.ApplyResources(this.buttonEditName, "buttonEditName");
			this.buttonEditName.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
			this.buttonEditName.Name = "buttonEditName";
			this.buttonEditName.UseVisualStyleBackColor = true;
			this.buttonEditName.Click += new System.EventHandler(this.buttonEditName_Click);
			// 
			// textIODescription2
			// 
			this.textIODescription2.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIODescription2.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelGeneral.SetColumnSpan(this.textIODescription2, 5);
			resources.ApplyResources(this.textIODescription2, "textIODescription2");
			this.textIODescription2.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIODescription2.HelpText = "";
			this.textIODescription2.InvalidInput = false;
			this.textIODescription2.IsMandatoryField = false;
			this.textIODescription2.MaxLength = 32767;
			this.textIODescription2.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
			this.textIODescription2.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
			this.textIODescription2.Multiline = false;
			this.textIODescription2.Name = "textIODescription2";
			this.textIODescription2.Number = new decimal(new int[] { 0, 0, 0, 0 });
			this.textIODescription2.PasswordChar = '\0';
			this.textIODescription2.ReadOnly = false;
			this.textIODescription2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIODescription2.Value = "";
			// 
			// labelDescription2
			// 
			resources.ApplyResources(this.labelDescription2, "labelDescription2");
			this.labelDescription2.Name = "labelDescription2";
			// 
			// textIOArticleNumber
			// 
			this.textIOArticleNumber.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOArticleNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelGeneral.SetColumnSpan(this.textIOArticleNumber, 5);
			resources.ApplyResources(this.textIOArticleNumber, "textIOArticleNumber");
			this.textIOArticleNumber.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOArticleNumber.HelpText = "";
			this.textIOArticleNumber.InvalidInput = false;
			this.textIOArticleNumber.IsMandatoryField = true;
			this.textIOArticleNumber.MaxLength = 32767;
			this.textIOArticleNumber.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
			this.textIOArticleNumber.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
			this.textIOArticleNumber.Multiline = false;
			this.textIOArticleNumber.Name = "textIOArticleNumber";
			this.textIOArticleNumber.Number = new decimal(new int[] { 0, 0, 0, 0 });
			this.textIOArticleNumber.PasswordChar = '\0';
			this.textIOArticleNumber.ReadOnly = false;
			this.textIOArticleNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOArticleNumber.Value = "";
			// 
			// labelArticleNumber
			// 
			resources.ApplyResources(this.labelArticleNumber, "labelArticleNumber");
			this.labelArticleNumber.Name = "labelArticleNumber";
			// 
			// textIODescription1
			// 
			this.textIODescription1.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIODescription1.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelGeneral.SetColumnSpan(this.textIODescription1, 5);
			resources.ApplyResources(this.textIODescription1, "textIODescription1");
			this.textIODescription1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIODescription1.HelpText = "";
			this.textIODescription1.InvalidInput = false;
			this.textIODescription1.IsMandatoryField = false;
			this.textIODescription1.MaxLength = 32767;
			this.textIODescription1.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
			this.textIODescription1.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
			this.textIODescription1.Multiline = false;
			this.textIODescription1.Name = "textIODescription1";
			this.textIODescription1.Number = new decimal(new int[] { 0, 0, 0, 0 });
			this.textIODescription1.PasswordChar = '\0';
			this.textIODescription1.ReadOnly = false;
			this.textIODescription1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIODescription1.Value = "";
			// 
			// labelDescription1
			// 
			resources.ApplyResources(this.labelDescription1, "labelDescription1");
			this.labelDescription1.Name = "labelDescription1";
			// 
			// textIOName
			// 
			this.textIOName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelGeneral.SetColumnSpan(this.textIOName, 5);
			resources.ApplyResources(this.textIOName, "textIOName");
			this.textIOName.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOName.HelpText = "";
			this.textIOName.InvalidInput = false;
			this.textIOName.IsMandatoryField = true;
			this.textIOName.MaxLength = 32767;
			this.textIOName.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
			this.textIOName.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
			this.textIOName.Multiline = false;
			this.textIOName.Name = "textIOName";
			this.textIOName.Number = new decimal(new int[] { 0, 0, 0, 0 });
			this.textIOName.PasswordChar = '\0';
			this.textIOName.ReadOnly = false;
			this.textIOName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOName.Value = "";
			// 
			// labelName
			// 
			resources.ApplyResources(this.labelName, "labelName");
			this.labelName.Name = "labelName";
			// 
			// tabPageClassification
			// 
			this.tabPageClassification.Controls.Add(this.tableLayoutPanelClassification);
			resources.ApplyResources(this.tabPageClassification, "tabPageClassification");
			this.tabPageClassification.Name = "tabPageClassification";
			this.tabPageClassification.UseVisualStyleBackColor = true;
			// 
			// tableLayoutPanelClassification
			// 
			resources.ApplyResources(this.tableLayoutPanelClassification, "tableLayoutPanelClassification");
			this.tableLayoutPanelClassification.Controls.Add(this.pictureBoxGhsPictogram4, 5, 11);
			this.tableLayoutPanelClassification.Controls.Add(this.comboBoxGhsPictogram4, 5, 10);
			this.tableLayoutPanelClassification.Controls.Add(this.pictureBox1, 4, 11);
			this.tableLayoutPanelClassification.Controls.Add(this.comboBoxGhsPictogram3, 4, 10);
			this.tableLayoutPanelClassification.Controls.Add(this.pictureBoxGhsPictogram2, 3, 11);
			this.tableLayoutPanelClassification.Controls.Add(this.comboBoxGhsPictogram2, 3, 10);
			this.tableLayoutPanelClassification.Controls.Add(this.pictureBoxGhsPictogram1, 2, 11);
			this.tableLayoutPanelClassification.Controls.Add(this.comboBoxGhsPictogram1, 2, 10);
			this.tableLayoutPanelClassification.Controls.Add(this.buttonRemovePrecautionaryPhrase, 8, 7);
			this.tableLayoutPanelClassification.Controls.Add(this.buttonEditPrecautionaryPhrase, 8, 6);
			this.tableLayoutPanelClassification.Controls.Add(this.buttonAddPrecautionaryPhrase, 8, 5);
			this.tableLayoutPanelClassification.Controls.Add(this.dataGridViewPrecautionaryPhraseList, 1, 5);
			this.tableLayoutPanelClassification.Controls.Add(this.buttonRemoveHazardPhrase, 8, 3);
			this.tableLayoutPanelClassification.Controls.Add(this.buttonEditHazardPhrase, 8, 2);
			this.tableLayoutPanelClassification.Controls.Add(this.buttonAddHazardPhrase, 8, 1);
			this.tableLayoutPanelClassification.Controls.Add(this.dataGridViewHazardPhraseList, 1, 1);
			this.tableLayoutPanelClassification.Controls.Add(this.labelTitleClassificationAndLabeling, 0, 0);
			this.tableLayoutPanelClassification.Controls.Add(this.labelPrecautionaryPhrases, 0, 5);
			this.tableLayoutPanelClassification.Controls.Add(this.labelHazardPhraseList, 0, 1);
			this.tableLayoutPanelClassification.Controls.Add(this.labelPictogramList, 0, 10);
			this.tableLayoutPanelClassification.Controls.Add(this.labelSignalWord, 0, 9);
			this.tableLayoutPanelClassification.Controls.Add(this.pictureBoxGhsPictogram0, 1, 11);
			this.tableLayoutPanelClassification.Controls.Add(this.comboBoxSignalWord, 1, 9);
			this.tableLayoutPanelClassification.Controls.Add(this.comboBoxGhsPictogram0, 1, 10);
			this.tableLayoutPanelClassification.Name = "tableLayoutPanelClassification";
			// 
			// pictureBoxGhsPictogram4
			// 
			this.pictureBoxGhsPictogram4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			resources.ApplyResources(this.pictureBoxGhsPictogram4, "pictureBoxGhsPictogram4");
			this.pictureBoxGhsPictogram4.Name = "pictureBoxGhsPictogram4";
			this.tableLayoutPanelClassification.SetRowSpan(this.pictureBoxGhsPictogram4, 3);
			this.pictureBoxGhsPictogram4.TabStop = false;
			// 
			// comboBoxGhsPictogram4
			// 
			resources.ApplyResources(this.comboBoxGhsPictogram4, "comboBoxGhsPictogram4");
			this.comboBoxGhsPictogram4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxGhsPictogram4.FormattingEnabled = true;
			this.comboBoxGhsPictogram4.Name = "comboBoxGhsPictogram4";
			this.comboBoxGhsPictogram4.SelectedIndexChanged += new System.EventHandler(this.comboBoxGhsPictogram_SelectedIndexChanged);
			// 
			// pictureBox1
			// 
			this.pictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			resources.ApplyResources(this.pictureBox1, "pictureBox1");
			this.pictureBox1.Name = "pictureBoxGhsPictogram3";
			this.tableLayoutPanelClassification.SetRowSpan(this.pictureBox1, 3);
			this.pictureBox1.TabStop = false;
			// 
			// comboBoxGhsPictogram3
			// 
			resources.ApplyResources(this.comboBoxGhsPictogram3, "comboBoxGhsPictogram3");
			this.comboBoxGhsPictogram3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxGhsPictogram3.FormattingEnabled = true;
			this.comboBoxGhsPictogram3.Name = "comboBoxGhsPictogram3";
			this.comboBoxGhsPictogram3.SelectedIndexChanged += new System.EventHandler(this.comboBoxGhsPictogram_SelectedIndexChanged);
			// 
			// pictureBoxGhsPictogram2
			// 
			this.pictureBoxGhsPictogram2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			resources.ApplyResources(this.pictureBoxGhsPictogram2, "pictureBoxGhsPictogram2");
			this.pictureBoxGhsPictogram2.Name = "pictureBoxGhsPictogram2";
			this.tableLayoutPanelClassification.SetRowSpan(this.pictureBoxGhsPictogram2, 3);
			this.pictureBoxGhsPictogram2.TabStop = false;
			// 
			// comboBoxGhsPictogram2
			// 
			resources.ApplyResources(this.comboBoxGhsPictogram2, "comboBoxGhsPictogram2");
			this.comboBoxGhsPictogram2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxGhsPictogram2.FormattingEnabled = true;
			this.comboBoxGhsPictogram2.Name = "comboBoxGhsPictogram2";
			this.comboBoxGhsPictogram2.SelectedIndexChanged += new System.EventHandler(this.comboBoxGhsPictogram_SelectedIndexChanged);
			// 
			// pictureBoxGhsPictogram1
			// 
			this.pictureBoxGhsPictogram1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			resources.ApplyResources(this.pictureBoxGhsPictogram1, "pictureBoxGhsPictogram1");
			this.pictureBoxGhsPictogram1.Name = "pictureBoxGhsPictogram1";
			this.tableLayoutPanelClassification.SetRowSpan(this.pictureBoxGhsPictogram1, 3);
			this.pictureBoxGhsPictogram1.TabStop = false;
			// 
			// comboBoxGhsPictogram1
			// 
			resources.ApplyResources(this.comboBoxGhsPictogram1, "comboBoxGhsPictogram1");
			this.comboBoxGhsPictogram1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxGhsPictogram1.FormattingEnabled = true;
			this.comboBoxGhsPictogram1.Name = "comboBoxGhsPictogram1";
			this.comboBoxGhsPictogram1.SelectedIndexChanged += new System.EventHandler(this.comboBoxGhsPictogram_SelectedIndexChanged);
			// 
			// buttonRemovePrecautionaryPhrase
			// 
			resources.ApplyResources(this.buttonRemovePrecautionaryPhrase, "buttonRemovePrecautionaryPhrase");
			this.buttonRemovePrecautionaryPhrase.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Minus_18x18;
			this.buttonRemovePrecautionaryPhrase.Name = "buttonRemovePrecautionaryPhrase";
			this.buttonRemovePrecautionaryPhrase.UseVisualStyleBackColor = true;
			this.buttonRemovePrecautionaryPhrase.Click += new System.EventHandler(this.buttonRemovePrecautionaryPhrase_Click);
			// 
			// buttonEditPrecautionaryPhrase
			// 
			resources.ApplyResources(this.buttonEditPrecautionaryPhrase, "buttonEditPrecautionaryPhrase");
			this.buttonEditPrecautionaryPhrase.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
			this.buttonEditPrecautionaryPhrase.Name = "buttonEditPrecautionaryPhrase";
			this.buttonEditPrecautionaryPhrase.UseVisualStyleBackColor = true;
			this.buttonEditPrecautionaryPhrase.Click += new System.EventHandler(this.buttonEditPrecautionaryPhrase_Click);
			// 
			// buttonAddPrecautionaryPhrase
			// 
			resources.ApplyResources(this.buttonAddPrecautionaryPhrase, "buttonAddPrecautionaryPhrase");
			this.buttonAddPrecautionaryPhrase.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Plus_18x18;
			this.buttonAddPrecautionaryPhrase.Name = "buttonAddPrecautionaryPhrase";
			this.buttonAddPrecautionaryPhrase.UseVisualStyleBackColor = true;
			this.buttonAddPrecautionaryPhrase.Click += new System.EventHandler(this.buttonAddPrecautionaryPhrase_Click);
			// 
			// dataGridViewPrecautionaryPhraseList
			// 
			this.dataGridViewPrecautionaryPhraseList.AllowUserToAddRows = false;
			this.dataGridViewPrecautionaryPhraseList.AllowUserToDeleteRows = false;
			this.dataGridViewPrecautionaryPhraseList.AllowUserToResizeRows = false;
			this.dataGridViewPrecautionaryPhraseList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText;
			this.dataGridViewPrecautionaryPhraseList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.dataGridViewPrecautionaryPhraseList.ColumnHeadersVisible = false;
			this.dataGridViewPrecautionaryPhraseList.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
			this.PrecautionaryPhraseID,
			this.PrecautionaryPhraseNumber,
			this.PrecautionaryPhraseText});
			this.tableLayoutPanelClassification.SetColumnSpan(this.dataGridViewPrecautionaryPhraseList, 7);
			resources.ApplyResources(this.dataGridViewPrecautionaryPhraseList, "dataGridViewPrecautionaryPhraseList");
			this.dataGridViewPrecautionaryPhraseList.MultiSelect = false;
			this.dataGridViewPrecautionaryPhraseList.Name = "dataGridViewPrecautionaryPhraseList";
			this.dataGridViewPrecautionaryPhraseList.ReadOnly = true;
			this.dataGridViewPrecautionaryPhraseList.RowHeadersVisible = false;
			this.tableLayoutPanelClassification.SetRowSpan(this.dataGridViewPrecautionaryPhraseList, 4);
			this.dataGridViewPrecautionaryPhraseList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
			this.dataGridViewPrecautionaryPhraseList.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dataGridViewPrecautionaryPhraseList_CellDoubleClick);
			this.dataGridViewPrecautionaryPhraseList.RowsAdded += new System.Windows.Forms.DataGridViewRowsAddedEventHandler(this.dataGridViewPrecautionaryPhraseList_RowsAdded);
			this.dataGridViewPrecautionaryPhraseList.RowsRemoved += new System.Windows.Forms.DataGridViewRowsRemovedEventHandler(this.dataGridViewPrecautionaryPhraseList_RowsRemoved);
			// 
			// PrecautionaryPhraseID
			// 
			resources.ApplyResources(this.PrecautionaryPhraseID, "PrecautionaryPhraseID");
			this.PrecautionaryPhraseID.Name = "PrecautionaryPhraseID";
			this.PrecautionaryPhraseID.ReadOnly = true;
			// 
			// PrecautionaryPhraseNumber
			// 
			resources.ApplyResources(this.PrecautionaryPhraseNumber, "PrecautionaryPhraseNumber");
			this.PrecautionaryPhraseNumber.Name = "PrecautionaryPhraseNumber";
			this.PrecautionaryPhraseNumber.ReadOnly = true;
			// 
			// PrecautionaryPhraseText
			// 
			this.PrecautionaryPhraseText.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
			resources.ApplyResources(this.PrecautionaryPhraseText, "PrecautionaryPhraseText");
			this.PrecautionaryPhraseText.Name = "PrecautionaryPhraseText";
			this.PrecautionaryPhraseText.ReadOnly = true;
			// 
			// buttonRemoveHazardPhrase
			// 
			resources.ApplyResources(this.buttonRemoveHazardPhrase, "buttonRemoveHazardPhrase");
			this.buttonRemoveHazardPhrase.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Minus_18x18;
			this.buttonRemoveHazardPhrase.Name = "buttonRemoveHazardPhrase";
			this.buttonRemoveHazardPhrase.UseVisualStyleBackColor = true;
			this.buttonRemoveHazardPhrase.Click += new System.EventHandler(this.buttonRemoveHazardPhrase_Click);
			// 
			// buttonEditHazardPhrase
			// 
			resources.ApplyResources(this.buttonEditHazardPhrase, "buttonEditHazardPhrase");
			this.buttonEditHazardPhrase.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
			this.buttonEditHazardPhrase.Name = "buttonEditHazardPhrase";
			this.buttonEditHazardPhrase.UseVisualStyleBackColor = true;
			this.buttonEditHazardPhrase.Click += new System.EventHandler(this.buttonEditHazardPhrase_Click);
			// 
			// buttonAddHazardPhrase
			// 
			resources.ApplyResources(this.buttonAddHazardPhrase, "buttonAddHazardPhrase");
			this.buttonAddHazardPhrase.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Plus_18x18;
			this.buttonAddHazardPhrase.Name = "buttonAddHazardPhrase";
			this.buttonAddHazardPhrase.UseVisualStyleBackColor = true;
			this.buttonAddHazardPhrase.Click += new System.EventHandler(this.buttonAddHazardPhrase_Click);
			// 
			// dataGridViewHazardPhraseList
			// 
			this.dataGridViewHazardPhraseList.AllowUserToAddRows = false;
			this.dataGridViewHazardPhraseList.AllowUserToDeleteRows = false;
			this.dataGridViewHazardPhraseList.AllowUserToResizeRows = false;
			this.dataGridViewHazardPhraseList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText;
			this.dataGridViewHazardPhraseList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.dataGridViewHazardPhraseList.ColumnHeadersVisible = false;
			this.dataGridViewHazardPhraseList.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
			this.ID,
			this.HazardPhraseNumber,
			this.HazardPhraseText});
			this.tableLayoutPanelClassification.SetColumnSpan(this.dataGridViewHazardPhraseList, 7);
			resources.ApplyResources(this.dataGridViewHazardPhraseList, "dataGridViewHazardPhraseList");
			this.dataGridViewHazardPhraseList.MultiSelect = false;
			this.dataGridViewHazardPhraseList.Name = "dataGridViewHazardPhraseList";
			this.dataGridViewHazardPhraseList.ReadOnly = true;
			this.dataGridViewHazardPhraseList.RowHeadersVisible = false;
			this.tableLayoutPanelClassification.SetRowSpan(this.dataGridViewHazardPhraseList, 4);
			this.dataGridViewHazardPhraseList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
			this.dataGridViewHazardPhraseList.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dataGridViewHazardPhraseList_CellDoubleClick);
			this.dataGridViewHazardPhraseList.RowsAdded += new System.Windows.Forms.DataGridViewRowsAddedEventHandler(this.dataGridViewHazardPhraseList_RowsAdded);
			this.dataGridViewHazardPhraseList.RowsRemoved += new System.Windows.Forms.DataGridViewRowsRemovedEventHandler(this.dataGridViewHazardPhraseList_RowsRemoved);
			// 
			// ID
			// 
			resources.ApplyResources(this.ID, "ID");
			this.ID.Name = "ID";
			this.ID.ReadOnly = true;
			// 
			// HazardPhraseNumber
			// 
			resources.ApplyResources(this.HazardPhraseNumber, "HazardPhraseNumber");
			this.HazardPhraseNumber.Name = "HazardPhraseNumber";
			this.HazardPhraseNumber.ReadOnly = true;
			// 
			// HazardPhraseText
			// 
			this.HazardPhraseText.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
			resources.ApplyResources(this.HazardPhraseText, "HazardPhraseText");
			this.HazardPhraseText.Name = "HazardPhraseText";
			this.HazardPhraseText.ReadOnly = true;
			// 
			// labelTitleClassificationAndLabeling
			// 
			resources.ApplyResources(this.labelTitleClassificationAndLabeling, "labelTitleClassificationAndLabeling");
			this.tableLayoutPanelClassification.SetColumnSpan(this.labelTitleClassificationAndLabeling, 9);
			this.labelTitleClassificationAndLabeling.Name = "labelTitleClassificationAndLabeling";
			// 
			// labelPrecautionaryPhrases
			// 
			resources.ApplyResources(this.labelPrecautionaryPhrases, "labelPrecautionaryPhrases");
			this.labelPrecautionaryPhrases.Name = "labelPrecautionaryPhrases";
			// 
			// labelHazardPhraseList
			// 
			resources.ApplyResources(this.labelHazardPhraseList, "labelHazardPhraseList");
			this.labelHazardPhraseList.Name = "labelHazardPhraseList";
			// 
			// labelPictogramList
			// 
			resources.ApplyResources(this.labelPictogramList, "labelPictogramList");
			this.labelPictogramList.Name = "labelPictogramList";
			// 
			// labelSignalWord
			// 
			resources.ApplyResources(this.labelSignalWord, "labelSignalWord");
			this.labelSignalWord.Name = "labelSignalWord";
			// 
			// pictureBoxGhsPictogram0
			// 
			this.pictureBoxGhsPictogram0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			resources.ApplyResources(this.pictureBoxGhsPictogram0, "pictureBoxGhsPictogram0");
			this.pictureBoxGhsPictogram0.Name = "pictureBoxGhsPictogram0";
			this.tableLayoutPanelClassification.SetRowSpan(this.pictureBoxGhsPictogram0, 3);
			this.pictureBoxGhsPictogram0.TabStop = false;
			// 
			// comboBoxSignalWord
			// 
			this.tableLayoutPanelClassification.SetColumnSpan(this.comboBoxSignalWord, 2);
			resources.ApplyResources(this.comboBoxSignalWord, "comboBoxSignalWord");
			this.comboBoxSignalWord.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxSignalWord.FormattingEnabled = true;
			this.comboBoxSignalWord.Name = "comboBoxSignalWord";
			// 
			// comboBoxGhsPictogram0
			// 
			resources.ApplyResources(this.comboBoxGhsPictogram0, "comboBoxGhsPictogram0");
			this.comboBoxGhsPictogram0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxGhsPictogram0.FormattingEnabled = true;
			this.comboBoxGhsPictogram0.Name = "comboBoxGhsPictogram0";
			this.comboBoxGhsPictogram0.SelectedIndexChanged += new System.EventHandler(this.comboBoxGhsPictogram_SelectedIndexChanged);
			// 
			// tabPageComposition
			// 
			this.tabPageComposition.Controls.Add(this.tableLayoutPanel2);
			resources.ApplyResources(this.tabPageComposition, "tabPageComposition");
			this.tabPageComposition.Name = "tabPageComposition";
			this.tabPageComposition.UseVisualStyleBackColor = true;
			// 
			// tableLayoutPanel2
			// 
			resources.ApplyResources(this.tableLayoutPanel2, "tableLayoutPanel2");
			this.tableLayoutPanel2.Controls.Add(this.buttonRemoveHazardSubstanceItem, 3, 3);
			this.tableLayoutPanel2.Controls.Add(this.buttonEditHazardSubstanceItem, 3, 2);
			this.tableLayoutPanel2.Controls.Add(this.buttonAddHazardSubstanceItem, 3, 1);
			this.tableLayoutPanel2.Controls.Add(this.dataGridViewHazardSubstanceList, 1, 1);
			this.tableLayoutPanel2.Controls.Add(this.label2, 0, 0);
			this.tableLayoutPanel2.Controls.Add(this.labelHazardSubstanceList, 0, 1);
			this.tableLayoutPanel2.Name = "tableLayoutPanel2";
			// 
			// buttonRemoveHazardSubstanceItem
			// 
			resources.ApplyResources(this.buttonRemoveHazardSubstanceItem, "buttonRemoveHazardSubstanceItem");
			this.buttonRemoveHazardSubstanceItem.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Minus_18x18;
			this.buttonRemoveHazardSubstanceItem.Name = "buttonRemoveHazardSubstanceItem";
			this.buttonRemoveHazardSubstanceItem.UseVisualStyleBackColor = true;
			this.buttonRemoveHazardSubstanceItem.Click += new System.EventHandler(this.buttonRemoveHazardSubstanceItem_Click);
			// 
			// buttonEditHazardSubstanceItem
			// 
			resources.ApplyResources(this.buttonEditHazardSubstanceItem, "buttonEditHazardSubstanceItem");
			this.buttonEditHazardSubstanceItem.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
			this.buttonEditHazardSubstanceItem.Name = "buttonEditHazardSubstanceItem";
			this.buttonEditHazardSubstanceItem.UseVisualStyleBackColor = true;
			this.buttonEditHazardSubstanceItem.Click += new System.EventHandler(this.buttonEditHazardSubstanceItem_Click);
			// 
			// buttonAddHazardSubstanceItem
			// 
			resources.ApplyResources(this.buttonAddHazardSubstanceItem, "buttonAddHazardSubstanceItem");
			this.buttonAddHazardSubstanceItem.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Plus_18x18;
			this.buttonAddHazardSubstanceItem.Name = "buttonAddHazardSubstanceItem";
			this.buttonAddHazardSubstanceItem.UseVisualStyleBackColor = true;
			this.buttonAddHazardSubstanceItem.Click += new System.EventHandler(this.buttonAddHazardSubstanceItem_Click);
			// 
			// dataGridViewHazardSubstanceList
			// 
			this.dataGridViewHazardSubstanceList.AllowUserToAddRows = false;
			this.dataGridViewHazardSubstanceList.AllowUserToDeleteRows = false;
			this.dataGridViewHazardSubstanceList.AllowUserToResizeRows = false;
			this.dataGridViewHazardSubstanceList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText;
			this.dataGridViewHazardSubstanceList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.dataGridViewHazardSubstanceList.ColumnHeadersVisible = false;
			this.tableLayoutPanel2.SetColumnSpan(this.dataGridViewHazardSubstanceList, 2);
			resources.ApplyResources(this.dataGridViewHazardSubstanceList, "dataGridViewHazardSubstanceList");
			this.dataGridViewHazardSubstanceList.MultiSelect = false;
			this.dataGridViewHazardSubstanceList.Name = "dataGridViewHazardSubstanceList";
			this.dataGridViewHazardSubstanceList.ReadOnly = true;
			this.dataGridViewHazardSubstanceList.RowHeadersVisible = false;
			this.tableLayoutPanel2.SetRowSpan(this.dataGridViewHazardSubstanceList, 4);
			this.dataGridViewHazardSubstanceList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
			this.dataGridViewHazardSubstanceList.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dataGridViewSubstanceList_CellDoubleClick);
			this.dataGridViewHazardSubstanceList.RowsAdded += new System.Windows.Forms.DataGridViewRowsAddedEventHandler(this.dataGridViewHazardSubstanceList_RowsAdded);
			this.dataGridViewHazardSubstanceList.RowsRemoved += new System.Windows.Forms.DataGridViewRowsRemovedEventHandler(this.dataGridViewHazardSubstanceList_RowsRemoved);
			// 
			// label2
			// 
			resources.ApplyResources(this.label2, "label2");
			this.tableLayoutPanel2.SetColumnSpan(this.label2, 4);
			this.label2.Name = "label2";
			// 
			// labelHazardSubstanceList
			// 
			resources.ApplyResources(this.labelHazardSubstanceList, "labelHazardSubstanceList");
			this.labelHazardSubstanceList.Name = "labelHazardSubstanceList";
			// 
			// tabPagePhysicalAndChemicalProperties
			// 
			this.tabPagePhysicalAndChemicalProperties.Controls.Add(this.tableLayoutPanel1);
			resources.ApplyResources(this.tabPagePhysicalAndChemicalProperties, "tabPagePhysicalAndChemicalProperties");
			this.tabPagePhysicalAndChemicalProperties.Name = "tabPagePhysicalAndChemicalProperties";
			this.tabPagePhysicalAndChemicalProperties.UseVisualStyleBackColor = true;
			// 
			// tableLayoutPanel1
			// 
			resources.ApplyResources(this.tableLayoutPanel1, "tableLayoutPanel1");
			this.tableLayoutPanel1.Controls.Add(this.textIOpHValue, 1, 3);
			this.tableLayoutPanel1.Controls.Add(this.labelpHValue, 0, 3);
			this.tableLayoutPanel1.Controls.Add(this.labelFlashpoint, 0, 4);
			this.tableLayoutPanel1.Controls.Add(this.textIOFlashpoint, 1, 4);
			this.tableLayoutPanel1.Controls.Add(this.labelFlashpointUnit, 2, 4);
			this.tableLayoutPanel1.Controls.Add(this.label1, 0, 0);
			this.tableLayoutPanel1.Controls.Add(this.labelRelativeDensityUnit, 2, 2);
			this.tableLayoutPanel1.Controls.Add(this.textIORelativeDensity, 1, 2);
			this.tableLayoutPanel1.Controls.Add(this.labelRelativeDensity, 0, 2);
			this.tableLayoutPanel1.Controls.Add(this.comboBoxAggregationState, 1, 1);
			this.tableLayoutPanel1.Controls.Add(this.labelAggregationState, 0, 1);
			this.tableLayoutPanel1.Name = "tableLayoutPanel1";
			// 
			// textIOpHValue
			// 
			this.textIOpHValue.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOpHValue.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			resources.ApplyResources(this.textIOpHValue, "textIOpHValue");
			this.textIOpHValue.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOpHValue.HelpText = "";
			this.textIOpHValue.InvalidInput = false;
			this.textIOpHValue.IsMandatoryField = false;
			this.textIOpHValue.MaxLength = 32767;
			this.textIOpHValue.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
			this.textIOpHValue.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
			this.textIOpHValue.Multiline = false;
			this.textIOpHValue.Name = "textIOpHValue";
			this.textIOpHValue.Number = new decimal(new int[] { 0, 0, 0, 0 });
			this.textIOpHValue.PasswordChar = '\0';
			this.textIOpHValue.ReadOnly = false;
			this.textIOpHValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOpHValue.Value = "";
			// 
			// labelpHValue
			// 
			resources.ApplyResources(this.labelpHValue, "labelpHValue");
			this.labelpHValue.Name = "labelpHValue";
			// 
			// labelFlashpoint
			// 
			resources.ApplyResources(this.labelFlashpoint, "labelFlashpoint");
			this.labelFlashpoint.Name = "labelFlashpoint";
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
			this.textIOFlashpoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOFlashpoint.Value = "";
			// 
			// labelFlashpointUnit
			// 
			resources.ApplyResources(this.labelFlashpointUnit, "labelFlashpointUnit");
			this.labelFlashpointUnit.Name = "labelFlashpointUnit";
			// 
			// label1
			// 
			resources.ApplyResources(this.label1, "label1");
			this.tableLayoutPanel1.SetColumnSpan(this.label1, 8);
			this.label1.Name = "label1";
			// 
			// labelRelativeDensityUnit
			// 
			resources.ApplyResources(this.labelRelativeDensityUnit, "labelRelativeDensityUnit");
			this.tableLayoutPanel1.SetColumnSpan(this.labelRelativeDensityUnit, 2);
			this.labelRelativeDensityUnit.Name = "labelRelativeDensityUnit";
			// 
			// textIORelativeDensity
			// 
			this.textIORelativeDensity.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIORelativeDensity.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			resources.ApplyResources(this.textIORelativeDensity, "textIORelativeDensity");
			this.textIORelativeDensity.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIORelativeDensity.HelpText = "";
			this.textIORelativeDensity.InvalidInput = false;
			this.textIORelativeDensity.IsMandatoryField = false;
			this.textIORelativeDensity.MaxLength = 32767;
			this.textIORelativeDensity.MaxValue = new decimal(new int[] { 10000, 0, 0, 0 });
			this.textIORelativeDensity.MinValue = new decimal(new int[] { 0, 0, 0, 0 });
			this.textIORelativeDensity.Multiline = false;
			this.textIORelativeDensity.Name = "textIORelativeDensity";
			this.textIORelativeDensity.Number = new decimal(new int[] { 0, 0, 0, 0 });
			this.textIORelativeDensity.PasswordChar = '\0';
			this.textIORelativeDensity.ReadOnly = false;
			this.textIORelativeDensity.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIORelativeDensity.Value = "";
			// 
			// labelRelativeDensity
			// 
			resources.ApplyResources(this.labelRelativeDensity, "labelRelativeDensity");
			this.labelRelativeDensity.Name = "labelRelativeDensity";
			// 
			// comboBoxAggregationState
			// 
			this.tableLayoutPanel1.SetColumnSpan(this.comboBoxAggregationState, 3);
			resources.ApplyResources(this.comboBoxAggregationState, "comboBoxAggregationState");
			this.comboBoxAggregationState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxAggregationState.FormattingEnabled = true;
			this.comboBoxAggregationState.Items.AddRange(new object[] {
			resources.GetString("comboBoxAggregationState.Items"),
			resources.GetString("comboBoxAggregationState.Items1"),
			resources.GetString("comboBoxAggregationState.Items2"),
			resources.GetString("comboBoxAggregationState.Items3")});
			this.comboBoxAggregationState.Name = "comboBoxAggregationState";
			// 
			// labelAggregationState
			// 
			resources.ApplyResources(this.labelAggregationState, "labelAggregationState");
			this.labelAggregationState.Name = "labelAggregationState";
			// 
			// tabPageTransport
			// 
			this.tabPageTransport.Controls.Add(this.tableLayoutPanelTransport);
			resources.ApplyResources(this.tabPageTransport, "tabPageTransport");
			this.tabPageTransport.Name = "tabPageTransport";
			this.tabPageTransport.UseVisualStyleBackColor = true;
			// 
			// tableLayoutPanelTransport
			// 
			resources.ApplyResources(this.tableLayoutPanelTransport, "tableLayoutPanelTransport");
			this.tableLayoutPanelTransport.Controls.Add(this.ButtonRemoveDangerousGoodsAir, 11, 5);
			this.tableLayoutPanelTransport.Controls.Add(this.ButtonRemoveDangerousGoodsSea, 11, 3);
			this.tableLayoutPanelTransport.Controls.Add(this.ButtonRemoveDangerousGoodsRail, 11, 2);
			this.tableLayoutPanelTransport.Controls.Add(this.ButtonRemoveDangerousGoodsRoad, 10, 1);
			this.tableLayoutPanelTransport.Controls.Add(this.buttonEditAlternativeProperShippingName, 9, 7);
			this.tableLayoutPanelTransport.Controls.Add(this.labelSegregationGroup, 0, 4);
			this.tableLayoutPanelTransport.Controls.Add(this.comboBoxSegregationGroup, 1, 4);
			this.tableLayoutPanelTransport.Controls.Add(this.checkBoxLithiumBatteryShipmentModeIB, 1, 13);
			this.tableLayoutPanelTransport.Controls.Add(this.textIOAlternativeProperShippingName, 1, 7);
			this.tableLayoutPanelTransport.Controls.Add(this.checkBoxUseAlternativeProperShippingName, 1, 6);
			this.tableLayoutPanelTransport.Controls.Add(this.checkBoxWaist, 1, 10);
			this.tableLayoutPanelTransport.Controls.Add(this.labelTitleTransport, 0, 0);
			this.tableLayoutPanelTransport.Controls.Add(this.checkBoxUsePassengerAndCargoAircraftRule, 1, 14);
			this.tableLayoutPanelTransport.Controls.Add(this.textIODangerousGoodRoad, 1, 1);
			this.tableLayoutPanelTransport.Controls.Add(this.buttonEditTechnicalName, 9, 8);
			this.tableLayoutPanelTransport.Controls.Add(this.checkBoxIsEnvironmentallyHazardous, 1, 9);
			this.tableLayoutPanelTransport.Controls.Add(this.labelAdditionalProperties, 0, 9);
			this.tableLayoutPanelTransport.Controls.Add(this.buttonChangeDangerousGoodAir, 9, 5);
			this.tableLayoutPanelTransport.Controls.Add(this.buttonChangeDangerousGoodSea, 9, 3);
			this.tableLayoutPanelTransport.Controls.Add(this.buttonChangeDangerousGoodRail, 9, 2);
			this.tableLayoutPanelTransport.Controls.Add(this.textIODangerousGoodAir, 1, 5);
			this.tableLayoutPanelTransport.Controls.Add(this.textIODangerousGoodSea, 1, 3);
			this.tableLayoutPanelTransport.Controls.Add(this.textIODangerousGoodRail, 1, 2);
			this.tableLayoutPanelTransport.Controls.Add(this.labelDangerousGoodAir, 0, 5);
			this.tableLayoutPanelTransport.Controls.Add(this.labelDangerousGoodSea, 0, 3);
			this.tableLayoutPanelTransport.Controls.Add(this.labelDangerousGoodRail, 0, 2);
			this.tableLayoutPanelTransport.Controls.Add(this.labelUseOfRules, 0, 11);
			this.tableLayoutPanelTransport.Controls.Add(this.textIOTechnicalName, 1, 8);
			this.tableLayoutPanelTransport.Controls.Add(this.labelTechnicalName, 0, 8);
			this.tableLayoutPanelTransport.Controls.Add(this.checkBoxUseLimitedQuantitesRule, 1, 12);
			this.tableLayoutPanelTransport.Controls.Add(this.buttonChangeDangerousGoodRoad, 9, 1);
			this.tableLayoutPanelTransport.Controls.Add(this.labelDangerousGoodRoad, 0, 1);
			this.tableLayoutPanelTransport.Controls.Add(this.checkBoxUseExceptedQuantitiesRule, 1, 11);
			this.tableLayoutPanelTransport.Name = "tableLayoutPanelTransport";
			// 
			// ButtonRemoveDangerousGoodsRoad
			// 
			resources.ApplyResources(this.ButtonRemoveDangerousGoodsRoad, "ButtonRemoveDangerousGoodsRoad");
			this.ButtonRemoveDangerousGoodsRoad.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.X_Mark_18x18;
			this.ButtonRemoveDangerousGoodsRoad.Name = "ButtonRemoveDangerousGoodsRoad";
			this.ButtonRemoveDangerousGoodsRoad.UseVisualStyleBackColor = true;
			this.ButtonRemoveDangerousGoodsRoad.Click += new System.EventHandler(this.ButtonRemoveDangerousGoodsRoad_Click);
			// 
			// buttonEditAlternativeProperShippingName
			// 
			resources.ApplyResources(this.buttonEditAlternativeProperShippingName, "buttonEditAlternativeProperShippingName");
			this.buttonEditAlternativeProperShippingName.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
			this.buttonEditAlternativeProperShippingName.Name = "buttonEditAlternativeProperShippingName";
			this.buttonEditAlternativeProperShippingName.UseVisualStyleBackColor = true;
			this.buttonEditAlternativeProperShippingName.Click += new System.EventHandler(this.buttonEditAlternativeProperShippingName_Click);
			// 
			// labelSegregationGroup
			// 
			resources.ApplyResources(this.labelSegregationGroup, "labelSegregationGroup");
			this.labelSegregationGroup.Name = "labelSegregationGroup";
			// 
			// comboBoxSegregationGroup
			// 
			this.comboBoxSegregationGroup.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
			this.comboBoxSegregationGroup.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
			this.tableLayoutPanelTransport.SetColumnSpan(this.comboBoxSegregationGroup, 8);
			resources.ApplyResources(this.comboBoxSegregationGroup, "comboBoxSegregationGroup");
			this.comboBoxSegregationGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxSegregationGroup.FormattingEnabled = true;
			this.comboBoxSegregationGroup.Name = "comboBoxSegregationGroup";
			// 
			// checkBoxLithiumBatteryShipmentModeIB
			// 
			resources.ApplyResources(this.checkBoxLithiumBatteryShipmentModeIB, "checkBoxLithiumBatteryShipmentModeIB");
			this.tableLayoutPanelTransport.SetColumnSpan(this.checkBoxLithiumBatteryShipmentModeIB, 8);
			this.checkBoxLithiumBatteryShipmentModeIB.Name = "checkBoxLithiumBatteryShipmentModeIB";
			this.checkBoxLithiumBatteryShipmentModeIB.UseVisualStyleBackColor = true;
			// 
			// textIOAlternativeProperShippingName
			// 
			this.textIOAlternativeProperShippingName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOAlternativeProperShippingName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelTransport.SetColumnSpan(this.textIOAlternativeProperShippingName, 8);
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
			// checkBoxUseAlternativeProperShippingName
			// 
			resources.ApplyResources(this.checkBoxUseAlternativeProperShippingName, "checkBoxUseAlternativeProperShippingName");
			this.tableLayoutPanelTransport.SetColumnSpan(this.checkBoxUseAlternativeProperShippingName, 8);
			this.checkBoxUseAlternativeProperShippingName.Name = "checkBoxUseAlternativeProperShippingName";
			this.checkBoxUseAlternativeProperShippingName.UseVisualStyleBackColor = true;
			// 
			// checkBoxWaist
			// 
			resources.ApplyResources(this.checkBoxWaist, "checkBoxWaist");
			this.tableLayoutPanelTransport.SetColumnSpan(this.checkBoxWaist, 8);
			this.checkBoxWaist.Name = "checkBoxWaist";
			this.checkBoxWaist.UseVisualStyleBackColor = true;
			// 
			// labelTitleTransport
			// 
			resources.ApplyResources(this.labelTitleTransport, "labelTitleTransport");
			this.tableLayoutPanelTransport.SetColumnSpan(this.labelTitleTransport, 11);
			this.labelTitleTransport.Name = "labelTitleTransport";
			// 
			// checkBoxUsePassengerAndCargoAircraftRule
			// 
			resources.ApplyResources(this.checkBoxUsePassengerAndCargoAircraftRule, "checkBoxUsePassengerAndCargoAircraftRule");
			this.tableLayoutPanelTransport.SetColumnSpan(this.checkBoxUsePassengerAndCargoAircraftRule, 8);
			this.checkBoxUsePassengerAndCargoAircraftRule.Name = "checkBoxUsePassengerAndCargoAircraftRule";
			this.checkBoxUsePassengerAndCargoAircraftRule.UseVisualStyleBackColor = true;
			// 
			// textIODangerousGoodRoad
			// 
			this.textIODangerousGoodRoad.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIODangerousGoodRoad.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelTransport.SetColumnSpan(this.textIODangerousGoodRoad, 8);
			resources.ApplyResources(this.textIODangerousGoodRoad, "textIODangerousGoodRoad");
			this.textIODangerousGoodRoad.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIODangerousGoodRoad.HelpText = "";
			this.textIODangerousGoodRoad.InvalidInput = false;
			this.textIODangerousGoodRoad.IsMandatoryField = false;
			this.textIODangerousGoodRoad.MaxLength = 32767;
			this.textIODangerousGoodRoad.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
			this.textIODangerousGoodRoad.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
			this.textIODangerousGoodRoad.Multiline = false;
			this.textIODangerousGoodRoad.Name = "textIODangerousGoodRoad";
			this.textIODangerousGoodRoad.Number = new decimal(new int[] { 0, 0, 0, 0 });
			this.textIODangerousGoodRoad.PasswordChar = '\0';
			this.textIODangerousGoodRoad.ReadOnly = true;
			this.textIODangerousGoodRoad.TabStop = false;
			this.textIODangerousGoodRoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIODangerousGoodRoad.Value = "";
			// 
			// buttonEditTechnicalName
			// 
			resources.ApplyResources(this.buttonEditTechnicalName, "buttonEditTechnicalName");
			this.buttonEditTechnicalName.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
			this.buttonEditTechnicalName.Name = "buttonEditTechnicalName";
			this.buttonEditTechnicalName.UseVisualStyleBackColor = true;
			this.buttonEditTechnicalName.Click += new System.EventHandler(this.buttonEditTechnicalName_Click);
			// 
			// checkBoxIsEnvironmentallyHazardous
			// 
			resources.ApplyResources(this.checkBoxIsEnvironmentallyHazardous, "checkBoxIsEnvironmentallyHazardous");
			this.tableLayoutPanelTransport.SetColumnSpan(this.checkBoxIsEnvironmentallyHazardous, 8);
			this.checkBoxIsEnvironmentallyHazardous.Name = "checkBoxIsEnvironmentallyHazardous";
			this.checkBoxIsEnvironmentallyHazardous.UseVisualStyleBackColor = true;
			// 
			// labelAdditionalProperties
			// 
			resources.ApplyResources(this.labelAdditionalProperties, "labelAdditionalProperties");
			this.labelAdditionalProperties.Name = "labelAdditionalProperties";
			// 
			// buttonChangeDangerousGoodAir
			// 
			resources.ApplyResources(this.buttonChangeDangerousGoodAir, "buttonChangeDangerousGoodAir");
			this.buttonChangeDangerousGoodAir.Name = "buttonChangeDangerousGoodAir";
			this.buttonChangeDangerousGoodAir.UseVisualStyleBackColor = true;
			this.buttonChangeDangerousGoodAir.Click += new System.EventHandler(this.buttonSelectDangerousGoodAir_Click);
			// 
			// buttonChangeDangerousGoodSea
			// 
			resources.ApplyResources(this.buttonChangeDangerousGoodSea, "buttonChangeDangerousGoodSea");
			this.buttonChangeDangerousGoodSea.Name = "buttonChangeDangerousGoodSea";
			this.buttonChangeDangerousGoodSea.UseVisualStyleBackColor = true;
			this.buttonChangeDangerousGoodSea.Click += new System.EventHandler(this.buttonSelectDangerousGoodSea_Click);
			// 
			// buttonChangeDangerousGoodRail
			// 
			resources.ApplyResources(this.buttonChangeDangerousGoodRail, "buttonChangeDangerousGoodRail");
			this.buttonChangeDangerousGoodRail.Name = "buttonChangeDangerousGoodRail";
			this.buttonChangeDangerousGoodRail.UseVisualStyleBackColor = true;
			this.buttonChangeDangerousGoodRail.Click += new System.EventHandler(this.buttonSelectDangerousGoodRail_Click);
			// 
			// textIODangerousGoodAir
			// 
			this.textIODangerousGoodAir.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIODangerousGoodAir.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelTransport.SetColumnSpan(this.textIODangerousGoodAir, 8);
			resources.ApplyResources(this.textIODangerousGoodAir, "textIODangerousGoodAir");
			this.textIODangerousGoodAir.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIODangerousGoodAir.HelpText = "";
			this.textIODangerousGoodAir.InvalidInput = false;
			this.textIODangerousGoodAir.IsMandatoryField = false;
			this.textIODangerousGoodAir.MaxLength = 32767;
			this.textIODangerousGoodAir.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
			this.textIODangerousGoodAir.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
			this.textIODangerousGoodAir.Multiline = false;
			this.textIODangerousGoodAir.Name = "textIODangerousGoodAir";
			this.textIODangerousGoodAir.Number = new decimal(new int[] { 0, 0, 0, 0 });
			this.textIODangerousGoodAir.PasswordChar = '\0';
			this.textIODangerousGoodAir.ReadOnly = true;
			this.textIODangerousGoodAir.TabStop = false;
			this.textIODangerousGoodAir.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIODangerousGoodAir.Value = "";
			// 
			// textIODangerousGoodSea
			// 
			this.textIODangerousGoodSea.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIODangerousGoodSea.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelTransport.SetColumnSpan(this.textIODangerousGoodSea, 8);
			resources.ApplyResources(this.textIODangerousGoodSea, "textIODangerousGoodSea");
			this.textIODangerousGoodSea.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIODangerousGoodSea.HelpText = "";
			this.textIODangerousGoodSea.InvalidInput = false;
			this.textIODangerousGoodSea.IsMandatoryField = false;
			this.textIODangerousGoodSea.MaxLength = 32767;
			this.textIODangerousGoodSea.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
			this.textIODangerousGoodSea.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
			this.textIODangerousGoodSea.Multiline = false;
			this.textIODangerousGoodSea.Name = "textIODangerousGoodSea";
			this.textIODangerousGoodSea.Number = new decimal(new int[] { 0, 0, 0, 0 });
			this.textIODangerousGoodSea.PasswordChar = '\0';
			this.textIODangerousGoodSea.ReadOnly = true;
			this.textIODangerousGoodSea.TabStop = false;
			this.textIODangerousGoodSea.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIODangerousGoodSea.Value = "";
			// 
			// textIODangerousGoodRail
			// 
			this.textIODangerousGoodRail.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIODangerousGoodRail.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelTransport.SetColumnSpan(this.textIODangerousGoodRail, 8);
			resources.ApplyResources(this.textIODangerousGoodRail, "textIODangerousGoodRail");
			this.textIODangerousGoodRail.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIODangerousGoodRail.HelpText = "";
			this.textIODangerousGoodRail.InvalidInput = false;
			this.textIODangerousGoodRail.IsMandatoryField = false;
			this.textIODangerousGoodRail.MaxLength = 32767;
			this.textIODangerousGoodRail.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
			this.textIODangerousGoodRail.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
			this.textIODangerousGoodRail.Multiline = false;
			this.textIODangerousGoodRail.Name = "textIODangerousGoodRail";
			this.textIODangerousGoodRail.Number = new decimal(new int[] { 0, 0, 0, 0 });
			this.textIODangerousGoodRail.PasswordChar = '\0';
			this.textIODangerousGoodRail.ReadOnly = true;
			this.textIODangerousGoodRail.TabStop = false;
			this.textIODangerousGoodRail.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIODangerousGoodRail.Value = "";
			// 
			// labelDangerousGoodAir
			// 
			resources.ApplyResources(this.labelDangerousGoodAir, "labelDangerousGoodAir");
			this.labelDangerousGoodAir.Name = "labelDangerousGoodAir";
			// 
			// labelDangerousGoodSea
			// 
			resources.ApplyResources(this.labelDangerousGoodSea, "labelDangerousGoodSea");
			this.labelDangerousGoodSea.Name = "labelDangerousGoodSea";
			// 
			// labelDangerousGoodRail
			// 
			resources.ApplyResources(this.labelDangerousGoodRail, "labelDangerousGoodRail");
			this.labelDangerousGoodRail.Name = "labelDangerousGoodRail";
			// 
			// labelUseOfRules
			// 
			resources.ApplyResources(this.labelUseOfRules, "labelUseOfRules");
			this.labelUseOfRules.Name = "labelUseOfRules";
			// 
			// textIOTechnicalName
			// 
			this.textIOTechnicalName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOTechnicalName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelTransport.SetColumnSpan(this.textIOTechnicalName, 8);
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
			// checkBoxUseLimitedQuantitesRule
			// 
			resources.ApplyResources(this.checkBoxUseLimitedQuantitesRule, "checkBoxUseLimitedQuantitesRule");
			this.tableLayoutPanelTransport.SetColumnSpan(this.checkBoxUseLimitedQuantitesRule, 8);
			this.checkBoxUseLimitedQuantitesRule.Name = "checkBoxUseLimitedQuantitesRule";
			this.checkBoxUseLimitedQuantitesRule.UseVisualStyleBackColor = true;
			// 
			// buttonChangeDangerousGoodRoad
			// 
			resources.ApplyResources(this.buttonChangeDangerousGoodRoad, "buttonChangeDangerousGoodRoad");
			this.buttonChangeDangerousGoodRoad.Name = "buttonChangeDangerousGoodRoad";
			this.buttonChangeDangerousGoodRoad.UseVisualStyleBackColor = true;
			this.buttonChangeDangerousGoodRoad.Click += new System.EventHandler(this.buttonSelectDangerousGoodRoad_Click);
			// 
			// labelDangerousGoodRoad
			// 
			resources.ApplyResources(this.labelDangerousGoodRoad, "labelDangerousGoodRoad");
			this.labelDangerousGoodRoad.Name = "labelDangerousGoodRoad";
			// 
			// checkBoxUseExceptedQuantitiesRule
			// 
			resources.ApplyResources(this.checkBoxUseExceptedQuantitiesRule, "checkBoxUseExceptedQuantitiesRule");
			this.tableLayoutPanelTransport.SetColumnSpan(this.checkBoxUseExceptedQuantitiesRule, 8);
			this.checkBoxUseExceptedQuantitiesRule.Name = "checkBoxUseExceptedQuantitiesRule";
			this.checkBoxUseExceptedQuantitiesRule.UseVisualStyleBackColor = true;
			// 
			// tabPagePackaging
			// 
			this.tabPagePackaging.Controls.Add(this.tableLayoutPanelPackaging);
			resources.ApplyResources(this.tabPagePackaging, "tabPagePackaging");
			this.tabPagePackaging.Name = "tabPagePackaging";
			this.tabPagePackaging.UseVisualStyleBackColor = true;
			// 
			// tableLayoutPanelPackaging
			// 
			resources.ApplyResources(this.tableLayoutPanelPackaging, "tableLayoutPanelPackaging");
			this.tableLayoutPanelPackaging.Controls.Add(this.checkBoxClosureIsEmpty, 1, 5);
			this.tableLayoutPanelPackaging.Controls.Add(this.checkBoxApprovedClosure, 1, 1);
			this.tableLayoutPanelPackaging.Controls.Add(this.labelNetExplosiveMass, 0, 8);
			this.tableLayoutPanelPackaging.Controls.Add(this.textIONetExplosiveMassValue, 1, 8);
			this.tableLayoutPanelPackaging.Controls.Add(this.comboBoxNetExplosiveMassUnit, 2, 8);
			this.tableLayoutPanelPackaging.Controls.Add(this.comboBoxGrossWeightUnit, 2, 7);
			this.tableLayoutPanelPackaging.Controls.Add(this.textIOGrossWeightValue, 1, 7);
			this.tableLayoutPanelPackaging.Controls.Add(this.labelGrossWeight, 0, 7);
			this.tableLayoutPanelPackaging.Controls.Add(this.comboBoxNetWeightUnit, 2, 6);
			this.tableLayoutPanelPackaging.Controls.Add(this.textIONetWeightValue, 1, 6);
			this.tableLayoutPanelPackaging.Controls.Add(this.labelTitleQuantitites, 0, 4);
			this.tableLayoutPanelPackaging.Controls.Add(this.comboBoxNetVolumeUnit, 7, 6);
			this.tableLayoutPanelPackaging.Controls.Add(this.textIONetVolumeValue, 6, 6);
			this.tableLayoutPanelPackaging.Controls.Add(this.labelNetWeightAndVolume, 0, 6);
			this.tableLayoutPanelPackaging.Controls.Add(this.buttonCalculateNetByDensity, 3, 6);
			this.tableLayoutPanelPackaging.Controls.Add(this.buttonAlternativePackagingType, 9, 2);
			this.tableLayoutPanelPackaging.Controls.Add(this.comboBoxPackagingUnCode, 1, 3);
			this.tableLayoutPanelPackaging.Controls.Add(this.labelPackagingUnCode, 0, 3);
			this.tableLayoutPanelPackaging.Controls.Add(this.labelPackagingType, 0, 2);
			this.tableLayoutPanelPackaging.Controls.Add(this.comboBoxPackagingType, 1, 2);
			this.tableLayoutPanelPackaging.Controls.Add(this.labelPackagingKind, 0, 1);
			this.tableLayoutPanelPackaging.Controls.Add(this.labelTitleClosure, 0, 0);
			this.tableLayoutPanelPackaging.Name = "tableLayoutPanelPackaging";
			// 
			// checkBoxClosureIsEmpty
			// 
			resources.ApplyResources(this.checkBoxClosureIsEmpty, "checkBoxClosureIsEmpty");
			this.tableLayoutPanelPackaging.SetColumnSpan(this.checkBoxClosureIsEmpty, 8);
			this.checkBoxClosureIsEmpty.Name = "checkBoxClosureIsEmpty";
			this.checkBoxClosureIsEmpty.UseVisualStyleBackColor = true;
			// 
			// checkBoxApprovedClosure
			// 
			resources.ApplyResources(this.checkBoxApprovedClosure, "checkBoxApprovedClosure");
			this.tableLayoutPanelPackaging.SetColumnSpan(this.checkBoxApprovedClosure, 8);
			this.checkBoxApprovedClosure.Name = "checkBoxApprovedClosure";
			this.checkBoxApprovedClosure.UseVisualStyleBackColor = true;
			this.checkBoxApprovedClosure.Click += new System.EventHandler(this.checkBoxApprovedClosure_Click);
			// 
			// labelNetExplosiveMass
			// 
			resources.ApplyResources(this.labelNetExplosiveMass, "labelNetExplosiveMass");
			this.labelNetExplosiveMass.Name = "labelNetExplosiveMass";
			// 
			// textIONetExplosiveMassValue
			// 
			this.textIONetExplosiveMassValue.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIONetExplosiveMassValue.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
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
			// comboBoxNetExplosiveMassUnit
			// 
			resources.ApplyResources(this.comboBoxNetExplosiveMassUnit, "comboBoxNetExplosiveMassUnit");
			this.comboBoxNetExplosiveMassUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxNetExplosiveMassUnit.FormattingEnabled = true;
			this.comboBoxNetExplosiveMassUnit.Name = "comboBoxNetExplosiveMassUnit";
			// 
			// comboBoxGrossWeightUnit
			// 
			resources.ApplyResources(this.comboBoxGrossWeightUnit, "comboBoxGrossWeightUnit");
			this.comboBoxGrossWeightUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxGrossWeightUnit.FormattingEnabled = true;
			this.comboBoxGrossWeightUnit.Name = "comboBoxGrossWeightUnit";
			// 
			// textIOGrossWeightValue
			// 
			this.textIOGrossWeightValue.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOGrossWeightValue.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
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
			// labelGrossWeight
			// 
			resources.ApplyResources(this.labelGrossWeight, "labelGrossWeight");
			this.labelGrossWeight.Name = "labelGrossWeight";
			// 
			// comboBoxNetWeightUnit
			// 
			resources.ApplyResources(this.comboBoxNetWeightUnit, "comboBoxNetWeightUnit");
			this.comboBoxNetWeightUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxNetWeightUnit.FormattingEnabled = true;
			this.comboBoxNetWeightUnit.Name = "comboBoxNetWeightUnit";
			// 
			// textIONetWeightValue
			// 
			this.textIONetWeightValue.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIONetWeightValue.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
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
			// labelTitleQuantitites
			// 
			resources.ApplyResources(this.labelTitleQuantitites, "labelTitleQuantitites");
			this.tableLayoutPanelPackaging.SetColumnSpan(this.labelTitleQuantitites, 10);
			this.labelTitleQuantitites.Name = "labelTitleQuantitites";
			// 
			// comboBoxNetVolumeUnit
			// 
			resources.ApplyResources(this.comboBoxNetVolumeUnit, "comboBoxNetVolumeUnit");
			this.comboBoxNetVolumeUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxNetVolumeUnit.FormattingEnabled = true;
			this.comboBoxNetVolumeUnit.Name = "comboBoxNetVolumeUnit";
			// 
			// textIONetVolumeValue
			// 
			this.textIONetVolumeValue.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIONetVolumeValue.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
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
			// labelNetWeightAndVolume
			// 
			resources.ApplyResources(this.labelNetWeightAndVolume, "labelNetWeightAndVolume");
			this.labelNetWeightAndVolume.Name = "labelNetWeightAndVolume";
			// 
			// buttonCalculateNetByDensity
			// 
			this.tableLayoutPanelPackaging.SetColumnSpan(this.buttonCalculateNetByDensity, 3);
			resources.ApplyResources(this.buttonCalculateNetByDensity, "buttonCalculateNetByDensity");
			this.buttonCalculateNetByDensity.Name = "buttonCalculateNetByDensity";
			this.buttonCalculateNetByDensity.UseVisualStyleBackColor = true;
			this.buttonCalculateNetByDensity.Click += new System.EventHandler(this.buttonCalculateNetByDensity_Click);
			// 
			// buttonAlternativePackagingType
			// 
			resources.ApplyResources(this.buttonAlternativePackagingType, "buttonAlternativePackagingType");
			this.buttonAlternativePackagingType.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
			this.buttonAlternativePackagingType.Name = "buttonAlternativePackagingType";
			this.buttonAlternativePackagingType.UseVisualStyleBackColor = true;
			this.buttonAlternativePackagingType.Click += new System.EventHandler(this.buttonAlternativeClosureType_Click);
			// 
			// comboBoxPackagingUnCode
			// 
			this.comboBoxPackagingUnCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
			this.comboBoxPackagingUnCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
			this.tableLayoutPanelPackaging.SetColumnSpan(this.comboBoxPackagingUnCode, 8);
			resources.ApplyResources(this.comboBoxPackagingUnCode, "comboBoxPackagingUnCode");
			this.comboBoxPackagingUnCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxPackagingUnCode.FormattingEnabled = true;
			this.comboBoxPackagingUnCode.Name = "comboBoxPackagingUnCode";
			// 
			// labelPackagingUnCode
			// 
			resources.ApplyResources(this.labelPackagingUnCode, "labelPackagingUnCode");
			this.labelPackagingUnCode.Name = "labelPackagingUnCode";
			// 
			// labelPackagingType
			// 
			resources.ApplyResources(this.labelPackagingType, "labelPackagingType");
			this.labelPackagingType.Name = "labelPackagingType";
			// 
			// comboBoxPackagingType
			// 
			this.comboBoxPackagingType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
			this.comboBoxPackagingType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
			this.tableLayoutPanelPackaging.SetColumnSpan(this.comboBoxPackagingType, 8);
			resources.ApplyResources(this.comboBoxPackagingType, "comboBoxPackagingType");
			this.comboBoxPackagingType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxPackagingType.FormattingEnabled = true;
			this.comboBoxPackagingType.Name = "comboBoxPackagingType";
			// 
			// labelPackagingKind
			// 
			resources.ApplyResources(this.labelPackagingKind, "labelPackagingKind");
			this.labelPackagingKind.Name = "labelPackagingKind";
			// 
			// labelTitleClosure
			// 
			resources.ApplyResources(this.labelTitleClosure, "labelTitleClosure");
			this.tableLayoutPanelPackaging.SetColumnSpan(this.labelTitleClosure, 10);
			this.labelTitleClosure.Name = "labelTitleClosure";
			// 
			// ButtonRemoveDangerousGoodsRail
			// 
			resources.ApplyResources(this.ButtonRemoveDangerousGoodsRail, "ButtonRemoveDangerousGoodsRail");
			this.ButtonRemoveDangerousGoodsRail.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.X_Mark_18x18;
			this.ButtonRemoveDangerousGoodsRail.Name = "ButtonRemoveDangerousGoodsRail";
			this.ButtonRemoveDangerousGoodsRail.UseVisualStyleBackColor = true;
			this.ButtonRemoveDangerousGoodsRail.Click += new System.EventHandler(this.ButtonRemoveDangerousGoodsRail_Click);
			// 
			// ButtonRemoveDangerousGoodsSea
			// 
			resources.ApplyResources(this.ButtonRemoveDangerousGoodsSea, "ButtonRemoveDangerousGoodsSea");
			this.ButtonRemoveDangerousGoodsSea.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.X_Mark_18x18;
			this.ButtonRemoveDangerousGoodsSea.Name = "ButtonRemoveDangerousGoodsSea";
			this.ButtonRemoveDangerousGoodsSea.UseVisualStyleBackColor = true;
			this.ButtonRemoveDangerousGoodsSea.Click += new System.EventHandler(this.ButtonRemoveDangerousGoodsSea_Click);
			// 
			// ButtonRemoveDangerousGoodsAir
			// 
			resources.ApplyResources(this.ButtonRemoveDangerousGoodsAir, "ButtonRemoveDangerousGoodsAir");
			this.ButtonRemoveDangerousGoodsAir.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.X_Mark_18x18;
			this.ButtonRemoveDangerousGoodsAir.Name = "ButtonRemoveDangerousGoodsAir";
			this.ButtonRemoveDangerousGoodsAir.UseVisualStyleBackColor = true;
			this.ButtonRemoveDangerousGoodsAir.Click += new System.EventHandler(this.ButtonRemoveDangerousGoodsAir_Click);
			// 
			// FormArticleItem
			// 
			this.AcceptButton = this.buttonOk;
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.CancelButton = this.buttonCancel;
			this.Controls.Add(this.tableLayoutPanelMain);
			this.Name = "FormArticleItem";
			this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormArticleItem_FormClosing);
			this.tableLayoutPanelMain.ResumeLayout(false);
			this.panelOkCancel.ResumeLayout(false);
			this.tabControlMain.ResumeLayout(false);
			this.tabPageIdentification.ResumeLayout(false);
			this.tableLayoutPanelGeneral.ResumeLayout(false);
			this.tableLayoutPanelGeneral.PerformLayout();
			this.tabPageClassification.ResumeLayout(false);
			this.tableLayoutPanelClassification.ResumeLayout(false);
			this.tableLayoutPanelClassification.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.pictureBoxGhsPictogram4)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.pictureBoxGhsPictogram2)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.pictureBoxGhsPictogram1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.dataGridViewPrecautionaryPhraseList)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.dataGridViewHazardPhraseList)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.pictureBoxGhsPictogram0)).EndInit();
			this.tabPageComposition.ResumeLayout(false);
			this.tableLayoutPanel2.ResumeLayout(false);
			this.tableLayoutPanel2.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.dataGridViewHazardSubstanceList)).EndInit();
			this.tabPagePhysicalAndChemicalProperties.ResumeLayout(false);
			this.tableLayoutPanel1.ResumeLayout(false);
			this.tableLayoutPanel1.PerformLayout();
			this.tabPageTransport.ResumeLayout(false);
			this.tableLayoutPanelTransport.ResumeLayout(false);
			this.tableLayoutPanelTransport.PerformLayout();
			this.tabPagePackaging.ResumeLayout(false);
			this.tableLayoutPanelPackaging.ResumeLayout(false);
			this.tableLayoutPanelPackaging.PerformLayout();
			this.ResumeLayout(false);
		}

		#endregion

		private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
		private System.Windows.Forms.Panel panelOkCancel;
		private System.Windows.Forms.Button buttonOk;
		private System.Windows.Forms.Button buttonCancel;
		private System.Windows.Forms.TabControl tabControlMain;
		private System.Windows.Forms.TabPage tabPageIdentification;
		private System.Windows.Forms.TableLayoutPanel tableLayoutPanelGeneral;
		private System.Windows.Forms.Button buttonEditDescription2;
		private System.Windows.Forms.Button buttonEditDescription1;
		private System.Windows.Forms.Button buttonEditName;
		private System.Windows.Forms.Label labelDescription2;
		private System.Windows.Forms.Label labelArticleNumber;
		private System.Windows.Forms.Label labelDescription1;
		private System.Windows.Forms.Label labelName;
		private System.Windows.Forms.TabPage tabPageClassification;
		private System.Windows.Forms.TableLayoutPanel tableLayoutPanelClassification;
		private System.Windows.Forms.Label labelPictogramList;
		private System.Windows.Forms.Label labelSignalWord;
		private System.Windows.Forms.TabPage tabPageTransport;
		private System.Windows.Forms.PictureBox pictureBoxGhsPictogram0;
		private System.Windows.Forms.Label labelHazardPhraseList;
		private System.Windows.Forms.ComboBox comboBoxSignalWord;
		private System.Windows.Forms.Label labelPrecautionaryPhrases;
		private System.Windows.Forms.TabPage tabPagePhysicalAndChemicalProperties;
		private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
		private System.Windows.Forms.Label labelRelativeDensityUnit;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIORelativeDensity;
		private System.Windows.Forms.Label labelRelativeDensity;
		private System.Windows.Forms.ComboBox comboBoxAggregationState;
		private System.Windows.Forms.Label labelAggregationState;
		private System.Windows.Forms.Label labelTitleIdentification;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIODescription2;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOArticleNumber;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIODescription1;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOName;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Label labelTitleClassificationAndLabeling;
		private System.Windows.Forms.Label labelFlashpoint;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOFlashpoint;
		private System.Windows.Forms.Label labelFlashpointUnit;
		private System.Windows.Forms.TabPage tabPageComposition;
		private System.Windows.Forms.TableLayoutPanel tableLayoutPanel2;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.Label labelHazardSubstanceList;
		private System.Windows.Forms.DataGridView dataGridViewHazardSubstanceList;
		private System.Windows.Forms.Button buttonAddHazardSubstanceItem;
		private System.Windows.Forms.Button buttonEditHazardSubstanceItem;
		private System.Windows.Forms.Button buttonRemoveHazardSubstanceItem;
		private System.Windows.Forms.DataGridView dataGridViewPrecautionaryPhraseList;
		private System.Windows.Forms.Button buttonRemoveHazardPhrase;
		private System.Windows.Forms.Button buttonEditHazardPhrase;
		private System.Windows.Forms.Button buttonAddHazardPhrase;
		private System.Windows.Forms.DataGridView dataGridViewHazardPhraseList;
		private System.Windows.Forms.Button buttonRemovePrecautionaryPhrase;
		private System.Windows.Forms.Button buttonEditPrecautionaryPhrase;
		private System.Windows.Forms.Button buttonAddPrecautionaryPhrase;
		private System.Windows.Forms.DataGridViewTextBoxColumn PrecautionaryPhraseID;
		private System.Windows.Forms.DataGridViewTextBoxColumn PrecautionaryPhraseNumber;
		private System.Windows.Forms.DataGridViewTextBoxColumn PrecautionaryPhraseText;
		private System.Windows.Forms.DataGridViewTextBoxColumn ID;
		private System.Windows.Forms.DataGridViewTextBoxColumn HazardPhraseNumber;
		private System.Windows.Forms.DataGridViewTextBoxColumn HazardPhraseText;
		private System.Windows.Forms.ComboBox comboBoxGhsPictogram0;
		private System.Windows.Forms.PictureBox pictureBoxGhsPictogram1;
		private System.Windows.Forms.ComboBox comboBoxGhsPictogram1;
		private System.Windows.Forms.PictureBox pictureBoxGhsPictogram2;
		private System.Windows.Forms.ComboBox comboBoxGhsPictogram2;
		private System.Windows.Forms.PictureBox pictureBox1;
		private System.Windows.Forms.ComboBox comboBoxGhsPictogram3;
		private System.Windows.Forms.PictureBox pictureBoxGhsPictogram4;
		private System.Windows.Forms.ComboBox comboBoxGhsPictogram4;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOpHValue;
		private System.Windows.Forms.Label labelpHValue;
		private System.Windows.Forms.TabPage tabPagePackaging;
		private System.Windows.Forms.TableLayoutPanel tableLayoutPanelPackaging;
		private System.Windows.Forms.Button buttonAlternativePackagingType;
		private System.Windows.Forms.ComboBox comboBoxPackagingUnCode;
		private System.Windows.Forms.Label labelPackagingUnCode;
		private System.Windows.Forms.Label labelPackagingType;
		private System.Windows.Forms.ComboBox comboBoxPackagingType;
		private System.Windows.Forms.Label labelPackagingKind;
		private System.Windows.Forms.Label labelTitleClosure;
		private System.Windows.Forms.TableLayoutPanel tableLayoutPanelTransport;
		private System.Windows.Forms.CheckBox checkBoxWaist;
		private System.Windows.Forms.Label labelTitleTransport;
		private System.Windows.Forms.CheckBox checkBoxUsePassengerAndCargoAircraftRule;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIODangerousGoodRoad;
		private System.Windows.Forms.Button buttonEditTechnicalName;
		private System.Windows.Forms.CheckBox checkBoxIsEnvironmentallyHazardous;
		private System.Windows.Forms.Label labelAdditionalProperties;
		private System.Windows.Forms.Button buttonChangeDangerousGoodAir;
		private System.Windows.Forms.Button buttonChangeDangerousGoodSea;
		private System.Windows.Forms.Button buttonChangeDangerousGoodRail;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIODangerousGoodAir;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIODangerousGoodSea;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIODangerousGoodRail;
		private System.Windows.Forms.Label labelDangerousGoodAir;
		private System.Windows.Forms.Label labelDangerousGoodSea;
		private System.Windows.Forms.Label labelDangerousGoodRail;
		private System.Windows.Forms.Label labelUseOfRules;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOTechnicalName;
		private System.Windows.Forms.Label labelTechnicalName;
		private System.Windows.Forms.CheckBox checkBoxUseLimitedQuantitesRule;
		private System.Windows.Forms.Button buttonChangeDangerousGoodRoad;
		private System.Windows.Forms.Label labelDangerousGoodRoad;
		private System.Windows.Forms.CheckBox checkBoxUseExceptedQuantitiesRule;
		private System.Windows.Forms.Label labelNetExplosiveMass;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIONetExplosiveMassValue;
		private System.Windows.Forms.ComboBox comboBoxNetExplosiveMassUnit;
		private System.Windows.Forms.ComboBox comboBoxGrossWeightUnit;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOGrossWeightValue;
		private System.Windows.Forms.Label labelGrossWeight;
		private System.Windows.Forms.ComboBox comboBoxNetWeightUnit;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIONetWeightValue;
		private System.Windows.Forms.Label labelTitleQuantitites;
		private System.Windows.Forms.ComboBox comboBoxNetVolumeUnit;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIONetVolumeValue;
		private System.Windows.Forms.Label labelNetWeightAndVolume;
		private System.Windows.Forms.Button buttonCalculateNetByDensity;
		private System.Windows.Forms.CheckBox checkBoxUseAlternativeProperShippingName;
		private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOAlternativeProperShippingName;
		private System.Windows.Forms.CheckBox checkBoxLithiumBatteryShipmentModeIB;
		private System.Windows.Forms.ComboBox comboBoxSegregationGroup;
		private System.Windows.Forms.Label labelSegregationGroup;
		private System.Windows.Forms.Button buttonEditAlternativeProperShippingName;
		private System.Windows.Forms.CheckBox checkBoxApprovedClosure;
		private System.Windows.Forms.CheckBox checkBoxClosureIsEmpty;
		private System.Windows.Forms.Button ButtonRemoveDangerousGoodsRoad;
		private System.Windows.Forms.Button ButtonRemoveDangerousGoodsAir;
		private System.Windows.Forms.Button ButtonRemoveDangerousGoodsSea;
		private System.Windows.Forms.Button ButtonRemoveDangerousGoodsRail;
	}
}
