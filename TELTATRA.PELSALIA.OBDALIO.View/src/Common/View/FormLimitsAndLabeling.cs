/*
 * Shows a fixed dialog with the per-package limits, dangerous-goods label pictures and marking
 * text for one article under a chosen transportation rule. The constructor gives the article and
 * rule list to a view model, builds the controls, and then binds control properties to view model
 * properties. Control changes are written back as soon as the control property changes. The user
 * can switch the rule in the combo box, where two conversion handlers turn the selected index into
 * a rule and back. The user can also pick another article, which is loaded and passed to the view
 * model. Clicking a label picture opens a detail dialog for the label held in that picture's Tag.
 */
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.IO;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using TELTATRA.PELSALIA.OBDALIO.View.Interfaces;
using TELTATRA.PELSALIA.OBDALIO.View.Models;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Windows.Forms;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.View
{
    public class FormLimitsAndLabeling : Form
    {
        /// <summary>
        /// Single source of every displayed value; all bindings and the article-change handler read
        /// or write this instance.
        /// </summary>
        LimitsAndLabelingViewModel limitsAndLabelingViewModel;

        /// <summary>
        /// Optional replacement for the default article picker; it is used only if it implements
        /// IObjectSelection, and this form shows it but never disposes it, so its owner keeps it
        /// for reuse.
        /// </summary>
        public Form CustomArticleSelectionForm { get; set; }

        public FormLimitsAndLabeling(ArticleItem ArticleItem, List<TransportationRule> TransportationRules)
        {
            limitsAndLabelingViewModel = new LimitsAndLabelingViewModel(ArticleItem, TransportationRules);
            // Controls must exist before SetDataBinding runs, so this call has to stay between
            // creating the view model and adding the bindings.
            InitializeComponent();

            SetDataBinding();
        }

        void SetDataBinding()
        {
            //article
            this.textIOArticleItemDescription.DataBindings.Add("Value", limitsAndLabelingViewModel, "ArticleItemDescription", false, DataSourceUpdateMode.OnPropertyChanged);

            // transportation rule            
            this.comboBoxTransportationRule.DataBindings.Add("DataSource", limitsAndLabelingViewModel, "TransportationRules", false, DataSourceUpdateMode.OnPropertyChanged);
            // formattingEnabled is true here so that the Parse and Format handlers below are
            // called for this binding.
            this.comboBoxTransportationRule.DataBindings.Add("SelectedIndex", limitsAndLabelingViewModel, "TransportationRule", true, DataSourceUpdateMode.OnPropertyChanged);
            // Index 1 is the SelectedIndex binding because it is the second binding added to this
            // control; adding another binding before it would attach these handlers to the wrong
            // one.
            this.comboBoxTransportationRule.DataBindings[1].Parse += new ConvertEventHandler(this.SelectedIndexToTransportationRule);
            this.comboBoxTransportationRule.DataBindings[1].Format += new ConvertEventHandler(this.TransportationRuleToSelectedIndex);

            // dangerous goods label 1
            this.pictureBoxLabelDangerousGoodLabel1.DataBindings.Add("Visible", limitsAndLabelingViewModel, "Label1Visible", false, DataSourceUpdateMode.OnPropertyChanged);
            this.pictureBoxLabelDangerousGoodLabel1.DataBindings.Add("Image", limitsAndLabelingViewModel, "Label1Image", false, DataSourceUpdateMode.OnPropertyChanged);
            this.pictureBoxLabelDangerousGoodLabel1.DataBindings.Add("Tag", limitsAndLabelingViewModel, "Label1", false, DataSourceUpdateMode.OnPropertyChanged);
            // dangerous goods label 2
            this.pictureBoxLabelDangerousGoodLabel2.DataBindings.Add("Visible", limitsAndLabelingViewModel, "Label2Visible", false, DataSourceUpdateMode.OnPropertyChanged);
            this.pictureBoxLabelDangerousGoodLabel2.DataBindings.Add("Image", limitsAndLabelingViewModel, "Label2Image", false, DataSourceUpdateMode.OnPropertyChanged);
            this.pictureBoxLabelDangerousGoodLabel2.DataBindings.Add("Tag", limitsAndLabelingViewModel, "Label2", false, DataSourceUpdateMode.OnPropertyChanged);
            // dangerous goods label 3
            this.pictureBoxLabelDangerousGoodLabel3.DataBindings.Add("Visible", limitsAndLabelingViewModel, "Label3Visible", false, DataSourceUpdateMode.OnPropertyChanged);
            this.pictureBoxLabelDangerousGoodLabel3.DataBindings.Add("Image", limitsAndLabelingViewModel, "Label3Image", false, DataSourceUpdateMode.OnPropertyChanged);
            this.pictureBoxLabelDangerousGoodLabel3.DataBindings.Add("Tag", limitsAndLabelingViewModel, "Label3", false, DataSourceUpdateMode.OnPropertyChanged);
            // dangerous goods label 4
            this.pictureBoxLabelDangerousGoodLabel4.DataBindings.Add("Visible", limitsAndLabelingViewModel, "Label4Visible", false, DataSourceUpdateMode.OnPropertyChanged);
            this.pictureBoxLabelDangerousGoodLabel4.DataBindings.Add("Image", limitsAndLabelingViewModel, "Label4Image", false, DataSourceUpdateMode.OnPropertyChanged);
            this.pictureBoxLabelDangerousGoodLabel4.DataBindings.Add("Tag", limitsAndLabelingViewModel, "Label4", false, DataSourceUpdateMode.OnPropertyChanged);
            // dangerous goods label 5
            this.pictureBoxLabelDangerousGoodLabel5.DataBindings.Add("Visible", limitsAndLabelingViewModel, "Label5Visible", false, DataSourceUpdateMode.OnPropertyChanged);
            this.pictureBoxLabelDangerousGoodLabel5.DataBindings.Add("Image", limitsAndLabelingViewModel, "Label5Image", false, DataSourceUpdateMode.OnPropertyChanged);
            this.pictureBoxLabelDangerousGoodLabel5.DataBindings.Add("Tag", limitsAndLabelingViewModel, "Label5", false, DataSourceUpdateMode.OnPropertyChanged);
            // dangerous goods label 6
            this.pictureBoxLabelDangerousGoodLabel6.DataBindings.Add("Visible", limitsAndLabelingViewModel, "Label6Visible", false, DataSourceUpdateMode.OnPropertyChanged);
            this.pictureBoxLabelDangerousGoodLabel6.DataBindings.Add("Image", limitsAndLabelingViewModel, "Label6Image", false, DataSourceUpdateMode.OnPropertyChanged);
            this.pictureBoxLabelDangerousGoodLabel6.DataBindings.Add("Tag", limitsAndLabelingViewModel, "Label6", false, DataSourceUpdateMode.OnPropertyChanged);

            // max count of articles
            this.textIOMaxCountOfArticles.DataBindings.Add("Value", limitsAndLabelingViewModel, "MaxCountOfArticlesPerPackage", false, DataSourceUpdateMode.OnPropertyChanged);
            // max net amount
            this.textIOMaxNetAmount.DataBindings.Add("Value", limitsAndLabelingViewModel, "MaxNetAmount", false, DataSourceUpdateMode.OnPropertyChanged);
            // max gross weight
            this.textIOMaxGrossWeight.DataBindings.Add("Value", limitsAndLabelingViewModel, "MaxGrossWeight", false, DataSourceUpdateMode.OnPropertyChanged);
            // packing instruction
            this.textIOPackingInstruction.DataBindings.Add("Value", limitsAndLabelingViewModel, "PackingInstruction", false, DataSourceUpdateMode.OnPropertyChanged);
            // additional marking
            this.richTextBoxAdditionalTextMarking.DataBindings.Add("Text", limitsAndLabelingViewModel, "AdditionalMarking", false, DataSourceUpdateMode.OnPropertyChanged);
        }

        #region DataBinding

        /// <summary>
        /// Parse handler that turns the combo box's selected index into the value stored in the
        /// view model's TransportationRule, for example index 2 becomes TransportationRules[2].
        /// </summary>
        private void SelectedIndexToTransportationRule(object sender, ConvertEventArgs cevent)
        {
            // A ComboBox reports -1 when nothing is selected, which would be out of range for the
            // array lookup below.
            if ((int)cevent.Value < 0)
            {
                // With no selection, an empty string is written to the view model instead of a
                // rule.
                cevent.Value = string.Empty;
                return;
            }

            cevent.Value = limitsAndLabelingViewModel.TransportationRules[(int)cevent.Value];
        }


        /// <summary>
        /// Format handler that turns the view model's TransportationRule into a combo box index by
        /// searching the TransportationRules array for an element equal to the value's string form;
        /// when no element matches, IndexOf gives -1 and the combo box shows no selection.
        /// </summary>
        private void TransportationRuleToSelectedIndex(object sender, ConvertEventArgs cevent)
        {
            cevent.Value = Array.IndexOf(limitsAndLabelingViewModel.TransportationRules, cevent.Value.ToString());
        }
        #endregion

        #region Events
        /// <summary>
        /// Shared by all six label picture boxes through their Click events; which label is opened
        /// depends only on the sender's Tag, which SetDataBinding binds to Label1 through Label6.
        /// </summary>
        private void pictureBoxLabel_Click(object sender, EventArgs e)
        {
            if (sender is PictureBox)
            {
                // The as cast passes null to FormLabel when the Tag does not hold a
                // DangerousGoodLabel.
                FormLabel _frmLabel = new FormLabel((((PictureBox)sender)).Tag as DangerousGoodLabel);
                _frmLabel.ShowDialog();
                // A form shown with ShowDialog is not disposed when it closes, so it is released
                // explicitly here.
                _frmLabel.Dispose();
            }
        }

        private void buttonRequestLabel_Click(object sender, EventArgs e)
        {
            // Opens the Homepage value of the distributor for the current culture through the
            // shell, with its default handler.
            Process.Start(Distributor.GetFromCurrentCulture().Homepage);
        }

        /// <summary>
        /// buttonCancel is also the form's CancelButton and carries DialogResult.Cancel, so
        /// pressing Escape closes the dialog the same way.
        /// </summary>
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Lets the user pick another article and, if one was chosen, reloads it and hands it to
        /// the view model. The bound controls then follow the view model as far as it raises change
        /// notifications.
        /// </summary>
        private void buttonChangeArticleItem_Click(object sender, EventArgs e)
        {
            int selectedArticleId;

            // The custom picker takes priority; without it, or when it lacks IObjectSelection, the
            // default object list dialog is used.
            if (CustomArticleSelectionForm != null && CustomArticleSelectionForm is IObjectSelection)
            {
                CustomArticleSelectionForm.ShowDialog();
                // The id is read after the modal dialog returns; the custom form is left
                // undisposed because it belongs to the caller.
                selectedArticleId = (CustomArticleSelectionForm as IObjectSelection).SelectedObjectId;
            }
            else
            {
                // The default picker is created for each click and disposed right after its
                // selection is read.
                FormObjectList _frmObjectList = new FormObjectList(typeof(ArticleItem), 0, "", "");
                _frmObjectList.ShowDialog();
                selectedArticleId = _frmObjectList.SelectedObjectId;
                _frmObjectList.Dispose();
            }

            // Only ids above zero trigger a reload, so a cancelled or empty selection leaves the
            // current article unchanged. ClientDataContext.PersistantData chooses the source:
            // ArticleItem.Get when true, otherwise SimplyShippingIO.GetArticle with no user.
            if (selectedArticleId > 0)
                limitsAndLabelingViewModel.SetArticleItem((ClientDataContext.PersistantData) ? ArticleItem.Get(selectedArticleId) : SimplyShippingIO.GetArticle(selectedArticleId, (User)null, false));
        }
        #endregion

        #region Designer

        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Disposes the designer component container when disposing managed resources, then lets
        /// the base Form dispose its child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the control tree. Layout is suspended and picture boxes are in BeginInit until
        /// everything is added. ApplyResources loads each control's localized text, size and
        /// position from the form's resources by control name. The value fields and marking box are
        /// read-only, so the user changes only the article and the rule. The rule combo box uses
        /// DropDownList, so only listed rules can be picked.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormLimitsAndLabeling));
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.buttonChangeArticleItem = new System.Windows.Forms.Button();
            this.comboBoxTransportationRule = new System.Windows.Forms.ComboBox();
            this.textIOArticleItemDescription = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelTransportMode = new System.Windows.Forms.Label();
            this.labelArticleItem = new System.Windows.Forms.Label();
            this.labelSelection = new System.Windows.Forms.Label();
            this.labelAdditionalTextMarking = new System.Windows.Forms.Label();
            this.labelPackingInstruction = new System.Windows.Forms.Label();
            this.pictureBoxLabelDangerousGoodLabel6 = new System.Windows.Forms.PictureBox();
            this.labelTitleAdditionalMarking = new System.Windows.Forms.Label();
            this.textIOMaxGrossWeight = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelGrossWeight = new System.Windows.Forms.Label();
            this.textIOPackingInstruction = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIOMaxNetAmount = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelNetQuantity = new System.Windows.Forms.Label();
            this.buttonRequestLabel = new System.Windows.Forms.Button();
            this.pictureBoxLabelDangerousGoodLabel4 = new System.Windows.Forms.PictureBox();
            this.pictureBoxLabelDangerousGoodLabel3 = new System.Windows.Forms.PictureBox();
            this.pictureBoxLabelDangerousGoodLabel2 = new System.Windows.Forms.PictureBox();
            this.labelTitlePackageLabelingAndMarking = new System.Windows.Forms.Label();
            this.pictureBoxLabelDangerousGoodLabel1 = new System.Windows.Forms.PictureBox();
            this.pictureBoxLabelDangerousGoodLabel5 = new System.Windows.Forms.PictureBox();
            this.labelDangerousGoodsLabelInformation = new System.Windows.Forms.Label();
            this.richTextBoxAdditionalTextMarking = new System.Windows.Forms.RichTextBox();
            this.labelMaxCountOfArticles = new System.Windows.Forms.Label();
            this.textIOMaxCountOfArticles = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.tableLayoutPanel1.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.panelFields.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabelDangerousGoodLabel6)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabelDangerousGoodLabel4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabelDangerousGoodLabel3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabelDangerousGoodLabel2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabelDangerousGoodLabel1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabelDangerousGoodLabel5)).BeginInit();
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
            this.tableLayoutPanelFields.Controls.Add(this.textIOMaxCountOfArticles, 2, 9);
            this.tableLayoutPanelFields.Controls.Add(this.labelMaxCountOfArticles, 0, 9);
            this.tableLayoutPanelFields.Controls.Add(this.buttonChangeArticleItem, 12, 1);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxTransportationRule, 2, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textIOArticleItemDescription, 2, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelTransportMode, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.labelArticleItem, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelSelection, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.labelAdditionalTextMarking, 0, 14);
            this.tableLayoutPanelFields.Controls.Add(this.labelPackingInstruction, 0, 12);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabelDangerousGoodLabel6, 10, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleAdditionalMarking, 0, 13);
            this.tableLayoutPanelFields.Controls.Add(this.textIOMaxGrossWeight, 2, 11);
            this.tableLayoutPanelFields.Controls.Add(this.labelGrossWeight, 0, 11);
            this.tableLayoutPanelFields.Controls.Add(this.textIOPackingInstruction, 2, 12);
            this.tableLayoutPanelFields.Controls.Add(this.textIOMaxNetAmount, 2, 10);
            this.tableLayoutPanelFields.Controls.Add(this.labelNetQuantity, 0, 10);
            this.tableLayoutPanelFields.Controls.Add(this.buttonRequestLabel, 0, 8);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabelDangerousGoodLabel4, 6, 4);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabelDangerousGoodLabel3, 4, 4);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabelDangerousGoodLabel2, 2, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitlePackageLabelingAndMarking, 0, 3);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabelDangerousGoodLabel1, 0, 4);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxLabelDangerousGoodLabel5, 8, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelDangerousGoodsLabelInformation, 4, 8);
            this.tableLayoutPanelFields.Controls.Add(this.richTextBoxAdditionalTextMarking, 2, 14);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // buttonChangeArticleItem
            // 
            resources.ApplyResources(this.buttonChangeArticleItem, "buttonChangeArticleItem");
            this.buttonChangeArticleItem.Name = "buttonChangeArticleItem";
            this.buttonChangeArticleItem.UseVisualStyleBackColor = true;
            this.buttonChangeArticleItem.Click += new System.EventHandler(this.buttonChangeArticleItem_Click);
            // 
            // comboBoxTransportationRule
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxTransportationRule, 6);
            resources.ApplyResources(this.comboBoxTransportationRule, "comboBoxTransportationRule");
            this.comboBoxTransportationRule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxTransportationRule.FormattingEnabled = true;
            this.comboBoxTransportationRule.Name = "comboBoxTransportationRule";
            // 
            // textIOArticleItemDescription
            // 
            this.textIOArticleItemDescription.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOArticleItemDescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOArticleItemDescription, 10);
            resources.ApplyResources(this.textIOArticleItemDescription, "textIOArticleItemDescription");
            this.textIOArticleItemDescription.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOArticleItemDescription.HelpText = "";
            this.textIOArticleItemDescription.InvalidInput = false;
            this.textIOArticleItemDescription.IsMandatoryField = false;
            this.textIOArticleItemDescription.MaxLength = 32767;
            this.textIOArticleItemDescription.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOArticleItemDescription.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOArticleItemDescription.Multiline = false;
            this.textIOArticleItemDescription.Name = "textIOArticleItemDescription";
            this.textIOArticleItemDescription.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOArticleItemDescription.PasswordChar = '\0';
            this.textIOArticleItemDescription.ReadOnly = true;
            this.textIOArticleItemDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOArticleItemDescription.Value = "";
            // 
            // labelTransportMode
            // 
            resources.ApplyResources(this.labelTransportMode, "labelTransportMode");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTransportMode, 2);
            this.labelTransportMode.Name = "labelTransportMode";
            // 
            // labelArticleItem
            // 
            resources.ApplyResources(this.labelArticleItem, "labelArticleItem");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelArticleItem, 2);
            this.labelArticleItem.Name = "labelArticleItem";
            // 
            // labelSelection
            // 
            resources.ApplyResources(this.labelSelection, "labelSelection");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelSelection, 14);
            this.labelSelection.Name = "labelSelection";
            // 
            // labelAdditionalTextMarking
            // 
            resources.ApplyResources(this.labelAdditionalTextMarking, "labelAdditionalTextMarking");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelAdditionalTextMarking, 2);
            this.labelAdditionalTextMarking.Name = "labelAdditionalTextMarking";
            // 
            // labelPackingInstruction
            // 
            resources.ApplyResources(this.labelPackingInstruction, "labelPackingInstruction");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelPackingInstruction, 2);
            this.labelPackingInstruction.Name = "labelPackingInstruction";
            // 
            // pictureBoxLabelDangerousGoodLabel6
            // 
            this.pictureBoxLabelDangerousGoodLabel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabelDangerousGoodLabel6, 3);
            this.pictureBoxLabelDangerousGoodLabel6.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabelDangerousGoodLabel6, "pictureBoxLabelDangerousGoodLabel6");
            this.pictureBoxLabelDangerousGoodLabel6.Name = "pictureBoxLabelDangerousGoodLabel6";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabelDangerousGoodLabel6, 4);
            this.pictureBoxLabelDangerousGoodLabel6.TabStop = false;
            this.pictureBoxLabelDangerousGoodLabel6.Click += new System.EventHandler(this.pictureBoxLabel_Click);
            // 
            // labelTitleAdditionalMarking
            // 
            resources.ApplyResources(this.labelTitleAdditionalMarking, "labelTitleAdditionalMarking");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleAdditionalMarking, 14);
            this.labelTitleAdditionalMarking.Name = "labelTitleAdditionalMarking";
            // 
            // textIOMaxGrossWeight
            // 
            this.textIOMaxGrossWeight.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOMaxGrossWeight.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOMaxGrossWeight, 2);
            resources.ApplyResources(this.textIOMaxGrossWeight, "textIOMaxGrossWeight");
            this.textIOMaxGrossWeight.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOMaxGrossWeight.HelpText = "";
            this.textIOMaxGrossWeight.InvalidInput = false;
            this.textIOMaxGrossWeight.IsMandatoryField = false;
            this.textIOMaxGrossWeight.MaxLength = 32767;
            this.textIOMaxGrossWeight.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOMaxGrossWeight.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOMaxGrossWeight.Multiline = false;
            this.textIOMaxGrossWeight.Name = "textIOMaxGrossWeight";
            this.textIOMaxGrossWeight.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOMaxGrossWeight.PasswordChar = '\0';
            this.textIOMaxGrossWeight.ReadOnly = true;
            this.textIOMaxGrossWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textIOMaxGrossWeight.Value = "";
            // 
            // labelGrossWeight
            // 
            resources.ApplyResources(this.labelGrossWeight, "labelGrossWeight");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelGrossWeight, 2);
            this.labelGrossWeight.Name = "labelGrossWeight";
            // 
            // textIOPackingInstruction
            // 
            this.textIOPackingInstruction.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOPackingInstruction.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOPackingInstruction, 2);
            resources.ApplyResources(this.textIOPackingInstruction, "textIOPackingInstruction");
            this.textIOPackingInstruction.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOPackingInstruction.HelpText = "";
            this.textIOPackingInstruction.InvalidInput = false;
            this.textIOPackingInstruction.IsMandatoryField = false;
            this.textIOPackingInstruction.MaxLength = 32767;
            this.textIOPackingInstruction.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOPackingInstruction.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOPackingInstruction.Multiline = false;
            this.textIOPackingInstruction.Name = "textIOPackingInstruction";
            this.textIOPackingInstruction.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOPackingInstruction.PasswordChar = '\0';
            this.textIOPackingInstruction.ReadOnly = true;
            this.textIOPackingInstruction.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textIOPackingInstruction.Value = "";
            // 
            // textIOMaxNetAmount
            // 
            this.textIOMaxNetAmount.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOMaxNetAmount.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOMaxNetAmount, 2);
            resources.ApplyResources(this.textIOMaxNetAmount, "textIOMaxNetAmount");
            this.textIOMaxNetAmount.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOMaxNetAmount.HelpText = "";
            this.textIOMaxNetAmount.InvalidInput = false;
            this.textIOMaxNetAmount.IsMandatoryField = false;
            this.textIOMaxNetAmount.MaxLength = 32767;
            this.textIOMaxNetAmount.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOMaxNetAmount.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOMaxNetAmount.Multiline = false;
            this.textIOMaxNetAmount.Name = "textIOMaxNetAmount";
            this.textIOMaxNetAmount.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOMaxNetAmount.PasswordChar = '\0';
            this.textIOMaxNetAmount.ReadOnly = true;
            this.textIOMaxNetAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textIOMaxNetAmount.Value = "";
            // 
            // labelNetQuantity
            // 
            resources.ApplyResources(this.labelNetQuantity, "labelNetQuantity");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelNetQuantity, 2);
            this.labelNetQuantity.Name = "labelNetQuantity";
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
            // pictureBoxLabelDangerousGoodLabel4
            // 
            this.pictureBoxLabelDangerousGoodLabel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabelDangerousGoodLabel4, 2);
            this.pictureBoxLabelDangerousGoodLabel4.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabelDangerousGoodLabel4, "pictureBoxLabelDangerousGoodLabel4");
            this.pictureBoxLabelDangerousGoodLabel4.Name = "pictureBoxLabelDangerousGoodLabel4";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabelDangerousGoodLabel4, 4);
            this.pictureBoxLabelDangerousGoodLabel4.TabStop = false;
            this.pictureBoxLabelDangerousGoodLabel4.Click += new System.EventHandler(this.pictureBoxLabel_Click);
            // 
            // pictureBoxLabelDangerousGoodLabel3
            // 
            this.pictureBoxLabelDangerousGoodLabel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabelDangerousGoodLabel3, 2);
            this.pictureBoxLabelDangerousGoodLabel3.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabelDangerousGoodLabel3, "pictureBoxLabelDangerousGoodLabel3");
            this.pictureBoxLabelDangerousGoodLabel3.Name = "pictureBoxLabelDangerousGoodLabel3";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabelDangerousGoodLabel3, 4);
            this.pictureBoxLabelDangerousGoodLabel3.TabStop = false;
            this.pictureBoxLabelDangerousGoodLabel3.Click += new System.EventHandler(this.pictureBoxLabel_Click);
            // 
            // pictureBoxLabelDangerousGoodLabel2
            // 
            this.pictureBoxLabelDangerousGoodLabel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabelDangerousGoodLabel2, 2);
            this.pictureBoxLabelDangerousGoodLabel2.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabelDangerousGoodLabel2, "pictureBoxLabelDangerousGoodLabel2");
            this.pictureBoxLabelDangerousGoodLabel2.Name = "pictureBoxLabelDangerousGoodLabel2";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabelDangerousGoodLabel2, 4);
            this.pictureBoxLabelDangerousGoodLabel2.TabStop = false;
            this.pictureBoxLabelDangerousGoodLabel2.Click += new System.EventHandler(this.pictureBoxLabel_Click);
            // 
            // labelTitlePackageLabelingAndMarking
            // 
            resources.ApplyResources(this.labelTitlePackageLabelingAndMarking, "labelTitlePackageLabelingAndMarking");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitlePackageLabelingAndMarking, 14);
            this.labelTitlePackageLabelingAndMarking.Name = "labelTitlePackageLabelingAndMarking";
            // 
            // pictureBoxLabelDangerousGoodLabel1
            // 
            this.pictureBoxLabelDangerousGoodLabel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabelDangerousGoodLabel1, 2);
            this.pictureBoxLabelDangerousGoodLabel1.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabelDangerousGoodLabel1, "pictureBoxLabelDangerousGoodLabel1");
            this.pictureBoxLabelDangerousGoodLabel1.Name = "pictureBoxLabelDangerousGoodLabel1";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabelDangerousGoodLabel1, 4);
            this.pictureBoxLabelDangerousGoodLabel1.TabStop = false;
            this.pictureBoxLabelDangerousGoodLabel1.Click += new System.EventHandler(this.pictureBoxLabel_Click);
            // 
            // pictureBoxLabelDangerousGoodLabel5
            // 
            this.pictureBoxLabelDangerousGoodLabel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.pictureBoxLabelDangerousGoodLabel5, 2);
            this.pictureBoxLabelDangerousGoodLabel5.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(this.pictureBoxLabelDangerousGoodLabel5, "pictureBoxLabelDangerousGoodLabel5");
            this.pictureBoxLabelDangerousGoodLabel5.Name = "pictureBoxLabelDangerousGoodLabel5";
            this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxLabelDangerousGoodLabel5, 4);
            this.pictureBoxLabelDangerousGoodLabel5.TabStop = false;
            this.pictureBoxLabelDangerousGoodLabel5.Click += new System.EventHandler(this.pictureBoxLabel_Click);
            // 
            // labelDangerousGoodsLabelInformation
            // 
            resources.ApplyResources(this.labelDangerousGoodsLabelInformation, "labelDangerousGoodsLabelInformation");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelDangerousGoodsLabelInformation, 10);
            this.labelDangerousGoodsLabelInformation.ForeColor = System.Drawing.Color.Blue;
            this.labelDangerousGoodsLabelInformation.Name = "labelDangerousGoodsLabelInformation";
            // 
            // richTextBoxAdditionalTextMarking
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.richTextBoxAdditionalTextMarking, 11);
            resources.ApplyResources(this.richTextBoxAdditionalTextMarking, "richTextBoxAdditionalTextMarking");
            this.richTextBoxAdditionalTextMarking.Name = "richTextBoxAdditionalTextMarking";
            this.richTextBoxAdditionalTextMarking.ReadOnly = true;
            this.tableLayoutPanelFields.SetRowSpan(this.richTextBoxAdditionalTextMarking, 4);
            // 
            // labelMaxCountOfArticles
            // 
            resources.ApplyResources(this.labelMaxCountOfArticles, "labelMaxCountOfArticles");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelMaxCountOfArticles, 2);
            this.labelMaxCountOfArticles.Name = "labelMaxCountOfArticles";
            // 
            // textIOMaxCountOfArticles
            // 
            this.textIOMaxCountOfArticles.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOMaxCountOfArticles.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOMaxCountOfArticles, 2);
            resources.ApplyResources(this.textIOMaxCountOfArticles, "textIOMaxCountOfArticles");
            this.textIOMaxCountOfArticles.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOMaxCountOfArticles.HelpText = "";
            this.textIOMaxCountOfArticles.InvalidInput = false;
            this.textIOMaxCountOfArticles.IsMandatoryField = false;
            this.textIOMaxCountOfArticles.MaxLength = 32767;
            this.textIOMaxCountOfArticles.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            this.textIOMaxCountOfArticles.MinValue = new decimal(new int[] { -1, -1, -1, -2147483648 });
            this.textIOMaxCountOfArticles.Multiline = false;
            this.textIOMaxCountOfArticles.Name = "textIOMaxCountOfArticles";
            this.textIOMaxCountOfArticles.Number = new decimal(new int[] { 0, 0, 0, 0 });
            this.textIOMaxCountOfArticles.PasswordChar = '\0';
            this.textIOMaxCountOfArticles.ReadOnly = true;
            this.textIOMaxCountOfArticles.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.textIOMaxCountOfArticles.Value = "";
            // 
            // FormLimitsAndLabeling
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanel1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "FormLimitsAndLabeling";
            this.tableLayoutPanel1.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabelDangerousGoodLabel6)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabelDangerousGoodLabel4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabelDangerousGoodLabel3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabelDangerousGoodLabel2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabelDangerousGoodLabel1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxLabelDangerousGoodLabel5)).EndInit();
            this.ResumeLayout(false);
        }

        /// <summary>
        /// SetDataBinding and the event handlers refer to these controls by field name, and the
        /// resource keys use the same names, so renaming one means changing all three places.
        /// </summary>
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.Panel panelFields;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private System.Windows.Forms.Label labelTitlePackageLabelingAndMarking;
        private System.Windows.Forms.PictureBox pictureBoxLabelDangerousGoodLabel1;
        private System.Windows.Forms.PictureBox pictureBoxLabelDangerousGoodLabel5;
        private System.Windows.Forms.PictureBox pictureBoxLabelDangerousGoodLabel4;
        private System.Windows.Forms.PictureBox pictureBoxLabelDangerousGoodLabel3;
        private System.Windows.Forms.PictureBox pictureBoxLabelDangerousGoodLabel2;
        private System.Windows.Forms.Label labelDangerousGoodsLabelInformation;
        private System.Windows.Forms.Button buttonRequestLabel;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOPackingInstruction;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOMaxNetAmount;
        private System.Windows.Forms.Label labelNetQuantity;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOMaxGrossWeight;
        private System.Windows.Forms.Label labelGrossWeight;
        private System.Windows.Forms.Label labelTitleAdditionalMarking;
        private System.Windows.Forms.Label labelPackingInstruction;
        private System.Windows.Forms.PictureBox pictureBoxLabelDangerousGoodLabel6;
        private System.Windows.Forms.Label labelAdditionalTextMarking;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOArticleItemDescription;
        private System.Windows.Forms.Label labelTransportMode;
        private System.Windows.Forms.Label labelArticleItem;
        private System.Windows.Forms.ComboBox comboBoxTransportationRule;
        private System.Windows.Forms.RichTextBox richTextBoxAdditionalTextMarking;
        private System.Windows.Forms.Label labelSelection;
        private System.Windows.Forms.Button buttonChangeArticleItem;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOMaxCountOfArticles;
        private System.Windows.Forms.Label labelMaxCountOfArticles;

        #endregion
    }
}
