using System;
using System.Windows.Forms;
namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    partial class FormSimpleArticleItem
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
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
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormSimpleArticleItem));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonOk = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.labelUnNumberAndIdentification = new System.Windows.Forms.Label();
            this.buttonSelectDangerousGood = new System.Windows.Forms.Button();
            this.textIOIdentification = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOUnNumber = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelTitleDangerousGood = new System.Windows.Forms.Label();
            this.textIOPackageCode = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.buttonSelectPackageType = new System.Windows.Forms.Button();
            this.labelNetExplosiveMassHint = new System.Windows.Forms.Label();
            this.labelGrossWeightHint = new System.Windows.Forms.Label();
            this.labelNetQuantityHint = new System.Windows.Forms.Label();
            this.linkLabelPackageCountAndType = new System.Windows.Forms.LinkLabel();
            this.comboBoxGrossWeightUnit = new System.Windows.Forms.ComboBox();
            this.textIOGrossWeightValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelGrossWeightPerPackage = new System.Windows.Forms.Label();
            this.comboBoxNetQuantityUnit = new System.Windows.Forms.ComboBox();
            this.comboBoxNetExplosiveMassUnit = new System.Windows.Forms.ComboBox();
            this.textIONetExplosiveMassValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIONetQuantityValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelNetQuantityPerPackage = new System.Windows.Forms.Label();
            this.numericUpDownCountOfPackaging = new System.Windows.Forms.NumericUpDown();
            this.labelTitleDetailsInnerPackaging = new System.Windows.Forms.Label();
            this.linkLabelNetExplosiveMassPerPackage = new System.Windows.Forms.LinkLabel();
            this.textIOPackageType = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.tableLayoutPanelMain.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.panelFields.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownCountOfPackaging)).BeginInit();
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
            this.tableLayoutPanelFields.Controls.Add(this.labelUnNumberAndIdentification, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.buttonSelectDangerousGood, 9, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIOIdentification, 2, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIOUnNumber, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleDangerousGood, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.textIOPackageCode, 2, 3);
            this.tableLayoutPanelFields.Controls.Add(this.buttonSelectPackageType, 9, 3);
            this.tableLayoutPanelFields.Controls.Add(this.labelNetExplosiveMassHint, 3, 6);
            this.tableLayoutPanelFields.Controls.Add(this.labelGrossWeightHint, 3, 5);
            this.tableLayoutPanelFields.Controls.Add(this.labelNetQuantityHint, 3, 4);
            this.tableLayoutPanelFields.Controls.Add(this.linkLabelPackageCountAndType, 0, 3);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxGrossWeightUnit, 2, 5);
            this.tableLayoutPanelFields.Controls.Add(this.textIOGrossWeightValue, 1, 5);
            this.tableLayoutPanelFields.Controls.Add(this.labelGrossWeightPerPackage, 0, 5);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxNetQuantityUnit, 2, 4);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxNetExplosiveMassUnit, 2, 6);
            this.tableLayoutPanelFields.Controls.Add(this.textIONetExplosiveMassValue, 1, 6);
            this.tableLayoutPanelFields.Controls.Add(this.textIONetQuantityValue, 1, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelNetQuantityPerPackage, 0, 4);
            this.tableLayoutPanelFields.Controls.Add(this.numericUpDownCountOfPackaging, 1, 3);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleDetailsInnerPackaging, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.linkLabelNetExplosiveMassPerPackage, 0, 6);
            this.tableLayoutPanelFields.Controls.Add(this.textIOPackageType, 3, 3);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // labelUnNumberAndIdentification
            // 
            resources.ApplyResources(this.labelUnNumberAndIdentification, "labelUnNumberAndIdentification");
            this.labelUnNumberAndIdentification.Name = "labelUnNumberAndIdentification";
            // 
            // buttonSelectDangerousGood
            // 
            resources.ApplyResources(this.buttonSelectDangerousGood, "buttonSelectDangerousGood");
            this.buttonSelectDangerousGood.Name = "buttonSelectDangerousGood";
            this.buttonSelectDangerousGood.UseVisualStyleBackColor = true;
            this.buttonSelectDangerousGood.Click += new System.EventHandler(this.buttonSelectDangerousGood_Click);
            // 
            // textIOIdentification
            // 
            this.textIOIdentification.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOIdentification.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOIdentification, 7);
            resources.ApplyResources(this.textIOIdentification, "textIOIdentification");
            this.textIOIdentification.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOIdentification.HelpText = "";
            this.textIOIdentification.InvalidInput = false;
            this.textIOIdentification.IsMandatoryField = true;
            this.textIOIdentification.MaxLength = 32767;
            this.textIOIdentification.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOIdentification.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOIdentification.Multiline = false;
            this.textIOIdentification.Name = "textIOIdentification";
            this.textIOIdentification.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOIdentification.PasswordChar = '\0';
            this.textIOIdentification.ReadOnly = true;
            this.textIOIdentification.TabStop = false;
            this.textIOIdentification.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOIdentification.Value = "";
            // 
            // textIOUnNumber
            // 
            this.textIOUnNumber.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOUnNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOUnNumber, "textIOUnNumber");
            this.textIOUnNumber.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOUnNumber.HelpText = "";
            this.textIOUnNumber.InvalidInput = false;
            this.textIOUnNumber.IsMandatoryField = true;
            this.textIOUnNumber.MaxLength = 4;
            this.textIOUnNumber.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOUnNumber.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOUnNumber.Multiline = false;
            this.textIOUnNumber.Name = "textIOUnNumber";
            this.textIOUnNumber.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOUnNumber.PasswordChar = '\0';
            this.textIOUnNumber.ReadOnly = false;
            this.textIOUnNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOUnNumber.Value = "";
            // 
            // labelTitleDangerousGood
            // 
            resources.ApplyResources(this.labelTitleDangerousGood, "labelTitleDangerousGood");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleDangerousGood, 9);
            this.labelTitleDangerousGood.Name = "labelTitleDangerousGood";
            // 
            // textIOPackageCode
            // 
            this.textIOPackageCode.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOPackageCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            resources.ApplyResources(this.textIOPackageCode, "textIOPackageCode");
            this.textIOPackageCode.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOPackageCode.HelpText = "";
            this.textIOPackageCode.InvalidInput = false;
            this.textIOPackageCode.IsMandatoryField = false;
            this.textIOPackageCode.MaxLength = 5;
            this.textIOPackageCode.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOPackageCode.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOPackageCode.Multiline = false;
            this.textIOPackageCode.Name = "textIOPackageCode";
            this.textIOPackageCode.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOPackageCode.PasswordChar = '\0';
            this.textIOPackageCode.ReadOnly = false;
            this.textIOPackageCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOPackageCode.Value = "";
            this.textIOPackageCode.Leave += new System.EventHandler(this.textIOPackageCode_Leave);
            // 
            // buttonSelectPackageType
            // 
            resources.ApplyResources(this.buttonSelectPackageType, "buttonSelectPackageType");
            this.buttonSelectPackageType.Name = "buttonSelectPackageType";
            this.buttonSelectPackageType.UseVisualStyleBackColor = true;
            this.buttonSelectPackageType.Click += new System.EventHandler(this.buttonSelectPackageType_Click);
            // 
            // labelNetExplosiveMassHint
            // 
            resources.ApplyResources(this.labelNetExplosiveMassHint, "labelNetExplosiveMassHint");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelNetExplosiveMassHint, 6);
            this.labelNetExplosiveMassHint.Name = "labelNetExplosiveMassHint";
            // 
            // labelGrossWeightHint
            // 
            resources.ApplyResources(this.labelGrossWeightHint, "labelGrossWeightHint");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelGrossWeightHint, 6);
            this.labelGrossWeightHint.Name = "labelGrossWeightHint";
            // 
            // labelNetQuantityHint
            // 
            resources.ApplyResources(this.labelNetQuantityHint, "labelNetQuantityHint");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelNetQuantityHint, 6);
            this.labelNetQuantityHint.Name = "labelNetQuantityHint";
            // 
            // linkLabelPackageCountAndType
            // 
            resources.ApplyResources(this.linkLabelPackageCountAndType, "linkLabelPackageCountAndType");
            this.linkLabelPackageCountAndType.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
            this.linkLabelPackageCountAndType.Name = "linkLabelPackageCountAndType";
            this.linkLabelPackageCountAndType.TabStop = true;
            this.linkLabelPackageCountAndType.UseCompatibleTextRendering = true;
            this.linkLabelPackageCountAndType.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel_LinkClicked);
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
            this.textIOGrossWeightValue.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOGrossWeightValue.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOGrossWeightValue.Multiline = false;
            this.textIOGrossWeightValue.Name = "textIOGrossWeightValue";
            this.textIOGrossWeightValue.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOGrossWeightValue.PasswordChar = '\0';
            this.textIOGrossWeightValue.ReadOnly = false;
            this.textIOGrossWeightValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textIOGrossWeightValue.Value = "0";
            // 
            // labelGrossWeightPerPackage
            // 
            resources.ApplyResources(this.labelGrossWeightPerPackage, "labelGrossWeightPerPackage");
            this.labelGrossWeightPerPackage.Name = "labelGrossWeightPerPackage";
            // 
            // comboBoxNetQuantityUnit
            // 
            resources.ApplyResources(this.comboBoxNetQuantityUnit, "comboBoxNetQuantityUnit");
            this.comboBoxNetQuantityUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxNetQuantityUnit.FormattingEnabled = true;
            this.comboBoxNetQuantityUnit.Name = "comboBoxNetQuantityUnit";
            // 
            // comboBoxNetExplosiveMassUnit
            // 
            resources.ApplyResources(this.comboBoxNetExplosiveMassUnit, "comboBoxNetExplosiveMassUnit");
            this.comboBoxNetExplosiveMassUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxNetExplosiveMassUnit.FormattingEnabled = true;
            this.comboBoxNetExplosiveMassUnit.Name = "comboBoxNetExplosiveMassUnit";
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
            this.textIONetExplosiveMassValue.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIONetExplosiveMassValue.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIONetExplosiveMassValue.Multiline = false;
            this.textIONetExplosiveMassValue.Name = "textIONetExplosiveMassValue";
            this.textIONetExplosiveMassValue.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIONetExplosiveMassValue.PasswordChar = '\0';
            this.textIONetExplosiveMassValue.ReadOnly = false;
            this.textIONetExplosiveMassValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textIONetExplosiveMassValue.Value = "0";
            // 
            // textIONetQuantityValue
            // 
            this.textIONetQuantityValue.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIONetQuantityValue.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIONetQuantityValue, "textIONetQuantityValue");
            this.textIONetQuantityValue.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIONetQuantityValue.HelpText = "";
            this.textIONetQuantityValue.InvalidInput = true;
            this.textIONetQuantityValue.IsMandatoryField = true;
            this.textIONetQuantityValue.MaxLength = 32767;
            this.textIONetQuantityValue.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIONetQuantityValue.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIONetQuantityValue.Multiline = false;
            this.textIONetQuantityValue.Name = "textIONetQuantityValue";
            this.textIONetQuantityValue.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIONetQuantityValue.PasswordChar = '\0';
            this.textIONetQuantityValue.ReadOnly = false;
            this.textIONetQuantityValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textIONetQuantityValue.Value = "0";
            // 
            // labelNetQuantityPerPackage
            // 
            resources.ApplyResources(this.labelNetQuantityPerPackage, "labelNetQuantityPerPackage");
            this.labelNetQuantityPerPackage.Name = "labelNetQuantityPerPackage";
            // 
            // numericUpDownCountOfPackaging
            // 
            resources.ApplyResources(this.numericUpDownCountOfPackaging, "numericUpDownCountOfPackaging");
            this.numericUpDownCountOfPackaging.Maximum = new decimal(new int[] {
            9999,
            0,
            0,
            0});
            this.numericUpDownCountOfPackaging.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.numericUpDownCountOfPackaging.Name = "numericUpDownCountOfPackaging";
            this.numericUpDownCountOfPackaging.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // labelTitleDetailsInnerPackaging
            // 
            resources.ApplyResources(this.labelTitleDetailsInnerPackaging, "labelTitleDetailsInnerPackaging");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleDetailsInnerPackaging, 9);
            this.labelTitleDetailsInnerPackaging.Name = "labelTitleDetailsInnerPackaging";
            // 
            // linkLabelNetExplosiveMassPerPackage
            // 
            resources.ApplyResources(this.linkLabelNetExplosiveMassPerPackage, "linkLabelNetExplosiveMassPerPackage");
            this.linkLabelNetExplosiveMassPerPackage.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
            this.linkLabelNetExplosiveMassPerPackage.Name = "linkLabelNetExplosiveMassPerPackage";
            this.linkLabelNetExplosiveMassPerPackage.TabStop = true;
            this.linkLabelNetExplosiveMassPerPackage.UseCompatibleTextRendering = true;
            this.linkLabelNetExplosiveMassPerPackage.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel_LinkClicked);
            // 
            // textIOPackageType
            // 
            this.textIOPackageType.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOPackageType.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOPackageType, 6);
            resources.ApplyResources(this.textIOPackageType, "textIOPackageType");
            this.textIOPackageType.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOPackageType.HelpText = "";
            this.textIOPackageType.InvalidInput = false;
            this.textIOPackageType.IsMandatoryField = false;
            this.textIOPackageType.MaxLength = 32767;
            this.textIOPackageType.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
            this.textIOPackageType.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
            this.textIOPackageType.Multiline = false;
            this.textIOPackageType.Name = "textIOPackageType";
            this.textIOPackageType.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
            this.textIOPackageType.PasswordChar = '\0';
            this.textIOPackageType.ReadOnly = false;
            this.textIOPackageType.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOPackageType.Value = "";
            this.textIOPackageType.ValueChanged += new System.EventHandler(this.textIOPackageType_ValueChanged);
            // 
            // FormSimpleArticleItem
            // 
            this.AcceptButton = this.buttonOk;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Name = "FormSimpleArticleItem";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormArticleItem_FormClosing);
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panelOkCancel.PerformLayout();
            this.panelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownCountOfPackaging)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonOk;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.Panel panelFields;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private System.Windows.Forms.Label labelTitleDetailsInnerPackaging;
        private System.Windows.Forms.NumericUpDown numericUpDownCountOfPackaging;
        private System.Windows.Forms.Label labelNetQuantityPerPackage;
        private Controls.textIO textIONetQuantityValue;
        private Controls.textIO textIONetExplosiveMassValue;
        private System.Windows.Forms.ComboBox comboBoxNetExplosiveMassUnit;
        private System.Windows.Forms.ComboBox comboBoxNetQuantityUnit;
        private System.Windows.Forms.Label labelGrossWeightPerPackage;
        private System.Windows.Forms.ComboBox comboBoxGrossWeightUnit;
        private Controls.textIO textIOGrossWeightValue;
        private System.Windows.Forms.LinkLabel linkLabelNetExplosiveMassPerPackage;
        private System.Windows.Forms.LinkLabel linkLabelPackageCountAndType;
        private System.Windows.Forms.Label labelNetExplosiveMassHint;
        private System.Windows.Forms.Label labelGrossWeightHint;
        private System.Windows.Forms.Label labelNetQuantityHint;
        private System.Windows.Forms.Button buttonSelectPackageType;
        private Controls.textIO textIOPackageType;
        private Controls.textIO textIOPackageCode;
        private Controls.textIO textIOIdentification;
        private Controls.textIO textIOUnNumber;
        private System.Windows.Forms.Label labelTitleDangerousGood;
        private System.Windows.Forms.Button buttonSelectDangerousGood;
        private System.Windows.Forms.Label labelUnNumberAndIdentification;
    }
}
