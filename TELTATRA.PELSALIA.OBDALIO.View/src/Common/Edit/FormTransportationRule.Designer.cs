namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    partial class FormTransportationRule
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
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormTransportationRule));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonOk = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.checkBoxTransportModeAir = new System.Windows.Forms.CheckBox();
            this.labelTransportModeAir = new System.Windows.Forms.Label();
            this.checkBoxTransportModeSea = new System.Windows.Forms.CheckBox();
            this.labelTransportModeSea = new System.Windows.Forms.Label();
            this.checkBoxTransportModeRail = new System.Windows.Forms.CheckBox();
            this.labelTransportModeRail = new System.Windows.Forms.Label();
            this.checkBoxTransportModeRoad = new System.Windows.Forms.CheckBox();
            this.labelTransportModeRoad = new System.Windows.Forms.Label();
            this.labelTitleTransportModes = new System.Windows.Forms.Label();
            this.textIORuleName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.checkBoxUsePassengerAndCargoAircraftRule = new System.Windows.Forms.CheckBox();
            this.checkBoxUseExcemptionQuantity = new System.Windows.Forms.CheckBox();
            this.checkBoxIsLithiumBatteryShipmentModeIB = new System.Windows.Forms.CheckBox();
            this.checkBoxUseLimitedQuantitiesRule = new System.Windows.Forms.CheckBox();
            this.checkBoxUseExceptedQuantitiesRule = new System.Windows.Forms.CheckBox();
            this.labelRuleName = new System.Windows.Forms.Label();
            this.labelTitleSqlConnection = new System.Windows.Forms.Label();
            this.labelExcemptionQuantity = new System.Windows.Forms.Label();
            this.labelLithiumBatteryShipmentModeIB = new System.Windows.Forms.Label();
            this.labelUseExceptedQuantitiesRule = new System.Windows.Forms.Label();
            this.labelUsePassengerAndCargoAircraftRule = new System.Windows.Forms.Label();
            this.labelUseLimitedQuantitiesRule = new System.Windows.Forms.Label();
            this.errorProviderFormTransportationRule = new System.Windows.Forms.ErrorProvider(this.components);
            this.tableLayoutPanelMain.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.panelFields.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProviderFormTransportationRule)).BeginInit();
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
            this.buttonOk.Click += new System.EventHandler(this.buttonOk_Click);
            // 
            // buttonCancel
            // 
            resources.ApplyResources(this.buttonCancel, "buttonCancel");
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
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
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxTransportModeAir, 1, 5);
            this.tableLayoutPanelFields.Controls.Add(this.labelTransportModeAir, 0, 5);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxTransportModeSea, 1, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelTransportModeSea, 0, 4);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxTransportModeRail, 1, 3);
            this.tableLayoutPanelFields.Controls.Add(this.labelTransportModeRail, 0, 3);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxTransportModeRoad, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelTransportModeRoad, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleTransportModes, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIORuleName, 1, 0);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxUsePassengerAndCargoAircraftRule, 1, 11);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxUseExcemptionQuantity, 1, 10);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsLithiumBatteryShipmentModeIB, 1, 9);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxUseLimitedQuantitiesRule, 1, 8);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxUseExceptedQuantitiesRule, 1, 7);
            this.tableLayoutPanelFields.Controls.Add(this.labelRuleName, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleSqlConnection, 0, 6);
            this.tableLayoutPanelFields.Controls.Add(this.labelExcemptionQuantity, 0, 10);
            this.tableLayoutPanelFields.Controls.Add(this.labelLithiumBatteryShipmentModeIB, 0, 9);
            this.tableLayoutPanelFields.Controls.Add(this.labelUseExceptedQuantitiesRule, 0, 7);
            this.tableLayoutPanelFields.Controls.Add(this.labelUsePassengerAndCargoAircraftRule, 0, 11);
            this.tableLayoutPanelFields.Controls.Add(this.labelUseLimitedQuantitiesRule, 0, 8);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // checkBoxTransportModeAir
            // 
            resources.ApplyResources(this.checkBoxTransportModeAir, "checkBoxTransportModeAir");
            this.checkBoxTransportModeAir.Name = "checkBoxTransportModeAir";
            this.checkBoxTransportModeAir.UseVisualStyleBackColor = true;
            // 
            // labelTransportModeAir
            // 
            resources.ApplyResources(this.labelTransportModeAir, "labelTransportModeAir");
            this.labelTransportModeAir.Name = "labelTransportModeAir";
            // 
            // checkBoxTransportModeSea
            // 
            resources.ApplyResources(this.checkBoxTransportModeSea, "checkBoxTransportModeSea");
            this.checkBoxTransportModeSea.Name = "checkBoxTransportModeSea";
            this.checkBoxTransportModeSea.UseVisualStyleBackColor = true;
            // 
            // labelTransportModeSea
            // 
            resources.ApplyResources(this.labelTransportModeSea, "labelTransportModeSea");
            this.labelTransportModeSea.Name = "labelTransportModeSea";
            // 
            // checkBoxTransportModeRail
            // 
            resources.ApplyResources(this.checkBoxTransportModeRail, "checkBoxTransportModeRail");
            this.checkBoxTransportModeRail.Name = "checkBoxTransportModeRail";
            this.checkBoxTransportModeRail.UseVisualStyleBackColor = true;
            // 
            // labelTransportModeRail
            // 
            resources.ApplyResources(this.labelTransportModeRail, "labelTransportModeRail");
            this.labelTransportModeRail.Name = "labelTransportModeRail";
            // 
            // checkBoxTransportModeRoad
            // 
            resources.ApplyResources(this.checkBoxTransportModeRoad, "checkBoxTransportModeRoad");
            this.checkBoxTransportModeRoad.Name = "checkBoxTransportModeRoad";
            this.checkBoxTransportModeRoad.UseVisualStyleBackColor = true;
            this.checkBoxTransportModeRoad.Validating += new System.ComponentModel.CancelEventHandler(this.checkBoxTransportModeRoad_Validating);
            // 
            // labelTransportModeRoad
            // 
            resources.ApplyResources(this.labelTransportModeRoad, "labelTransportModeRoad");
            this.labelTransportModeRoad.Name = "labelTransportModeRoad";
            // 
            // labelTitleTransportModes
            // 
            resources.ApplyResources(this.labelTitleTransportModes, "labelTitleTransportModes");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleTransportModes, 4);
            this.labelTitleTransportModes.Name = "labelTitleTransportModes";
            // 
            // textIORuleName
            // 
            this.textIORuleName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIORuleName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIORuleName, 3);
            resources.ApplyResources(this.textIORuleName, "textIORuleName");
            this.textIORuleName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIORuleName.HelpText = "";
            this.textIORuleName.InvalidInput = false;
            this.textIORuleName.IsMandatoryField = true;
            this.textIORuleName.MaxLength = 32767;
            this.textIORuleName.MaxValue = decimal.MaxValue;
            this.textIORuleName.MinValue = decimal.MinValue;
            this.textIORuleName.Multiline = false;
            this.textIORuleName.Name = "textIORuleName";
            this.textIORuleName.Number = 0m;
            this.textIORuleName.PasswordChar = '\0';
            this.textIORuleName.ReadOnly = false;
            this.textIORuleName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIORuleName.Value = "";
            // 
            // checkBoxUsePassengerAndCargoAircraftRule
            // 
            resources.ApplyResources(this.checkBoxUsePassengerAndCargoAircraftRule, "checkBoxUsePassengerAndCargoAircraftRule");
            this.checkBoxUsePassengerAndCargoAircraftRule.Name = "checkBoxUsePassengerAndCargoAircraftRule";
            this.checkBoxUsePassengerAndCargoAircraftRule.UseVisualStyleBackColor = true;
            // 
            // checkBoxUseExcemptionQuantity
            // 
            resources.ApplyResources(this.checkBoxUseExcemptionQuantity, "checkBoxUseExcemptionQuantity");
            this.checkBoxUseExcemptionQuantity.Name = "checkBoxUseExcemptionQuantity";
            this.checkBoxUseExcemptionQuantity.UseVisualStyleBackColor = true;
            // 
            // checkBoxIsLithiumBatteryShipmentModeIB
            // 
            resources.ApplyResources(this.checkBoxIsLithiumBatteryShipmentModeIB, "checkBoxIsLithiumBatteryShipmentModeIB");
            this.checkBoxIsLithiumBatteryShipmentModeIB.Name = "checkBoxIsLithiumBatteryShipmentModeIB";
            this.checkBoxIsLithiumBatteryShipmentModeIB.UseVisualStyleBackColor = true;
            // 
            // checkBoxUseLimitedQuantitiesRule
            // 
            resources.ApplyResources(this.checkBoxUseLimitedQuantitiesRule, "checkBoxUseLimitedQuantitiesRule");
            this.checkBoxUseLimitedQuantitiesRule.Name = "checkBoxUseLimitedQuantitiesRule";
            this.checkBoxUseLimitedQuantitiesRule.UseVisualStyleBackColor = true;
            // 
            // checkBoxUseExceptedQuantitiesRule
            // 
            resources.ApplyResources(this.checkBoxUseExceptedQuantitiesRule, "checkBoxUseExceptedQuantitiesRule");
            this.checkBoxUseExceptedQuantitiesRule.Name = "checkBoxUseExceptedQuantitiesRule";
            this.checkBoxUseExceptedQuantitiesRule.UseVisualStyleBackColor = true;
            // 
            // labelRuleName
            // 
            resources.ApplyResources(this.labelRuleName, "labelRuleName");
            this.labelRuleName.Name = "labelRuleName";
            // 
            // labelTitleSqlConnection
            // 
            resources.ApplyResources(this.labelTitleSqlConnection, "labelTitleSqlConnection");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleSqlConnection, 4);
            this.labelTitleSqlConnection.Name = "labelTitleSqlConnection";
            // 
            // labelExcemptionQuantity
            // 
            resources.ApplyResources(this.labelExcemptionQuantity, "labelExcemptionQuantity");
            this.labelExcemptionQuantity.Name = "labelExcemptionQuantity";
            // 
            // labelLithiumBatteryShipmentModeIB
            // 
            resources.ApplyResources(this.labelLithiumBatteryShipmentModeIB, "labelLithiumBatteryShipmentModeIB");
            this.labelLithiumBatteryShipmentModeIB.Name = "labelLithiumBatteryShipmentModeIB";
            // 
            // labelUseExceptedQuantitiesRule
            // 
            resources.ApplyResources(this.labelUseExceptedQuantitiesRule, "labelUseExceptedQuantitiesRule");
            this.labelUseExceptedQuantitiesRule.Name = "labelUseExceptedQuantitiesRule";
            // 
            // labelUsePassengerAndCargoAircraftRule
            // 
            resources.ApplyResources(this.labelUsePassengerAndCargoAircraftRule, "labelUsePassengerAndCargoAircraftRule");
            this.labelUsePassengerAndCargoAircraftRule.Name = "labelUsePassengerAndCargoAircraftRule";
            // 
            // labelUseLimitedQuantitiesRule
            // 
            resources.ApplyResources(this.labelUseLimitedQuantitiesRule, "labelUseLimitedQuantitiesRule");
            this.labelUseLimitedQuantitiesRule.Name = "labelUseLimitedQuantitiesRule";
            // 
            // errorProviderFormTransportationRule
            // 
            this.errorProviderFormTransportationRule.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink;
            this.errorProviderFormTransportationRule.ContainerControl = this;
            // 
            // FormTransportationRule
            // 
            this.AcceptButton = this.buttonOk;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Name = "FormTransportationRule";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormTransportationRule_FormClosing);
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panelOkCancel.PerformLayout();
            this.panelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProviderFormTransportationRule)).EndInit();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonOk;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.Panel panelFields;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private System.Windows.Forms.Label labelUseLimitedQuantitiesRule;
        private System.Windows.Forms.Label labelUsePassengerAndCargoAircraftRule;
        private System.Windows.Forms.Label labelUseExceptedQuantitiesRule;
        private System.Windows.Forms.Label labelLithiumBatteryShipmentModeIB;
        private System.Windows.Forms.Label labelExcemptionQuantity;
        private System.Windows.Forms.Label labelTitleSqlConnection;
        private System.Windows.Forms.Label labelRuleName;
        private System.Windows.Forms.CheckBox checkBoxUseExceptedQuantitiesRule;
        private System.Windows.Forms.CheckBox checkBoxUseLimitedQuantitiesRule;
        private System.Windows.Forms.CheckBox checkBoxIsLithiumBatteryShipmentModeIB;
        private System.Windows.Forms.CheckBox checkBoxUseExcemptionQuantity;
        private System.Windows.Forms.CheckBox checkBoxUsePassengerAndCargoAircraftRule;
        private System.Windows.Forms.Label labelTitleTransportModes;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIORuleName;
        private System.Windows.Forms.CheckBox checkBoxTransportModeAir;
        private System.Windows.Forms.Label labelTransportModeAir;
        private System.Windows.Forms.CheckBox checkBoxTransportModeSea;
        private System.Windows.Forms.Label labelTransportModeSea;
        private System.Windows.Forms.CheckBox checkBoxTransportModeRail;
        private System.Windows.Forms.Label labelTransportModeRail;
        private System.Windows.Forms.CheckBox checkBoxTransportModeRoad;
        private System.Windows.Forms.Label labelTransportModeRoad;
        private System.Windows.Forms.ErrorProvider errorProviderFormTransportationRule;
    }
}
