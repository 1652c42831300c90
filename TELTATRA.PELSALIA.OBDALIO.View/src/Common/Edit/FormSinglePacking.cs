/*
 * Implements a modal dialog that edits one packing of a dangerous-goods article through a
 * SinglePackingViewModel, which holds all edited state. The constructor builds the view model and
 * calls SetDataBinding, which binds the controls to view model properties, fills the unit lists,
 * shows or collapses table rows for the transport mode, and subscribes to two view model events.
 * User actions either write to the view model through bindings and handlers, or open lookup
 * dialogs and then refresh the controls that depend on the chosen dangerous good. FormClosing is
 * where edits are committed or rolled back: on OK it validates all children first, saves only when
 * validation passes, and otherwise keeps the form open.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Common.View;
using TELTATRA.PELSALIA.OBDALIO.View.Models;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using TransportStatus = TELTATRA.PELSALIA.Base.Regulations.TransportState;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    public partial class FormSinglePacking : Form
    {
        /// <summary>
        /// UN packaging code used when the user switches from a free-text packaging type back to
        /// the list. Its localized singular name and the code itself become the view model's new
        /// outer packing type and code.
        /// </summary>
        public static string DefaultPackagingUnCode = "4G";

        /// <summary>
        /// Sole holder of the edited packing state. Every binding and handler reads or writes it,
        /// and FormClosing disposes it whether the dialog is confirmed or cancelled.
        /// </summary>
        private SinglePackingViewModel singlePackingViewModel;

        /// <summary>
        /// Window title without any article or dangerous-good suffix, so repeated SetWindowText
        /// calls replace the suffix instead of appending another one.
        /// </summary>
        string basicWindowText;

        /// <summary>
        /// Height of table row 15, saved before any row is collapsed. SetDynamicallyUsedControls
        /// applies it to row 17 whenever net explosive mass becomes required again after that row
        /// was set to 0.
        /// </summary>
        float netExplosiveMassRowHeight;
        
        public FormSinglePacking(ArticleItem ArticleItem, TransportMode TransportMode, bool IsConstructionSiteTankEnabled)
        {
            // InitializeComponent must run first, because the next lines read the designer's Text
            // and row styles.
            InitializeComponent();
            singlePackingViewModel = new SinglePackingViewModel(ArticleItem, TransportMode, IsConstructionSiteTankEnabled);
            // Captured before SetDataBinding, because SetWindowText builds the title from this
            // value.
            basicWindowText = Text;
            // Read before HideUnusedControls or SetDynamicallyUsedControls can set any row height
            // to 0.
            netExplosiveMassRowHeight = this.tableLayoutPanelFields.RowStyles[15].Height;
            SetDataBinding();
        }

        /// <summary>
        /// Wires the whole form to the view model. Most bindings use OnPropertyChanged, so control
        /// edits reach the view model right away. The unit combo boxes are not bound: each gets its
        /// initial SelectedItem here and writes back through a SelectedValueChanged handler. Layout
        /// adjustments and event subscriptions come last, after the bound values exist.
        /// </summary>
        public void SetDataBinding()
        {
            SetWindowText();
            // The unit combo boxes must hold their symbol lists before SelectedItem is assigned
            // further down; otherwise those assignments would find no matching item.
            SetComboBoxListItems();

            textIOArticleNumber.DataBindings.Add("Value", singlePackingViewModel, "ArticleNumber", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOArticleName.DataBindings.Add("Value", singlePackingViewModel, "ArticleName", false, DataSourceUpdateMode.OnPropertyChanged);

            textIODangerousGoodIdentification.DataBindings.Add("Value", singlePackingViewModel, "DangerousGoodShortDescription", false, DataSourceUpdateMode.OnPropertyChanged);

            buttonChangeDangerousGood.DataBindings.Add("Enabled", singlePackingViewModel, "AcceptChangeDangerousGood", false, DataSourceUpdateMode.OnPropertyChanged);

            checkBoxUseAlternativeProperShippingName.DataBindings.Add("Checked", singlePackingViewModel, "UseAlternativeProperShippingName", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxUseAlternativeProperShippingName.DataBindings.Add("Enabled", singlePackingViewModel, "AcceptChangeDangerousGood", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOAlternativeProperShippingName.DataBindings.Add("Enabled", singlePackingViewModel, "UseAlternativeProperShippingName", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOAlternativeProperShippingName.DataBindings.Add("IsMandatoryField", singlePackingViewModel, "UseAlternativeProperShippingName", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOAlternativeProperShippingName.DataBindings.Add("Value", singlePackingViewModel, "AlternativeProperShippingName", false, DataSourceUpdateMode.OnPropertyChanged);

            labelTechnicalName.DataBindings.Add("Enabled", singlePackingViewModel, "IsTechnicalNameRequired", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOTechnicalName.DataBindings.Add("Enabled", singlePackingViewModel, "IsTechnicalNameRequired", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOTechnicalName.DataBindings.Add("IsMandatoryField", singlePackingViewModel, "IsTechnicalNameRequired", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOTechnicalName.DataBindings.Add("Value", singlePackingViewModel, "TechnicalName", false, DataSourceUpdateMode.OnPropertyChanged);

            checkBoxIsEnvironmentallyHazardous.DataBindings.Add("Enabled", singlePackingViewModel, "IsOptionalEnvironmentallyHazardous", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxIsEnvironmentallyHazardous.DataBindings.Add("Checked", singlePackingViewModel, "IsEnvironmentallyHazardous", false, DataSourceUpdateMode.OnPropertyChanged);

            checkBoxIsWaist.DataBindings.Add("Enabled", singlePackingViewModel, "IsOptionalWaist", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxIsWaist.DataBindings.Add("Checked", singlePackingViewModel, "IsWaist", false, DataSourceUpdateMode.OnPropertyChanged);

            textIOFlashpoint.DataBindings.Add("Enabled", singlePackingViewModel, "IsFlashpointEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOFlashpoint.DataBindings.Add("Value", singlePackingViewModel, "LowerFlashpoint", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxHasNoFlashpoint.DataBindings.Add("Enabled", singlePackingViewModel, "IsFlashpointRequired", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxHasNoFlashpoint.DataBindings.Add("Checked", singlePackingViewModel, "HasNoFlashpoint", false, DataSourceUpdateMode.OnPropertyChanged);

            // Segregation group controls are only bound for sea transport. For other modes
            // HideUnusedControls hides them and collapses their row.
            if (singlePackingViewModel.TransportMode == TransportMode.Sea)
            {
                comboBoxSegregationGroup.DataBindings.Add("Enabled", singlePackingViewModel, "IsOptionalSegregationGroup", false, DataSourceUpdateMode.OnPropertyChanged);
                comboBoxSegregationGroup.DataBindings.Add("DataSource", singlePackingViewModel, "SegregationGroups", false, DataSourceUpdateMode.OnPropertyChanged);
                // formattingEnabled is true here so the Parse and Format converters below run
                // between the control's index and the view model's group string.
                comboBoxSegregationGroup.DataBindings.Add("SelectedIndex", singlePackingViewModel, "SegregationGroup", true, DataSourceUpdateMode.OnPropertyChanged);
                // Index 2 is this SelectedIndex binding, after Enabled at 0 and DataSource at 1.
                // Adding or reordering bindings above would attach the converters to the wrong
                // binding.
                comboBoxSegregationGroup.DataBindings[2].Parse += new ConvertEventHandler(SelectedIndexToSegregationGroup);
                comboBoxSegregationGroup.DataBindings[2].Format += new ConvertEventHandler(SegregationGroupToSelectedIndex);
            }

            checkBoxIsEmpty.DataBindings.Add("Checked", singlePackingViewModel, "IsEmptyClosure", false, DataSourceUpdateMode.OnPropertyChanged);

            checkBoxIsSalvagePackaging.DataBindings.Add("Checked", singlePackingViewModel, "IsSalvagePackaging", false, DataSourceUpdateMode.OnPropertyChanged);

            radioButtonQuantityPerArticle.DataBindings.Add("Enabled", singlePackingViewModel, "AcceptChangeDangerousGood", false, DataSourceUpdateMode.OnPropertyChanged);
            radioButtonQuantityTotal.DataBindings.Add("Enabled", singlePackingViewModel, "IsTotalQuantityEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            radioButtonQuantityTotal.DataBindings.Add("Checked", singlePackingViewModel, "IsTotalQuantity", false, DataSourceUpdateMode.OnPropertyChanged);

            textIONetWeightValue.DataBindings.Add("Enabled", singlePackingViewModel, "IsNetWeightEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetWeightValue.DataBindings.Add("IsMandatoryField", singlePackingViewModel, "IsNetWeightMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetWeightValue.DataBindings.Add("Number", singlePackingViewModel, "NetWeightValue", false, DataSourceUpdateMode.OnPropertyChanged);
            // Set after the Number binding, so the lower bound of 0 applies to user input from
            // then on.
            textIONetWeightValue.MinValue = 0.0m;
            comboBoxNetWeightUnit.DataBindings.Add("Enabled", singlePackingViewModel, "IsNetWeightEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            // Direct assignment rather than a binding. The SelectedValueChanged handlers that copy
            // the symbol back are attached only further down, so these initial assignments do not
            // write back into the view model.
            comboBoxNetWeightUnit.SelectedItem = singlePackingViewModel.NetWeightUnitSymbol;

            textIONetVolumeValue.DataBindings.Add("Enabled", singlePackingViewModel, "IsNetVolumeEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetVolumeValue.DataBindings.Add("IsMandatoryField", singlePackingViewModel, "IsNetVolumeMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetVolumeValue.DataBindings.Add("Number", singlePackingViewModel, "NetVolumeValue", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetVolumeValue.MinValue = 0.0m;
            comboBoxNetVolumeUnit.DataBindings.Add("Enabled", singlePackingViewModel, "IsNetVolumeMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            comboBoxNetVolumeUnit.SelectedItem = singlePackingViewModel.NetVolumeUnitSymbol;

            textIOGrossWeightValue.DataBindings.Add("Enabled", singlePackingViewModel, "IsGrossWeightEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOGrossWeightValue.DataBindings.Add("Number", singlePackingViewModel, "GrossWeightValue", false, DataSourceUpdateMode.OnPropertyChanged);
            comboBoxGrossWeightUnit.DataBindings.Add("Enabled", singlePackingViewModel, "IsGrossWeightEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            comboBoxGrossWeightUnit.SelectedItem = singlePackingViewModel.GrossWeightUnitSymbol;

            // InitialBinding defaults to true, so the view model's stored packing type and code
            // are kept instead of being replaced by the default.
            SetOuterPackagingDataBinding(singlePackingViewModel.UseAlternativePackagingType);
            checkBoxUseAlternativePackagingType.DataBindings.Add("Enabled", singlePackingViewModel, "AcceptChangeDangerousGood", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxUseAlternativePackagingType.DataBindings.Add("Checked", singlePackingViewModel, "UseAlternativePackagingType", false, DataSourceUpdateMode.OnPropertyChanged);

            linkLabelNetExplosiveMass.DataBindings.Add("Enabled", singlePackingViewModel, "IsNetExplosiveMassEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetExplosiveMassValue.DataBindings.Add("Enabled", singlePackingViewModel, "IsNetExplosiveMassMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            comboBoxNetExplosiveMassUnit.DataBindings.Add("Enabled", singlePackingViewModel, "IsNetExplosiveMassMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetExplosiveMassValue.DataBindings.Add("IsMandatoryField", singlePackingViewModel, "IsNetExplosiveMassMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetExplosiveMassValue.DataBindings.Add("Number", singlePackingViewModel, "NetExplosiveMassValue", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetExplosiveMassValue.MinValue = 0.0m;
            comboBoxNetExplosiveMassUnit.SelectedItem = singlePackingViewModel.NetExplosiveMassUnitSymbol;

            // For air transport with a required net explosive mass, input is capped at the
            // cargo-aircraft-only per-package limit.
            if ((singlePackingViewModel.IsNetExplosiveMassEnabled == true) && (singlePackingViewModel.IsNetExplosiveMassMandatory == true) && (singlePackingViewModel.TransportMode == TransportMode.Air))
            {
                textIONetExplosiveMassValue.MaxValue = singlePackingViewModel.LimitPerPackageCargoAircraftOnlyValue;
            }

            labelTransportCategoryValue.DataBindings.Add("Text", singlePackingViewModel, "TransportCategory", false, DataSourceUpdateMode.OnPropertyChanged);
            labelExemptionQuantitySumValue.DataBindings.Add("Text", singlePackingViewModel, "ExemptionQuantitySum", false, DataSourceUpdateMode.OnPropertyChanged);
            labelExemptionQuantitySumValue.DataBindings.Add("BackColor", singlePackingViewModel, "ExemptionQuantityStateColor", false, DataSourceUpdateMode.OnPropertyChanged);
            pictureBoxExemptionQuantityState.DataBindings.Add("Image", singlePackingViewModel, "ExemptionQuantityStateImage", false, DataSourceUpdateMode.OnPropertyChanged);

            numericUpDownCountOfOuterPacking.DataBindings.Add("Value", singlePackingViewModel, "CountOfPackages", false, DataSourceUpdateMode.OnPropertyChanged);

            checkBoxUseRuleCargoAircraftOnly.DataBindings.Add("Enabled", singlePackingViewModel, "HasCargoAircraftOnly", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxUseRuleCargoAircraftOnly.DataBindings.Add("Checked", singlePackingViewModel, "UseCargoAircraftOnlyRule", false, DataSourceUpdateMode.OnPropertyChanged);

            textBoxPreviewShippingPaperEntry.DataBindings.Add("Text", singlePackingViewModel, "PreviewShippingPaperEntry", false, DataSourceUpdateMode.OnPropertyChanged);

            checkBoxLithiumBatteryShipmentModeIB.DataBindings.Add("Enabled", singlePackingViewModel, "IsLithiumBattery", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxLithiumBatteryShipmentModeIB.DataBindings.Add("Checked", singlePackingViewModel, "LithiumBatteryShipmentModeIB", false, DataSourceUpdateMode.OnPropertyChanged);

            // OK stays disabled while the view model reports that a per-package limit is exceeded.
            buttonOk.DataBindings.Add("Enabled", singlePackingViewModel, "LimitsPerPackageNotExceeded", false, DataSourceUpdateMode.OnPropertyChanged);
            
            // Attached only after the initial SelectedItem assignments above, so these handlers
            // react to user changes alone.
            comboBoxNetWeightUnit.SelectedValueChanged += new EventHandler(comboBoxNetWeightUnit_SelectedValueChanged);
            comboBoxNetVolumeUnit.SelectedValueChanged += new EventHandler(comboBoxNetVolumeUnit_SelectedValueChanged);
            comboBoxGrossWeightUnit.SelectedValueChanged += new EventHandler(comboBoxGrossWeightUnit_SelectedValueChanged);
            comboBoxNetExplosiveMassUnit.SelectedValueChanged += new EventHandler(comboBoxNetExplosiveMassUnit_SelectedValueChanged);
            
            // Ordering matters: HideUnusedControls sets visibility from the transport mode, then
            // SetDynamicallyUsedControls overrides part of it (the rules title and lithium
            // controls) based on the current dangerous good.
            SetDangerousGoodLabels();
            HideUnusedControls();
            SetDynamicallyUsedControls();

            // Unsubscribed again in FormClosing once the close is not cancelled.
            singlePackingViewModel.DangerousGoodLabelListChanged += new EventHandler(DangerousGoodLabelListChanged);
            singlePackingViewModel.LithiumBatteryShipmentModeChanged += new EventHandler(LithiumBatteryShipmentModeChanged);
        }

        /// <summary>
        /// Builds the title from basicWindowText. When article number and name are both non-empty
        /// they win; otherwise the second space-separated word of the dangerous-good description is
        /// shown after "UN". Example: a description "A B C" gives basicWindowText + " - UN B". When
        /// neither applies, the title is reset to basicWindowText alone.
        /// </summary>
        private void SetWindowText()
        {
            string suffix = "";
            if ((!String.IsNullOrEmpty(singlePackingViewModel.ArticleNumber)) && (!String.IsNullOrEmpty(singlePackingViewModel.ArticleName)))
            {
                suffix = " - " + singlePackingViewModel.ArticleNumber + " " + singlePackingViewModel.ArticleName;
            } 
            else if (!(String.IsNullOrEmpty(singlePackingViewModel.DangerousGoodShortDescription)))
            {
                suffix = " - UN " + singlePackingViewModel.DangerousGoodShortDescription.Split(' ')[1];
            }

            Text = basicWindowText + suffix;
        }
        
        /// <summary>
        /// Items.AddRange appends, so a second call would duplicate every symbol. It runs once,
        /// from SetDataBinding. Unit.GetWeight(0) and Unit.GetVolume(0) serve only to obtain the
        /// unit type whose symbols are listed; the weight list fills three boxes.
        /// </summary>
        private void SetComboBoxListItems()
        {
            comboBoxNetWeightUnit.Items.AddRange(Unit.GetSymbolList(Unit.GetWeight(0).Type));
            comboBoxNetVolumeUnit.Items.AddRange(Unit.GetSymbolList(Unit.GetVolume(0).Type));
            comboBoxGrossWeightUnit.Items.AddRange(Unit.GetSymbolList(Unit.GetWeight(0).Type));
            comboBoxNetExplosiveMassUnit.Items.AddRange(Unit.GetSymbolList(Unit.GetWeight(0).Type));
        }

        /// <summary>
        /// Parse converter, from the control's SelectedIndex to the view model's group string.
        /// Example: with SegregationGroups ["A","B"], index 1 stores "B", and index -1 (no
        /// selection) stores an empty string.
        /// </summary>
        private void SelectedIndexToSegregationGroup(object sender, ConvertEventArgs cevent)
        {
            if ((int)cevent.Value < 0)
            {
                cevent.Value = String.Empty;
            }
            else
            {
                cevent.Value = singlePackingViewModel.SegregationGroups[(int)cevent.Value];
            }
        }

        /// <summary>
        /// Format converter, the reverse direction. A group string that is not in
        /// SegregationGroups, including an empty one, yields -1, which clears the selection.
        /// </summary>
        private void SegregationGroupToSelectedIndex(object sender, ConvertEventArgs cevent)
        {
            cevent.Value = Array.IndexOf(singlePackingViewModel.SegregationGroups, cevent.Value.ToString());
        }

        /// <summary>
        /// Rebuilds the packaging type and UN code bindings for one of two modes: free-text type,
        /// or list-selected type plus code. It clears existing bindings first, so repeated
        /// switching does not stack bindings or converters. InitialBinding false, as passed by the
        /// checkbox handler, also resets the view model to the default packaging or clears the
        /// code.
        /// </summary>
        private void SetOuterPackagingDataBinding(Boolean UseAlternativePackagingType, Boolean InitialBinding = true)
        {
            comboBoxOuterPackagingTypeName.DataBindings.Clear();
            comboBoxOuterPackagingTypeUnCode.DataBindings.Clear();

            if (UseAlternativePackagingType)
            {
                // Detaching the list before switching to Simple style lets the box act as a
                // free-text field bound to Text.
                comboBoxOuterPackagingTypeName.DataSource = null;
                comboBoxOuterPackagingTypeName.DropDownStyle = ComboBoxStyle.Simple;
                comboBoxOuterPackagingTypeName.DataBindings.Add("Text", singlePackingViewModel, "OuterPackingType", false, DataSourceUpdateMode.OnPropertyChanged);
                comboBoxOuterPackagingTypeUnCode.Text = string.Empty;
                comboBoxOuterPackagingTypeUnCode.Visible = false;
                // In free-text mode no UN code applies, so the stored code is cleared along with
                // the hidden box.
                singlePackingViewModel.OuterPackingUnCode = string.Empty;
            }
            else
            {
                comboBoxOuterPackagingTypeName.DropDownStyle = ComboBoxStyle.DropDownList;
                // DataSource is bound before SelectedIndex, so the index resolves against the
                // loaded list. The SelectedIndex binding then sits at index 1, which the next two
                // lines rely on.
                comboBoxOuterPackagingTypeName.DataBindings.Add("DataSource", singlePackingViewModel, "OuterPackagingTypes", false, DataSourceUpdateMode.OnPropertyChanged);
                comboBoxOuterPackagingTypeName.DataBindings.Add("SelectedIndex", singlePackingViewModel, "OuterPackingType", true, DataSourceUpdateMode.OnPropertyChanged);
                comboBoxOuterPackagingTypeName.DataBindings[1].Parse += new ConvertEventHandler(SelectedIndexToOuterPackingType);
                comboBoxOuterPackagingTypeName.DataBindings[1].Format += new ConvertEventHandler(OuterPackingTypeToSelectedIndex);

                if (!InitialBinding)
                {
                    // Only on a user switch back to the list is the type replaced with the default
                    // code's localized singular name. The initial binding keeps the saved value.
                    singlePackingViewModel.OuterPackingType = PackageCode.Get(DefaultPackagingUnCode).PackageType.NameSingular.CurrentCulture;
                }

                comboBoxOuterPackagingTypeUnCode.DataBindings.Add("DataSource", singlePackingViewModel, "OuterPackagingUnCodes", false, DataSourceUpdateMode.OnPropertyChanged);
                comboBoxOuterPackagingTypeUnCode.DataBindings.Add("SelectedIndex", singlePackingViewModel, "OuterPackingUnCode", true, DataSourceUpdateMode.OnPropertyChanged);
                comboBoxOuterPackagingTypeUnCode.DataBindings[1].Parse += new ConvertEventHandler(SelectedIndexToOuterPackingUnCode);
                comboBoxOuterPackagingTypeUnCode.DataBindings[1].Format += new ConvertEventHandler(OuterPackingUnCodeToSelectedIndex);
                comboBoxOuterPackagingTypeUnCode.Visible = true;

                if (!InitialBinding)
                {
                    singlePackingViewModel.OuterPackingUnCode = DefaultPackagingUnCode;
                }
            }

            // Re-added in both modes, because the Clear calls at the top removed the Enabled
            // bindings too.
            comboBoxOuterPackagingTypeName.DataBindings.Add("Enabled", singlePackingViewModel, "AcceptChangeDangerousGood", false, DataSourceUpdateMode.OnPropertyChanged);
            comboBoxOuterPackagingTypeUnCode.DataBindings.Add("Enabled", singlePackingViewModel, "AcceptChangeDangerousGood", true, DataSourceUpdateMode.OnPropertyChanged);            
        }

        /// <summary>
        /// Maps a packaging type index to its list entry; -1 maps to an empty string.
        /// </summary>
        private void SelectedIndexToOuterPackingType(object sender, ConvertEventArgs cevent)
        {
            if ((int)cevent.Value < 0)
            {
                cevent.Value = String.Empty;
            }
            else
            {
                cevent.Value = singlePackingViewModel.OuterPackagingTypes[(int)cevent.Value];
            }
        }

        /// <summary>
        /// Unknown or free-text types give -1, so the list shows no selection.
        /// </summary>
        private void OuterPackingTypeToSelectedIndex(object sender, ConvertEventArgs cevent)
        {
            cevent.Value = Array.IndexOf(singlePackingViewModel.OuterPackagingTypes, cevent.Value.ToString());
        }

        /// <summary>
        /// Stores only the text before the first space of the chosen entry. Example: an entry "AB
        /// Alpha" stores "AB".
        /// </summary>
        private void SelectedIndexToOuterPackingUnCode(object sender, ConvertEventArgs cevent)
        {
            if ((int)cevent.Value < 0)
            {
                cevent.Value = String.Empty;
            }
            else
            {
                cevent.Value = singlePackingViewModel.OuterPackagingUnCodes[(int)cevent.Value].Split(' ')[0];
            }
        }

        /// <summary>
        /// Ignores the incoming value and searches with the view model's OuterPackingUnCode
        /// instead: it takes the first list entry starting with that code, then that entry's index.
        /// Example: code "AB" matches "AB Alpha", giving its index. If no entry matches, Find
        /// returns null and IndexOf gives -1.
        /// </summary>
        private void OuterPackingUnCodeToSelectedIndex(object sender, ConvertEventArgs cevent)
        {
            cevent.Value = Array.IndexOf(singlePackingViewModel.OuterPackagingUnCodes, Array.Find(singlePackingViewModel.OuterPackagingUnCodes, item => item.StartsWith(singlePackingViewModel.OuterPackingUnCode)));
        }
                        
        private void HideUnusedControls()
        {
            // Hide unused controls
            if (singlePackingViewModel.TransportMode != TransportMode.Road)
            {
                // Everything in this block lives in row 18, which is collapsed to height 0 so that
                // no empty space is left.
                labelTransportCategoryAndExemptionQuantity.Visible = false;
                labelTransportCategoryValue.Visible = false;
                labelSeparatorTransportCategoryExemptionQuantitySum.Visible = false;
                labelExemptionQuantitySumValue.Visible = false;
                pictureBoxExemptionQuantityState.Visible = false;
                tableLayoutPanelFields.RowStyles[18].Height = 0;
            }

            if (singlePackingViewModel.TransportMode != TransportMode.Sea)
            {
                labelFlashpoint.Visible = false;
                textIOFlashpoint.Visible = false;
                labelFlashpointUnit.Visible = false;
                checkBoxHasNoFlashpoint.Visible = false;
                // Rows 7 (flashpoint) and 8 (segregation group) are collapsed for every mode
                // except sea.
                tableLayoutPanelFields.RowStyles[7].Height = 0;

                labelSegregationGroup.Visible = false;
                comboBoxSegregationGroup.Visible = false;
                tableLayoutPanelFields.RowStyles[8].Height = 0;
            }

            if (singlePackingViewModel.TransportMode != TransportMode.Air)
            {
                labelTitleRules.Visible = false;
                labelUseRuleAir.Visible = false;
                checkBoxUseRuleCargoAircraftOnly.Visible = false;
                labelLithiumbatteryShippingMode.Visible = false;
                checkBoxLithiumBatteryShipmentModeIB.Visible = false;
                // Row 21 with the lithium battery option is not collapsed here. Its controls are
                // hidden now and may be shown again by SetDynamicallyUsedControls.
                tableLayoutPanelFields.RowStyles[19].Height = 0;
                tableLayoutPanelFields.RowStyles[20].Height = 0;
            }
            
            if (singlePackingViewModel.TransportMode == TransportMode.Air)
            {
                labelAdditionalProperties.Visible = false;
                checkBoxIsEnvironmentallyHazardous.Visible = false;
                tableLayoutPanelFields.RowStyles[6].Height = 0;
            }
        }

        /// <summary>
        /// Shows or hides the controls that depend on the current dangerous good, not on the
        /// transport mode. It runs at startup and again after the article or dangerous good
        /// changes.
        /// </summary>
        private void SetDynamicallyUsedControls()
        {
            // Volume input is shown only when the dangerous good's applicable quantity unit is a
            // volume.
            Boolean UseVolumeLimit = this.singlePackingViewModel.GetDangerousGood().ApplicableQuantityUnit.IsVolume();
            textIONetVolumeValue.Visible = UseVolumeLimit;
            comboBoxNetVolumeUnit.Visible = UseVolumeLimit;

            Boolean NetExplosiveMassRequired = this.singlePackingViewModel.GetDangerousGood().IsNetExplosiveMassRequired;
            linkLabelNetExplosiveMass.Visible = NetExplosiveMassRequired;
            textIONetExplosiveMassValue.Visible = NetExplosiveMassRequired;
            comboBoxNetExplosiveMassUnit.Visible = NetExplosiveMassRequired;

            if (NetExplosiveMassRequired)
            {
                // Restores the saved height (taken from row 15), because a previous dangerous good
                // may have collapsed this row to 0.
                this.tableLayoutPanelFields.RowStyles[17].Height = this.netExplosiveMassRowHeight;
            }
            else
            {
                this.tableLayoutPanelFields.RowStyles[17].Height = 0;
            }

            // Limits depend on the dangerous good just evaluated, so they are recomputed here.
            SetQuantityLimits();

            // True only for air transport with a lithium battery. This also overrides the rules
            // title visibility set in HideUnusedControls.
            Boolean LithiumBatteryShipmentMode = (this.singlePackingViewModel.TransportMode == TransportMode.Air) && (this.singlePackingViewModel.IsLithiumBattery);
            labelTitleRules.Visible = LithiumBatteryShipmentMode;
            labelLithiumbatteryShippingMode.Visible = LithiumBatteryShipmentMode;
            checkBoxLithiumBatteryShipmentModeIB.Visible = LithiumBatteryShipmentMode;
        }

        /// <summary>
        /// Shared by all three link labels. The glossary key is the linked part of the label text,
        /// not the whole text. Example: Text "See XY" with LinkArea start 4 and length 2 looks up
        /// "XY".
        /// </summary>
        private void linkLabel_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            FormGlossaryItem form = new FormGlossaryItem(GlossaryItem.Get((sender as LinkLabel).Text.Substring((sender as LinkLabel).LinkArea.Start, (sender as LinkLabel).LinkArea.Length)));
            form.ShowDialog();
            form.Dispose();
        }
        
        private void buttonChangeArticle_Click(object sender, EventArgs e)
        {
            // Opens the article list with ID 0 and empty filters. After OK, the title and
            // dependent controls are refreshed from the view model's current state.
            var form = new FormObjectList(typeof(ArticleItem), 0, "", "");
            if (form.ShowDialog() == DialogResult.OK)
            {
                SetWindowText();
                SetDynamicallyUsedControls();
            }
        }

        private void buttonChangeDangerousGood_Click(object sender, EventArgs e)
        {
            // The object list shows the dangerous-good type for this transport mode, with the
            // current dangerous good's ID passed in.
            var form = new FormObjectList(DangerousGoods.GetType(singlePackingViewModel.TransportMode), singlePackingViewModel.GetDangerousGood().ID, "", "");
            form.ShowDialog();

            // A SelectedObjectId above 0 means something was picked. Otherwise the packing keeps
            // its dangerous good.
            if (form.SelectedObjectId > 0)
            {
                IDangerousGood dangerousGood = DangerousGoods.Get(form.SelectedObjectId, singlePackingViewModel.TransportMode);
                // Forbidden goods are rejected with an error message and never reach the view
                // model.
                if (dangerousGood.TransportStatus == TransportStatus.FORBIDDEN)
                {
                    TELTATRA.PELSALIA.Base.App.Message.ShowError(Resources.Message_ForbiddenToTransport + "!");
                }
                else
                {
                    singlePackingViewModel.SetDangerousGood(dangerousGood);
                    // Visibility and limits depend on the new dangerous good, so they are
                    // recomputed after SetDangerousGood.
                    SetDynamicallyUsedControls();
                }
            }

            form.Dispose();
        }        

        /// <summary>
        /// Click fires after the box has toggled, so Checked already holds the new state.
        /// Unchecking clears both the flag and the stored name.
        /// </summary>
        private void checkBoxUseAlternativeProperShippingName_Click(object sender, EventArgs e)
        {
            if (checkBoxUseAlternativeProperShippingName.Checked)
            {
                singlePackingViewModel.SetDefaultAlternativeProperShippingName();
            }
            else
            {
                singlePackingViewModel.UseAlternativeProperShippingName = false;
                singlePackingViewModel.AlternativeProperShippingName = string.Empty;
            }
        }

        private void checkBoxUseAlternativePackagingType_Click(object sender, EventArgs e)
        {
            // Passes false so the mode switch also resets the view model's packaging type and
            // code.
            SetOuterPackagingDataBinding(checkBoxUseAlternativePackagingType.Checked, false);
        }

        private void comboBoxNetWeightUnit_SelectedValueChanged(object sender, System.EventArgs e)
        {
            // SelectedItem is a symbol string from SetComboBoxListItems; this copies it into the
            // view model, since the box itself is not bound.
            this.singlePackingViewModel.NetWeightUnitSymbol = this.comboBoxNetWeightUnit.SelectedItem.ToString();
        }

        private void comboBoxNetVolumeUnit_SelectedValueChanged(object sender, System.EventArgs e)
        {
            this.singlePackingViewModel.NetVolumeUnitSymbol = this.comboBoxNetVolumeUnit.SelectedItem.ToString();
        }       

        private void comboBoxGrossWeightUnit_SelectedValueChanged(object sender, System.EventArgs e)
        {
            this.singlePackingViewModel.GrossWeightUnitSymbol = this.comboBoxGrossWeightUnit.SelectedItem.ToString();
        }

        private void comboBoxNetExplosiveMassUnit_SelectedValueChanged(object sender, System.EventArgs e)
        {
            this.singlePackingViewModel.NetExplosiveMassUnitSymbol = this.comboBoxNetExplosiveMassUnit.SelectedItem.ToString();
        }

        private void radioButtonQuantityTotal_CheckedChanged(object sender, EventArgs e)
        {
            // Only the total option is bound to the view model, so the per-article option is kept
            // as its inverse. This includes changes that arrive through the binding.
            this.radioButtonQuantityPerArticle.Checked = !this.radioButtonQuantityTotal.Checked;
        }

        private void pictureBoxLabel_Click(object sender, System.EventArgs e)
        {
            // Tag holds the DangerousGoodLabel that SetDangerousGoodLabels stored with the image.
            FormLabel form = new FormLabel((DangerousGoodLabel)(sender as PictureBox).Tag);
            form.ShowDialog();
            form.Dispose();
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        private void buttonOk_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
        }

        private void FormSinglePacking_FormClosing(object sender, FormClosingEventArgs e)
        {
            // DialogResult is OK when the OK button closed the form, because the designer sets its
            // DialogResult.
            if (DialogResult == DialogResult.OK)
            {
                // The form's AutoValidate is disabled, so field validation runs only here, across
                // all children.
                Boolean ValidInput = this.ValidateChildren();
                if (ValidInput)
                {
                    this.singlePackingViewModel.SaveChanges();
                    this.singlePackingViewModel.Dispose();
                }
                else
                {
                    TELTATRA.PELSALIA.Base.App.Message.ShowMissingMandatoryInput();
                    // Cancelling keeps the dialog open, with nothing saved and the view model
                    // still alive.
                    e.Cancel = true;
                }
            }
            else
            {
                this.singlePackingViewModel.Dispose();
                this.singlePackingViewModel.UndoChanges();
            }
            
            // The subscriptions are removed and the form disposed only when the close actually
            // proceeds.
            if (!e.Cancel)
            {
                this.singlePackingViewModel.DangerousGoodLabelListChanged -= new EventHandler(DangerousGoodLabelListChanged);
                this.singlePackingViewModel.LithiumBatteryShipmentModeChanged -= new EventHandler(LithiumBatteryShipmentModeChanged);
                Dispose();
            }
        }

        /// <summary>
        /// For air transport, caps net weight and net volume at the cargo-aircraft-only limit when
        /// that field is enabled and mandatory, and writes a help text. A limit of 0 or less
        /// produces the cargo-only text. Both limits at decimal.MaxValue produce infinity signs.
        /// Any other case shows both values. Example: limits 5 and 25 give a maximum of 25 and help
        /// text arguments "5 kg" and "25 kg". Volumes use the same logic with "L".
        /// </summary>
        private void SetQuantityLimits()
        {
            if (singlePackingViewModel.IsNetWeightEnabled && singlePackingViewModel.IsNetWeightMandatory && singlePackingViewModel.TransportMode == TransportMode.Air)
            {
                textIONetWeightValue.MaxValue = singlePackingViewModel.LimitPerPackageCargoAircraftOnlyValue;

                if (singlePackingViewModel.LimitPerPackageValue <= 0)
                {
                    textIONetWeightValue.HelpText = string.Format(Resources.HelpText_LimitPerPackageAirCargoAircraftOnly, string.Format("{0} kg", singlePackingViewModel.LimitPerPackageCargoAircraftOnlyValue));
                }
                else if ((singlePackingViewModel.LimitPerPackageValue == decimal.MaxValue) && (singlePackingViewModel.LimitPerPackageCargoAircraftOnlyValue == decimal.MaxValue))
                {
                    // This could happen if the current dangerous good is an lithium battery, but assigned mode is not IB and limits are undefined.
                    textIONetWeightValue.HelpText = string.Format(Resources.HelpText_LimitPerPackageAirDefault, "∞", "∞");
                }
                else
                {
                    textIONetWeightValue.HelpText = string.Format(Resources.HelpText_LimitPerPackageAirDefault, string.Format("{0} kg", singlePackingViewModel.LimitPerPackageValue), string.Format("{0} kg", singlePackingViewModel.LimitPerPackageCargoAircraftOnlyValue));
                }
            }
            else
            {
                // Outside that case the help text is emptied.
                textIONetWeightValue.HelpText = string.Empty;
            }

            if (singlePackingViewModel.IsNetVolumeEnabled && singlePackingViewModel.IsNetVolumeMandatory && singlePackingViewModel.TransportMode == TransportMode.Air)
            {
                textIONetVolumeValue.MaxValue = singlePackingViewModel.LimitPerPackageCargoAircraftOnlyValue;

                if (singlePackingViewModel.LimitPerPackageValue <= 0)
                {
                    textIONetVolumeValue.HelpText = string.Format(Resources.HelpText_LimitPerPackageAirCargoAircraftOnly, string.Format("{0} L", singlePackingViewModel.LimitPerPackageCargoAircraftOnlyValue));
                }
                else if ((singlePackingViewModel.LimitPerPackageValue == decimal.MaxValue) && (singlePackingViewModel.LimitPerPackageCargoAircraftOnlyValue == decimal.MaxValue))
                {
                    // This could happen if the current dangerous good is an lithium battery, but assigned mode is not IB and limits are undefined.
                    textIONetVolumeValue.HelpText = string.Format(Resources.HelpText_LimitPerPackageAirDefault, "∞", "∞");
                }
                else
                {
                    textIONetVolumeValue.HelpText = string.Format(Resources.HelpText_LimitPerPackageAirDefault, string.Format("{0} L", singlePackingViewModel.LimitPerPackageValue), string.Format("{0} L", singlePackingViewModel.LimitPerPackageCargoAircraftOnlyValue));
                }
            }
            else
            {
                textIONetVolumeValue.HelpText = string.Empty;
            }
        }

        private void DangerousGoodLabelListChanged(object sender, EventArgs e)
        {
            SetDangerousGoodLabels();
        }

        private void LithiumBatteryShipmentModeChanged(object sender, EventArgs e)
        {
            // A lithium battery mode change can change the per-package limits, so the caps and
            // help texts are rebuilt.
            SetQuantityLimits();
        }

        /// <summary>
        /// Fills up to seven picture boxes, located by their names in the fields table, in list
        /// order. Boxes beyond the list length lose their image. Example: two labels fill boxes 1
        /// and 2 and clear 3 to 7. A null list leaves all boxes unchanged, and list entries past
        /// the seventh are not shown.
        /// </summary>
        private void SetDangerousGoodLabels()
        {
            IList<DangerousGoodLabel> LabelImageList = singlePackingViewModel.DangerousGoodLabelImageList;
            if (LabelImageList != null)
            {
                for (int i = 1; i <= 7; i++)
                {
                    if (tableLayoutPanelFields.Controls[string.Format("pictureBoxLabel{0}", i)] is PictureBox pictureBoxLabel)
                    {
                        if (i <= LabelImageList.Count)
                        {
                            pictureBoxLabel.Image = LabelImageList[i - 1].Image;
                            // Stores the label object so that pictureBoxLabel_Click can open it.
                            pictureBoxLabel.Tag = LabelImageList[i - 1];
                        }
                        else
                        {
                            // Only the image is cleared; the Tag keeps any earlier label object.
                            pictureBoxLabel.Image = null;
                        }
                    }
                }
            }
        }
    }
}
