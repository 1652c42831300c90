namespace TELTATRA.PELSALIA.OBDALIO.View.Tools
{
    partial class FormExemptionQuantityCalculator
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormExemptionQuantityCalculator));
            this.tableLayoutPanelContent = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanelHeader = new System.Windows.Forms.TableLayoutPanel();
            this.labelTunnelRestrictionCode = new System.Windows.Forms.Label();
            this.labelTunnelRestriction = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.labelSelection = new System.Windows.Forms.Label();
            this.labelIsHighRisk = new System.Windows.Forms.Label();
            this.labelAmountLimitUnit = new System.Windows.Forms.Label();
            this.labelAmountLimitValue = new System.Windows.Forms.Label();
            this.labelExemptionQuantity = new System.Windows.Forms.Label();
            this.labelAmountLimit = new System.Windows.Forms.Label();
            this.labelAmountUnit = new System.Windows.Forms.Label();
            this.labelAmount = new System.Windows.Forms.Label();
            this.labelUnNumber = new System.Windows.Forms.Label();
            this.comboBoxSelectionCriteria = new System.Windows.Forms.ComboBox();
            this.labelExemptionQuantitySum = new System.Windows.Forms.Label();
            this.textBoxUnNumber = new System.Windows.Forms.TextBox();
            this.textBoxAmountValue = new System.Windows.Forms.TextBox();
            this.pictureBoxStateIcon = new System.Windows.Forms.PictureBox();
            this.checkBoxIsHighRisk = new System.Windows.Forms.CheckBox();
            this.linkLabelOnlineVersion = new System.Windows.Forms.LinkLabel();
            this.tableLayoutPanelContent.SuspendLayout();
            this.tableLayoutPanelHeader.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxStateIcon)).BeginInit();
            this.SuspendLayout();
            // 
            // tableLayoutPanelContent
            // 
            resources.ApplyResources(this.tableLayoutPanelContent, "tableLayoutPanelContent");
            this.tableLayoutPanelContent.Controls.Add(this.tableLayoutPanelHeader, 0, 0);
            this.tableLayoutPanelContent.Name = "tableLayoutPanelContent";
            // 
            // tableLayoutPanelHeader
            // 
            resources.ApplyResources(this.tableLayoutPanelHeader, "tableLayoutPanelHeader");
            this.tableLayoutPanelHeader.Controls.Add(this.labelTunnelRestrictionCode, 1, 5);
            this.tableLayoutPanelHeader.Controls.Add(this.labelTunnelRestriction, 0, 5);
            this.tableLayoutPanelHeader.Controls.Add(this.label1, 0, 7);
            this.tableLayoutPanelHeader.Controls.Add(this.labelSelection, 0, 1);
            this.tableLayoutPanelHeader.Controls.Add(this.labelIsHighRisk, 0, 6);
            this.tableLayoutPanelHeader.Controls.Add(this.labelAmountLimitUnit, 2, 3);
            this.tableLayoutPanelHeader.Controls.Add(this.labelAmountLimitValue, 1, 3);
            this.tableLayoutPanelHeader.Controls.Add(this.labelExemptionQuantity, 0, 4);
            this.tableLayoutPanelHeader.Controls.Add(this.labelAmountLimit, 0, 3);
            this.tableLayoutPanelHeader.Controls.Add(this.labelAmountUnit, 2, 2);
            this.tableLayoutPanelHeader.Controls.Add(this.labelAmount, 0, 2);
            this.tableLayoutPanelHeader.Controls.Add(this.labelUnNumber, 0, 0);
            this.tableLayoutPanelHeader.Controls.Add(this.comboBoxSelectionCriteria, 1, 1);
            this.tableLayoutPanelHeader.Controls.Add(this.labelExemptionQuantitySum, 1, 4);
            this.tableLayoutPanelHeader.Controls.Add(this.textBoxUnNumber, 1, 0);
            this.tableLayoutPanelHeader.Controls.Add(this.textBoxAmountValue, 1, 2);
            this.tableLayoutPanelHeader.Controls.Add(this.pictureBoxStateIcon, 2, 4);
            this.tableLayoutPanelHeader.Controls.Add(this.checkBoxIsHighRisk, 1, 6);
            this.tableLayoutPanelHeader.Controls.Add(this.linkLabelOnlineVersion, 1, 7);
            this.tableLayoutPanelHeader.Name = "tableLayoutPanelHeader";
            // 
            // labelTunnelRestrictionCode
            // 
            resources.ApplyResources(this.labelTunnelRestrictionCode, "labelTunnelRestrictionCode");
            this.labelTunnelRestrictionCode.BackColor = System.Drawing.Color.White;
            this.labelTunnelRestrictionCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelTunnelRestrictionCode.Name = "labelTunnelRestrictionCode";
            // 
            // labelTunnelRestriction
            // 
            resources.ApplyResources(this.labelTunnelRestriction, "labelTunnelRestriction");
            this.labelTunnelRestriction.ForeColor = System.Drawing.SystemColors.ControlText;
            this.labelTunnelRestriction.Name = "labelTunnelRestriction";
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.label1.Name = "label1";
            // 
            // labelSelection
            // 
            resources.ApplyResources(this.labelSelection, "labelSelection");
            this.labelSelection.Name = "labelSelection";
            // 
            // labelIsHighRisk
            // 
            resources.ApplyResources(this.labelIsHighRisk, "labelIsHighRisk");
            this.labelIsHighRisk.ForeColor = System.Drawing.SystemColors.ControlText;
            this.labelIsHighRisk.Name = "labelIsHighRisk";
            // 
            // labelAmountLimitUnit
            // 
            resources.ApplyResources(this.labelAmountLimitUnit, "labelAmountLimitUnit");
            this.labelAmountLimitUnit.Name = "labelAmountLimitUnit";
            // 
            // labelAmountLimitValue
            // 
            resources.ApplyResources(this.labelAmountLimitValue, "labelAmountLimitValue");
            this.labelAmountLimitValue.BackColor = System.Drawing.Color.White;
            this.labelAmountLimitValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelAmountLimitValue.Name = "labelAmountLimitValue";
            // 
            // labelExemptionQuantity
            // 
            resources.ApplyResources(this.labelExemptionQuantity, "labelExemptionQuantity");
            this.labelExemptionQuantity.Name = "labelExemptionQuantity";
            // 
            // labelAmountLimit
            // 
            resources.ApplyResources(this.labelAmountLimit, "labelAmountLimit");
            this.labelAmountLimit.Name = "labelAmountLimit";
            // 
            // labelAmountUnit
            // 
            resources.ApplyResources(this.labelAmountUnit, "labelAmountUnit");
            this.labelAmountUnit.Name = "labelAmountUnit";
            // 
            // labelAmount
            // 
            resources.ApplyResources(this.labelAmount, "labelAmount");
            this.labelAmount.Name = "labelAmount";
            // 
            // labelUnNumber
            // 
            resources.ApplyResources(this.labelUnNumber, "labelUnNumber");
            this.labelUnNumber.Name = "labelUnNumber";
            // 
            // comboBoxSelectionCriteria
            // 
            resources.ApplyResources(this.comboBoxSelectionCriteria, "comboBoxSelectionCriteria");
            this.comboBoxSelectionCriteria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxSelectionCriteria.FormattingEnabled = true;
            this.comboBoxSelectionCriteria.Name = "comboBoxSelectionCriteria";
            this.comboBoxSelectionCriteria.SelectedIndexChanged += new System.EventHandler(this.comboBoxSelectionCriteria_SelectedIndexChanged);
            // 
            // labelExemptionQuantitySum
            // 
            resources.ApplyResources(this.labelExemptionQuantitySum, "labelExemptionQuantitySum");
            this.labelExemptionQuantitySum.BackColor = System.Drawing.Color.White;
            this.labelExemptionQuantitySum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelExemptionQuantitySum.Name = "labelExemptionQuantitySum";
            this.labelExemptionQuantitySum.TextChanged += new System.EventHandler(this.labelExcemptionQuantityValue_TextChanged);
            // 
            // textBoxUnNumber
            // 
            resources.ApplyResources(this.textBoxUnNumber, "textBoxUnNumber");
            this.textBoxUnNumber.Name = "textBoxUnNumber";
            // 
            // textBoxAmountValue
            // 
            resources.ApplyResources(this.textBoxAmountValue, "textBoxAmountValue");
            this.textBoxAmountValue.Name = "textBoxAmountValue";
            // 
            // pictureBoxStateIcon
            // 
            resources.ApplyResources(this.pictureBoxStateIcon, "pictureBoxStateIcon");
            this.pictureBoxStateIcon.Name = "pictureBoxStateIcon";
            this.pictureBoxStateIcon.TabStop = false;
            // 
            // checkBoxIsHighRisk
            // 
            resources.ApplyResources(this.checkBoxIsHighRisk, "checkBoxIsHighRisk");
            this.tableLayoutPanelHeader.SetColumnSpan(this.checkBoxIsHighRisk, 2);
            this.checkBoxIsHighRisk.Name = "checkBoxIsHighRisk";
            this.checkBoxIsHighRisk.TabStop = false;
            this.checkBoxIsHighRisk.UseVisualStyleBackColor = true;
            this.checkBoxIsHighRisk.CheckedChanged += new System.EventHandler(this.checkBoxIsHighRisk_CheckedChanged);
            // 
            // linkLabelOnlineVersion
            // 
            resources.ApplyResources(this.linkLabelOnlineVersion, "linkLabelOnlineVersion");
            this.tableLayoutPanelHeader.SetColumnSpan(this.linkLabelOnlineVersion, 2);
            this.linkLabelOnlineVersion.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline;
            this.linkLabelOnlineVersion.Name = "linkLabelOnlineVersion";
            this.linkLabelOnlineVersion.TabStop = true;
            this.linkLabelOnlineVersion.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabelOnlineVersion_LinkClicked);
            // 
            // FormExemptionQuantityCalculator
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.tableLayoutPanelContent);
            this.MaximizeBox = false;
            this.Name = "FormExemptionQuantityCalculator";
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.tableLayoutPanelContent.ResumeLayout(false);
            this.tableLayoutPanelHeader.ResumeLayout(false);
            this.tableLayoutPanelHeader.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxStateIcon)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelContent;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelHeader;
        private System.Windows.Forms.Label labelUnNumber;
        private System.Windows.Forms.ComboBox comboBoxSelectionCriteria;
        private System.Windows.Forms.Label labelAmountUnit;
        private System.Windows.Forms.Label labelAmount;
        private System.Windows.Forms.Label labelExemptionQuantitySum;
        private System.Windows.Forms.Label labelAmountLimit;
        private System.Windows.Forms.Label labelExemptionQuantity;
        private System.Windows.Forms.Label labelAmountLimitUnit;
        private System.Windows.Forms.Label labelAmountLimitValue;
        private System.Windows.Forms.TextBox textBoxUnNumber;
        private System.Windows.Forms.TextBox textBoxAmountValue;
        private System.Windows.Forms.PictureBox pictureBoxStateIcon;
        private System.Windows.Forms.Label labelIsHighRisk;
        private System.Windows.Forms.CheckBox checkBoxIsHighRisk;
        private System.Windows.Forms.Label labelSelection;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.LinkLabel linkLabelOnlineVersion;
        private System.Windows.Forms.Label labelTunnelRestrictionCode;
        private System.Windows.Forms.Label labelTunnelRestriction;


    }
}
