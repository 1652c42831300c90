/*
 * Runs a modal dialog that edits one inner packaging item for a given transport mode through an
 * InnerPackingViewModel. The constructor builds the controls, creates the view model, saves the
 * plain title and one row height, then calls SetDataBinding. SetDataBinding binds each field to a
 * view model property, fills the unit lists and sets their first selections, and then sets row
 * visibility and per-package limits. Choosing another dangerous good, or a change of the
 * lithium-battery shipment mode raised by the view model, runs the visibility and limit steps
 * again. Closing with OK validates the fields and saves, and any other close undoes the edits.
 */
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Common.View;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using TELTATRA.PELSALIA.OBDALIO.View.Models;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using TransportStatus = TELTATRA.PELSALIA.Base.Regulations.TransportState;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    /// <summary>
    /// Modal dialog that edits one inner packaging through InnerPackingViewModel. The controls and
    /// row heights shown depend on the transport mode and the selected dangerous good. Changes are
    /// saved on OK and undone on any other close.
    /// </summary>
    public class FormInnerPacking : Form
    {
        /// <summary>
        /// Created in the constructor from the article item and transport mode. Every binding,
        /// handler and close path reads or writes the item's state through this one instance.
        /// </summary>
        private InnerPackingViewModel innerPackingViewModel;
        /// <summary>
        /// Holds the resource title with no item suffix, so SetWindowText can rebuild the caption
        /// from a fixed base.
        /// </summary>
        private string basicWindowText;
        /// <summary>
        /// Design-time row height saved before any row is collapsed. SetDynamicallyUsedControls
        /// uses it to give the explosive-mass row a nonzero height again when the good needs it.
        /// </summary>
        private float netExplosiveMassRowHeight;

        /// <summary>
        /// Designer component container. Dispose(bool) releases it only when it is not null.
        /// </summary>
        private IContainer components = null;
        private TableLayoutPanel tableLayoutPanelMain;
        private Panel panelOkCancel;
        private Button buttonOk;
        private Button buttonCancel;
        private Panel panelFields;
        private TableLayoutPanel tableLayoutPanelFields;
        private Label labelTitleDetailsInnerPackaging;
        private NumericUpDown numericUpDownCountOfInnerPackaging;
        private textIO textIOInnerPackagingType;
        private Label labelNetQuantity;
        private textIO textIONetWeightValue;
        private textIO textIONetExplosiveMassValue;
        private ComboBox comboBoxNetExplosiveMassUnit;
        private ComboBox comboBoxNetWeightUnit;
        private Label labelGrossWeightQuantity;
        private ComboBox comboBoxGrossWeightUnit;
        private textIO textIOGrossWeightValue;
        private LinkLabel linkLabelNetExplosiveMass;
        private LinkLabel linkLabelInnerPackagingCountAndType;
        private textIO textIONetVolumeValue;
        private ComboBox comboBoxNetVolumeUnit;
        private Label labelTitleArticle;
        private Label labelDangerousGoodIdentification;
        private textIO textIODangerousGoodIdentification;
        private Label labelTechnicalName;
        private Label labelAdditionalProperties;
        private textIO textIOTechnicalName;
        private CheckBox checkBoxIsEnvironmentallyHazardous;
        private Button buttonChangeDangerousGood;
        private textIO textIOAlternativeProperShippingName;
        private CheckBox checkBoxUseAlternativeProperShippingName;
        private LinkLabel linkLabelAlternativeProperShippingName;
        private Label labelFlashpointUnit;
        private textIO textIOFlashpoint;
        private Label labelFlashpoint;
        private Label labelTitleRules;
        private Label labelLithiumbatteryShippingMode;
        private Label labelTransportCategoryAndExemptionQuantity;
        private Label labelTransportCategoryValue;
        private Label labelSeparatorTransportCategoryExemptionQuantitySum;
        private Label labelExemptionQuantitySumValue;
        private PictureBox pictureBoxExemptionQuantityState;
        private CheckBox checkBoxLithiumBatteryShipmentModeIB;
        private CheckBox checkBoxHasNoFlashpoint;
        private Label labelSegregationGroup;
        private ComboBox comboBoxSegregationGroup;

        /// <summary>
        /// The call order matters: controls first, then the view model, then the saved title and
        /// row height, and finally the bindings that use all of them.
        /// </summary>
        public FormInnerPacking(ArticleItem ArticleItem, TransportMode TransportMode)
        {
            // Every control and RowStyle read below is created here, so nothing before this call
            // may touch them.
            InitializeComponent();

            // All edits made in the dialog go through this object. FormClosing later calls either
            // SaveChanges or UndoChanges on it.
            innerPackingViewModel = new InnerPackingViewModel(ArticleItem, TransportMode);
            // Taken after InitializeComponent has applied the resource title. SetWindowText
            // appends to this copy, so repeated calls never stack suffixes.
            basicWindowText = Text;
            // Read before HideUnusedControls or SetDynamicallyUsedControls set any row to 0, so
            // that the explosive-mass row can be given a nonzero height again later.
            netExplosiveMassRowHeight = tableLayoutPanelFields.RowStyles[11].Height;
            // Must come last, because it changes Text and may set row heights to 0, and both
            // values were saved just above.
            SetDataBinding();
        }

        /// <summary>
        /// Each control binding uses OnPropertyChanged, so a control change writes to the view
        /// model at once rather than when focus leaves. The unit combos are the exception: they are
        /// filled, given a starting selection and then wired to handlers by hand.
        /// </summary>
        private void SetDataBinding()
        {
            SetWindowText();
            // The items must exist before the SelectedItem assignments below. A symbol that is not
            // in the list leaves the combo with no selection.
            SetComboBoxListItems();

            // The read-only identification box only shows the description. The good can be changed
            // only through buttonChangeDangerousGood.
            textIODangerousGoodIdentification.DataBindings.Add("Value", innerPackingViewModel, "DangerousGoodShortDescription", false, DataSourceUpdateMode.OnPropertyChanged);
            // The view model decides through AcceptChangeDangerousGood whether the good may be
            // replaced for this item.
            buttonChangeDangerousGood.DataBindings.Add("Enabled", innerPackingViewModel, "AcceptChangeDangerousGood", false, DataSourceUpdateMode.OnPropertyChanged);

            // The Click handler below also writes this property, because checking the box also
            // fills in a default name.
            checkBoxUseAlternativeProperShippingName.DataBindings.Add("Checked", innerPackingViewModel, "UseAlternativeProperShippingName", false, DataSourceUpdateMode.OnPropertyChanged);
            // The same flag both enables the text box and makes it mandatory.
            textIOAlternativeProperShippingName.DataBindings.Add("Enabled", innerPackingViewModel, "UseAlternativeProperShippingName", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOAlternativeProperShippingName.DataBindings.Add("IsMandatoryField", innerPackingViewModel, "UseAlternativeProperShippingName", false, DataSourceUpdateMode.OnPropertyChanged);
            // The name text is bound after its Enabled and IsMandatoryField bindings, so all three
            // follow the same view model state.
            textIOAlternativeProperShippingName.DataBindings.Add("Value", innerPackingViewModel, "AlternativeProperShippingName", false, DataSourceUpdateMode.OnPropertyChanged);

            // The label, the text box's Enabled state and its mandatory flag all follow
            // IsTechnicalNameRequired, so they change together when the dangerous good changes.
            labelTechnicalName.DataBindings.Add("Enabled", innerPackingViewModel, "IsTechnicalNameRequired", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOTechnicalName.DataBindings.Add("Enabled", innerPackingViewModel, "IsTechnicalNameRequired", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOTechnicalName.DataBindings.Add("IsMandatoryField", innerPackingViewModel, "IsTechnicalNameRequired", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOTechnicalName.DataBindings.Add("Value", innerPackingViewModel, "TechnicalName", false, DataSourceUpdateMode.OnPropertyChanged);

            // The box can be toggled only while the view model reports the hazard as optional.
            // Otherwise it only shows IsEnvironmentallyHazardous.
            checkBoxIsEnvironmentallyHazardous.DataBindings.Add("Enabled", innerPackingViewModel, "IsOptionalEnvironmentallyHazardous", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxIsEnvironmentallyHazardous.DataBindings.Add("Checked", innerPackingViewModel, "IsEnvironmentallyHazardous", false, DataSourceUpdateMode.OnPropertyChanged);

            // The flashpoint value is stored in LowerFlashpoint. Its box is enabled by
            // IsFlashpointEnabled, a flag separate from the one that drives the no-flashpoint
            // check box below.
            textIOFlashpoint.DataBindings.Add("Enabled", innerPackingViewModel, "IsFlashpointEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOFlashpoint.DataBindings.Add("Value", innerPackingViewModel, "LowerFlashpoint", false, DataSourceUpdateMode.OnPropertyChanged);
            // The no-flashpoint box is enabled by IsFlashpointRequired. Both flashpoint controls
            // are hidden outside road transport by HideUnusedControls.
            checkBoxHasNoFlashpoint.DataBindings.Add("Enabled", innerPackingViewModel, "IsFlashpointRequired", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxHasNoFlashpoint.DataBindings.Add("Checked", innerPackingViewModel, "HasNoFlashpoint", false, DataSourceUpdateMode.OnPropertyChanged);

            // The segregation group is bound only for road transport. For other modes
            // HideUnusedControls hides it.
            if (innerPackingViewModel.TransportMode == TransportMode.Road)
            {
                // The combo is enabled only when the view model marks the segregation group as
                // optional.
                comboBoxSegregationGroup.DataBindings.Add("Enabled", innerPackingViewModel, "IsOptionalSegregationGroup", false, DataSourceUpdateMode.OnPropertyChanged);
                // DataSource is bound before SelectedIndex so that the index is applied against
                // the loaded list.
                comboBoxSegregationGroup.DataBindings.Add("DataSource", innerPackingViewModel, "SegregationGroups", false, DataSourceUpdateMode.OnPropertyChanged);
                comboBoxSegregationGroup.DataBindings.Add("SelectedIndex", innerPackingViewModel, "SegregationGroup", true, DataSourceUpdateMode.OnPropertyChanged);
                // DataBindings[2] is the SelectedIndex binding only because it is the third Add on
                // this combo. Reordering the Adds above attaches these converters to the wrong
                // binding. Formatting is enabled on that binding so that Format and Parse are
                // raised.
                comboBoxSegregationGroup.DataBindings[2].Parse += SelectedIndexToSegregationGroup;
                comboBoxSegregationGroup.DataBindings[2].Format += SegregationGroupToSelectedIndex;
            }

            // The designer restricts the count to the range 1 to 9999.
            numericUpDownCountOfInnerPackaging.DataBindings.Add("Value", innerPackingViewModel, "CountOfArticles", false, DataSourceUpdateMode.OnPropertyChanged);
            // The packaging type text goes to PackagingType, and whether it must be filled in
            // comes from IsPackagingTypeMandatory.
            textIOInnerPackagingType.DataBindings.Add("Value", innerPackingViewModel, "PackagingType", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOInnerPackagingType.DataBindings.Add("IsMandatoryField", innerPackingViewModel, "IsPackagingTypeMandatory", false, DataSourceUpdateMode.OnPropertyChanged);

            textIONetWeightValue.DataBindings.Add("IsMandatoryField", innerPackingViewModel, "IsNetWeightMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            // The numeric boxes bind their decimal Number property, not the Value text used by the
            // name fields.
            textIONetWeightValue.DataBindings.Add("Number", innerPackingViewModel, "NetWeightValue", false, DataSourceUpdateMode.OnPropertyChanged);
            // This is a one-time assignment, not a binding. Later user choices reach the view
            // model only through comboBoxNetWeightUnit_SelectedValueChanged.
            comboBoxNetWeightUnit.SelectedItem = innerPackingViewModel.NetWeightUnitSymbol;

            // Volume visibility is bound to IsNetVolumeMandatory here. SetDynamicallyUsedControls
            // also sets Visible directly from the good's quantity unit, so both paths affect what
            // the user sees.
            textIONetVolumeValue.DataBindings.Add("Visible", innerPackingViewModel, "IsNetVolumeMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            comboBoxNetVolumeUnit.DataBindings.Add("Visible", innerPackingViewModel, "IsNetVolumeMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetVolumeValue.DataBindings.Add("IsMandatoryField", innerPackingViewModel, "IsNetVolumeMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetVolumeValue.DataBindings.Add("Number", innerPackingViewModel, "NetVolumeValue", false, DataSourceUpdateMode.OnPropertyChanged);
            // If NetVolumeUnitSymbol is not among the added symbols, the combo starts with no
            // selection.
            comboBoxNetVolumeUnit.SelectedItem = innerPackingViewModel.NetVolumeUnitSymbol;

            textIOGrossWeightValue.DataBindings.Add("IsMandatoryField", innerPackingViewModel, "IsGrossWeightMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOGrossWeightValue.DataBindings.Add("Number", innerPackingViewModel, "GrossWeightValue", false, DataSourceUpdateMode.OnPropertyChanged);
            comboBoxGrossWeightUnit.SelectedItem = innerPackingViewModel.GrossWeightUnitSymbol;

            // The link, the value box and the unit combo are all enabled by one flag, and the
            // value box is also mandatory only under that flag.
            linkLabelNetExplosiveMass.DataBindings.Add("Enabled", innerPackingViewModel, "IsNetExplosiveMassMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetExplosiveMassValue.DataBindings.Add("Enabled", innerPackingViewModel, "IsNetExplosiveMassMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            comboBoxNetExplosiveMassUnit.DataBindings.Add("Enabled", innerPackingViewModel, "IsNetExplosiveMassMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetExplosiveMassValue.DataBindings.Add("IsMandatoryField", innerPackingViewModel, "IsNetExplosiveMassMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            textIONetExplosiveMassValue.DataBindings.Add("Number", innerPackingViewModel, "NetExplosiveMassValue", false, DataSourceUpdateMode.OnPropertyChanged);
            // Same one-time selection as the other unit combos. No handler is attached yet, so
            // this does not write back.
            comboBoxNetExplosiveMassUnit.SelectedItem = innerPackingViewModel.NetExplosiveMassUnitSymbol;

            // The transport category and exemption-quantity sum are display-only labels, so in
            // practice these bindings only flow from the view model.
            labelTransportCategoryValue.DataBindings.Add("Text", innerPackingViewModel, "TransportCategory", false, DataSourceUpdateMode.OnPropertyChanged);
            labelExemptionQuantitySumValue.DataBindings.Add("Text", innerPackingViewModel, "ExemptionQuantitySum", false, DataSourceUpdateMode.OnPropertyChanged);
            // The label's background colour and the picture's image both follow the
            // exemption-quantity state, so the colour and the icon change together.
            labelExemptionQuantitySumValue.DataBindings.Add("BackColor", innerPackingViewModel, "ExemptionQuantityStateColor", false, DataSourceUpdateMode.OnPropertyChanged);
            pictureBoxExemptionQuantityState.DataBindings.Add("Image", innerPackingViewModel, "ExemptionQuantityStateImage", false, DataSourceUpdateMode.OnPropertyChanged);

            // The lithium check box is enabled only for a lithium battery. Its visibility is
            // decided separately in SetDynamicallyUsedControls.
            checkBoxLithiumBatteryShipmentModeIB.DataBindings.Add("Enabled", innerPackingViewModel, "IsLithiumBattery", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxLithiumBatteryShipmentModeIB.DataBindings.Add("Checked", innerPackingViewModel, "LithiumBatteryShipmentModeIB", false, DataSourceUpdateMode.OnPropertyChanged);

            // OK stays disabled while a per-package limit is exceeded.
            buttonOk.DataBindings.Add("Enabled", innerPackingViewModel, "LimitsPerPackageNotExceeded", false, DataSourceUpdateMode.OnPropertyChanged);

            // Attached after the SelectedItem assignments above, so the initial selections do not
            // write back into the view model.
            comboBoxNetWeightUnit.SelectedValueChanged += comboBoxNetWeightUnit_SelectedValueChanged;
            // The three remaining unit combos get the same late wiring as the net weight combo
            // above.
            comboBoxNetVolumeUnit.SelectedValueChanged += comboBoxNetVolumeUnit_SelectedValueChanged;
            comboBoxGrossWeightUnit.SelectedValueChanged += comboBoxGrossWeightUnit_SelectedValueChanged;
            comboBoxNetExplosiveMassUnit.SelectedValueChanged += comboBoxNetExplosiveMassUnit_SelectedValueChanged;

            HideUnusedControls();
            // Runs after HideUnusedControls and overwrites row 12's height and the visibility of
            // the air rule controls, so its result wins.
            SetDynamicallyUsedControls();
            // Runs after layout so that MaxValue and HelpText reflect the good and transport mode
            // the view model holds at start.
            SetQuantityLimits();

            // Subscribed last, after all limits are first set. FormClosing removes it on the
            // OK-and-valid path before disposing.
            innerPackingViewModel.LithiumBatteryShipmentModeChanged += LithiumBatteryShipmentModeChanged;
        }

        /// <summary>
        /// Parse direction, control to view model: turns the combo index into the group string. For
        /// example, index 1 becomes SegregationGroups[1].
        /// </summary>
        private void SelectedIndexToSegregationGroup(object sender, ConvertEventArgs cevent)
        {
            // SelectedIndex -1 means nothing is selected, and it is stored as an empty group.
            if ((int)cevent.Value < 0)
            {
                cevent.Value = string.Empty;
                return;
            }

            // The index is used against the same SegregationGroups array that is bound as the
            // combo's DataSource, so positions match.
            cevent.Value = innerPackingViewModel.SegregationGroups[(int)cevent.Value];
        }

        /// <summary>
        /// Format direction, view model to control: finds the stored group string in
        /// SegregationGroups. For example, a group equal to SegregationGroups[2] gives index 2.
        /// </summary>
        private void SegregationGroupToSelectedIndex(object sender, ConvertEventArgs cevent)
        {
            // An empty or unknown group yields -1, which shows the combo with no selection.
            cevent.Value = System.Array.IndexOf(innerPackingViewModel.SegregationGroups, cevent.Value.ToString());
        }

        /// <summary>
        /// Handler for the view model's LithiumBatteryShipmentModeChanged event, subscribed at the
        /// end of SetDataBinding.
        /// </summary>
        private void LithiumBatteryShipmentModeChanged(object sender, System.EventArgs args)
        {
            // The shipment mode changes the applicable per-package limits, so the caps and help
            // texts are rebuilt.
            SetQuantityLimits();
        }

        /// <summary>
        /// Builds the caption as basicWindowText plus an optional item suffix.
        /// </summary>
        private void SetWindowText()
        {
            // Stays empty when neither source has text, which leaves just the base title.
            var ItemDescription = "";

            // Article number and name take precedence. The dangerous-good description is used only
            // when either of them is empty.
            if (!string.IsNullOrEmpty(innerPackingViewModel.ArticleNumber) && !string.IsNullOrEmpty(innerPackingViewModel.ArticleName))
            {
                // For example, article number "100" and name "Box" give " - 100 Box".
                ItemDescription = " - " + innerPackingViewModel.ArticleNumber + " " + innerPackingViewModel.ArticleName;
            }
            else if (!string.IsNullOrEmpty(innerPackingViewModel.DangerousGoodShortDescription))
            {
                // Takes the second space-separated token, so the description must contain a space.
                // For example, "abc 1234 def" gives " - UN 1234".
                ItemDescription = " - UN " + innerPackingViewModel.DangerousGoodShortDescription.Split(' ')[1];
            }

            // Always starts from the saved base, so calling this again replaces the suffix rather
            // than adding another.
            Text = basicWindowText + ItemDescription;
        }

        /// <summary>
        /// The net weight, gross weight and explosive mass combos get weight symbols, and the
        /// volume combo gets volume symbols. This runs once, so calling it again would list each
        /// symbol twice.
        /// </summary>
        private void SetComboBoxListItems()
        {
            // The items are symbol strings. The SelectedItem assignments and the
            // SelectedValueChanged handlers both rely on that, comparing and reading them as
            // strings.
            comboBoxNetWeightUnit.Items.AddRange(Unit.GetSymbolList(Unit.GetWeight().Type));
            comboBoxNetVolumeUnit.Items.AddRange(Unit.GetSymbolList(Unit.GetVolume().Type));
            comboBoxGrossWeightUnit.Items.AddRange(Unit.GetSymbolList(Unit.GetWeight().Type));
            comboBoxNetExplosiveMassUnit.Items.AddRange(Unit.GetSymbolList(Unit.GetWeight().Type));
        }

        /// <summary>
        /// Only hides controls and zeroes row heights, and never restores them. The three mode
        /// checks are independent, so road, air and other modes each get their own mix of hidden
        /// rows.
        /// </summary>
        private void HideUnusedControls()
        {
            // Without an exemption quantity, the transport category and exemption-quantity display
            // is removed.
            if (!innerPackingViewModel.HasExemptionQuantity)
            {
                this.labelTransportCategoryAndExemptionQuantity.Visible = false;
                this.labelTransportCategoryValue.Visible = false;
                this.labelSeparatorTransportCategoryExemptionQuantitySum.Visible = false;
                this.labelExemptionQuantitySumValue.Visible = false;
                this.pictureBoxExemptionQuantityState.Visible = false;

                // Zero height is what removes the gap left by the hidden controls.
                this.tableLayoutPanelFields.RowStyles[12].Height = 0;
            }

            // The flashpoint and segregation-group controls apply only to road transport. This
            // matches the road-only binding of the segregation combo.
            if (innerPackingViewModel.TransportMode != TransportMode.Road)
            {
                this.labelFlashpoint.Visible = false;
                this.textIOFlashpoint.Visible = false;
                this.labelFlashpointUnit.Visible = false;
                this.checkBoxHasNoFlashpoint.Visible = false;

                this.labelSegregationGroup.Visible = false;
                this.comboBoxSegregationGroup.Visible = false;

                // Hiding the controls alone would leave blank rows. Zero height collapses rows 6
                // and 7, which hold the flashpoint and segregation-group controls. These indices
                // must follow the designer's row layout.
                this.tableLayoutPanelFields.RowStyles[6].Height = 0;
                this.tableLayoutPanelFields.RowStyles[7].Height = 0;
            }

            // The rules title and lithium-battery controls are removed for every mode other than
            // air.
            if (innerPackingViewModel.TransportMode != TransportMode.Air)
            {
                labelTitleRules.Visible = false;
                labelLithiumbatteryShippingMode.Visible = false;
                checkBoxLithiumBatteryShipmentModeIB.Visible = false;

                // Rows 14 and 15 hold the rules title and the lithium-battery controls.
                tableLayoutPanelFields.RowStyles[14].Height = 0;
                tableLayoutPanelFields.RowStyles[15].Height = 0;
            }

            // For air, the additional-properties label and the environmental-hazard check box are
            // removed instead.
            if (innerPackingViewModel.TransportMode == TransportMode.Air)
            {
                this.labelAdditionalProperties.Visible = false;
                this.checkBoxIsEnvironmentallyHazardous.Visible = false;

                // Row 5 holds the environmentally-hazardous check box.
                this.tableLayoutPanelFields.RowStyles[5].Height = 0;
            }
        }

        /// <summary>
        /// Depends on the currently selected dangerous good. buttonChangeDangerousGood_Click calls
        /// it again after a successful change, so the layout follows the new good.
        /// </summary>
        private void SetDynamicallyUsedControls()
        {
            // The volume fields appear only when the dangerous good's applicable quantity unit is
            // a volume.
            bool enableNetVolumeControls = innerPackingViewModel.GetDangerousGood().ApplicableQuantityUnit.IsVolume();
            // Setting Visible directly here competes with the IsNetVolumeMandatory binding made in
            // SetDataBinding. Whichever updates last decides what is shown.
            this.textIONetVolumeValue.Visible = enableNetVolumeControls;
            this.comboBoxNetVolumeUnit.Visible = enableNetVolumeControls;

            // The explosive-mass link, value box and unit combo are shown or hidden as one group.
            bool enableNetExplosiveMassControls = innerPackingViewModel.GetDangerousGood().IsNetExplosiveMassRequired;
            this.linkLabelNetExplosiveMass.Visible = enableNetExplosiveMassControls;
            this.textIONetExplosiveMassValue.Visible = enableNetExplosiveMassControls;
            this.comboBoxNetExplosiveMassUnit.Visible = enableNetExplosiveMassControls;
            // Restores the saved design height when the group is needed, and collapses the row to
            // 0 when it is not. Both cases are covered, so the row follows the good both ways.
            if (enableNetExplosiveMassControls == true)
            {
                this.tableLayoutPanelFields.RowStyles[12].Height = netExplosiveMassRowHeight;
            }
            else
            {
                this.tableLayoutPanelFields.RowStyles[12].Height = 0;
            }

            // The lithium battery shipment mode is offered only for air transport of a lithium
            // battery.
            bool showAirMode = innerPackingViewModel.TransportMode == TransportMode.Air && innerPackingViewModel.IsLithiumBattery;
            // For air transport this overrides the hiding done in HideUnusedControls. For any
            // other mode it hides the same three controls again.
            labelTitleRules.Visible = showAirMode;
            labelLithiumbatteryShippingMode.Visible = showAirMode;
            checkBoxLithiumBatteryShipmentModeIB.Visible = showAirMode;
        }

        /// <summary>
        /// Per-package limits are applied only for air transport. This reruns whenever the
        /// dangerous good or the lithium shipment mode changes, because both feed the limits.
        /// </summary>
        private void SetQuantityLimits()
        {
            // The net weight limit applies only when net weight is mandatory and the mode is air.
            // Any other case clears the help text.
            if (innerPackingViewModel.IsNetWeightMandatory && innerPackingViewModel.TransportMode == TransportMode.Air)
            {
                // Entry is capped at the cargo-aircraft-only limit. If the regular limit is zero
                // or less, the help text names only the cargo-aircraft limit. Otherwise it names
                // both; for example, limits of 5 and 25 give "5 kg" and "25 kg".
                textIONetWeightValue.MaxValue = innerPackingViewModel.LimitPerPackageCargoAircraftOnlyValue;
                if (innerPackingViewModel.LimitPerPackageValue <= decimal.Zero)
                {
                    // For example, a cargo-aircraft limit of 25 makes the help text read "25 kg"
                    // through the resource format.
                    textIONetWeightValue.HelpText = string.Format(Properties.Resources.HelpText_LimitPerPackageAirCargoAircraftOnly, string.Format("{0} kg", innerPackingViewModel.LimitPerPackageCargoAircraftOnlyValue));
                }
                else
                {
                    textIONetWeightValue.HelpText = string.Format(Properties.Resources.HelpText_LimitPerPackageAirDefault, string.Format("{0} kg", innerPackingViewModel.LimitPerPackageValue), string.Format("{0} kg", innerPackingViewModel.LimitPerPackageCargoAircraftOnlyValue));
                }
            }
            else
            {
                // Outside the air, net-weight-mandatory case the help text is cleared, so no limit
                // text is left over from an earlier good.
                textIONetWeightValue.HelpText = string.Empty;
            }

            // Volume also needs IsNetVolumeEnabled, so an air good with a volume unit that is not
            // enabled gets no cap.
            if (innerPackingViewModel.IsNetVolumeEnabled && innerPackingViewModel.IsNetVolumeMandatory && innerPackingViewModel.TransportMode == TransportMode.Air)
            {
                // Same rule as the net weight, with the limits shown in litres.
                textIONetVolumeValue.MaxValue = innerPackingViewModel.LimitPerPackageCargoAircraftOnlyValue;
                if (innerPackingViewModel.LimitPerPackageValue <= decimal.Zero)
                {
                    textIONetVolumeValue.HelpText = string.Format(Properties.Resources.HelpText_LimitPerPackageAirCargoAircraftOnly, string.Format("{0} L", innerPackingViewModel.LimitPerPackageCargoAircraftOnlyValue));
                }
                else
                {
                    textIONetVolumeValue.HelpText = string.Format(Properties.Resources.HelpText_LimitPerPackageAirDefault, string.Format("{0} L", innerPackingViewModel.LimitPerPackageValue), string.Format("{0} L", innerPackingViewModel.LimitPerPackageCargoAircraftOnlyValue));
                }
            }
            else
            {
                // Clears any volume limit text left over from an earlier call.
                textIONetVolumeValue.HelpText = string.Empty;
            }
        }

        /// <summary>
        /// Wired to the form's Shown event in InitializeComponent.
        /// </summary>
        private void FormInnerPacking_Shown(object sender, EventArgs e)
        {
            // Focus is set in Shown because a control cannot take focus before the form is
            // visible.
            numericUpDownCountOfInnerPackaging.Focus();
        }

        /// <summary>
        /// Lets the user pick another dangerous good and applies it only when one was chosen and it
        /// is not forbidden.
        /// </summary>
        private void buttonChangeDangerousGood_Click(object sender, EventArgs e)
        {
            // The list is built for the dangerous-good type of the current transport mode, so only
            // goods for that mode are offered.
            var formObjectList = new FormObjectList(DangerousGoods.GetType(innerPackingViewModel.TransportMode));
            // Blocks until the user closes the list, after which SelectedObjectId holds the
            // result.
            formObjectList.ShowDialog();

            // An id of zero or less means the list was closed without a selection, and the current
            // good is kept.
            if (formObjectList.SelectedObjectId > 0)
            {
                // The chosen good is loaded again by id for the same transport mode, so its data
                // match the mode.
                var dangerousGood = DangerousGoods.Get(formObjectList.SelectedObjectId, innerPackingViewModel.TransportMode);

                // A forbidden good is rejected and leaves the view model unchanged.
                if (dangerousGood.TransportStatus == TransportStatus.DangerousGoodsForbidden)
                {
                    TELTATRA.PELSALIA.Base.App.Message.ShowError(Resources.Message_ForbiddenToTransport + "!");
                }
                else
                {
                    // The new good replaces the old one in the view model first, so the two calls
                    // below read its new properties.
                    innerPackingViewModel.SetDangerousGood(dangerousGood);

                    // Visibility and limits depend on the good, so both are re-evaluated after the
                    // change.
                    SetDynamicallyUsedControls();
                    SetQuantityLimits();
                }
            }

            // A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            formObjectList.Dispose();
        }

        /// <summary>
        /// SelectedItem is one of the symbol strings added in SetComboBoxListItems. With the
        /// DropDownList style, the user can only choose from that list.
        /// </summary>
        private void comboBoxNetWeightUnit_SelectedValueChanged(object sender, EventArgs e)
        {
            innerPackingViewModel.NetWeightUnitSymbol = comboBoxNetWeightUnit.SelectedItem.ToString();
        }

        private void comboBoxNetVolumeUnit_SelectedValueChanged(object sender, EventArgs e)
        {
            // Writes the chosen volume symbol into the view model.
            innerPackingViewModel.NetVolumeUnitSymbol = comboBoxNetVolumeUnit.SelectedItem.ToString();
        }

        private void comboBoxGrossWeightUnit_SelectedValueChanged(object sender, EventArgs e)
        {
            // Writes the chosen gross weight symbol into the view model.
            innerPackingViewModel.GrossWeightUnitSymbol = comboBoxGrossWeightUnit.SelectedItem.ToString();
        }

        private void comboBoxNetExplosiveMassUnit_SelectedValueChanged(object sender, EventArgs e)
        {
            // Writes the chosen explosive mass symbol into the view model.
            innerPackingViewModel.NetExplosiveMassUnitSymbol = comboBoxNetExplosiveMassUnit.SelectedItem.ToString();
        }

        /// <summary>
        /// Shared by the three link labels wired in InitializeComponent. The sender tells which
        /// label was clicked.
        /// </summary>
        private void linkLabel_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // The glossary key is the linked part of the label text. Changing the text or the link
            // area in the resources changes the lookup.
            var link = (sender as LinkLabel).Text.Substring((sender as LinkLabel).LinkArea.Start, (sender as LinkLabel).LinkArea.Length);

            // The glossary entry is looked up by the link text and shown in a modal window.
            var formGlossaryItem = new FormGlossaryItem(GlossaryItem.Get(link));
            formGlossaryItem.ShowDialog();
            // The glossary window is disposed after its modal run, because ShowDialog does not
            // dispose it.
            formGlossaryItem.Dispose();
        }

        /// <summary>
        /// Click is raised only by user action, and by then Checked already holds the new state.
        /// Binding updates do not raise it. Checking fills in the default name; unchecking clears
        /// it.
        /// </summary>
        private void checkBoxUseAlternativeProperShippingName_Click(object sender, EventArgs e)
        {
            // Checked already holds the new state here, so true means the user just turned the
            // alternative name on.
            if (checkBoxUseAlternativeProperShippingName.Checked == true)
            {
                // The view model fills in its default name. Whether it also sets
                // UseAlternativeProperShippingName is decided there.
                innerPackingViewModel.SetDefaultAlternativeProperShippingName();
            }
            else
            {
                // Both the flag and the text are reset, so an unchecked box never keeps an old
                // name.
                innerPackingViewModel.UseAlternativeProperShippingName = false;
                innerPackingViewModel.AlternativeProperShippingName = string.Empty;
            }
        }

        /// <summary>
        /// With OK, changes are saved only when all child controls validate; otherwise the dialog
        /// stays open. Cancel, Escape or the close box leave DialogResult other than OK and roll
        /// the changes back.
        /// </summary>
        private void FormArticleItem_FormClosing(object sender, FormClosingEventArgs e)
        {
            // DialogResult is OK only when buttonOk closes the form, directly or as the
            // AcceptButton.
            if (DialogResult == DialogResult.OK)
            {
                // Runs validation on every child control. The mandatory flags bound in
                // SetDataBinding feed into this check.
                if (ValidateChildren() == true)
                {
                    innerPackingViewModel.SaveChanges();
                    // The handler is removed before Dispose, so the view model no longer calls
                    // into this form after it closes.
                    innerPackingViewModel.LithiumBatteryShipmentModeChanged -= LithiumBatteryShipmentModeChanged;
                    Dispose();

                }
                else
                {
                    TELTATRA.PELSALIA.Base.App.Message.ShowMissingMandatoryInput();
                    // Cancelling the close keeps the dialog open, so the user can complete the
                    // fields.
                    e.Cancel = true;
                }
            }
            else
            {
                // Every other close path ends here and rolls the view model back.
                innerPackingViewModel.UndoChanges();
            }
        }

        /// <summary>
        /// Standard form disposal: the designer container is released first, then the base form.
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
        /// Designer-generated layout. The row and column arguments passed to
        /// tableLayoutPanelFields.Controls.Add are the positions that the RowStyles indices in
        /// HideUnusedControls and SetDynamicallyUsedControls refer to.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(FormInnerPacking));
            this.tableLayoutPanelMain = new TableLayoutPanel();
            this.panelOkCancel = new Panel();
            this.buttonOk = new Button();
            this.buttonCancel = new Button();
            this.panelFields = new Panel();
            this.tableLayoutPanelFields = new TableLayoutPanel();
            this.comboBoxSegregationGroup = new ComboBox();
            this.labelSegregationGroup = new Label();
            this.checkBoxHasNoFlashpoint = new CheckBox();
            this.checkBoxLithiumBatteryShipmentModeIB = new CheckBox();
            this.pictureBoxExemptionQuantityState = new PictureBox();
            this.labelExemptionQuantitySumValue = new Label();
            this.labelSeparatorTransportCategoryExemptionQuantitySum = new Label();
            this.labelTransportCategoryValue = new Label();
            this.labelTransportCategoryAndExemptionQuantity = new Label();
            this.labelLithiumbatteryShippingMode = new Label();
            this.labelTitleRules = new Label();
            this.labelFlashpointUnit = new Label();
            this.textIOFlashpoint = new textIO();
            this.labelFlashpoint = new Label();
            this.linkLabelAlternativeProperShippingName = new LinkLabel();
            this.checkBoxUseAlternativeProperShippingName = new CheckBox();
            this.textIOAlternativeProperShippingName = new textIO();
            this.buttonChangeDangerousGood = new Button();
            this.checkBoxIsEnvironmentallyHazardous = new CheckBox();
            this.textIOTechnicalName = new textIO();
            this.labelAdditionalProperties = new Label();
            this.labelTechnicalName = new Label();
            this.textIODangerousGoodIdentification = new textIO();
            this.labelDangerousGoodIdentification = new Label();
            this.labelTitleArticle = new Label();
            this.comboBoxNetVolumeUnit = new ComboBox();
            this.textIONetVolumeValue = new textIO();
            this.linkLabelInnerPackagingCountAndType = new LinkLabel();
            this.comboBoxGrossWeightUnit = new ComboBox();
            this.textIOGrossWeightValue = new textIO();
            this.labelGrossWeightQuantity = new Label();
            this.comboBoxNetWeightUnit = new ComboBox();
            this.comboBoxNetExplosiveMassUnit = new ComboBox();
            this.textIONetExplosiveMassValue = new textIO();
            this.textIONetWeightValue = new textIO();
            this.labelNetQuantity = new Label();
            this.textIOInnerPackagingType = new textIO();
            this.numericUpDownCountOfInnerPackaging = new NumericUpDown();
            this.labelTitleDetailsInnerPackaging = new Label();
            this.linkLabelNetExplosiveMass = new LinkLabel();
            this.tableLayoutPanelMain.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.panelFields.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            ((ISupportInitialize)(this.pictureBoxExemptionQuantityState)).BeginInit();
            ((ISupportInitialize)(this.numericUpDownCountOfInnerPackaging)).BeginInit();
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
            this.buttonOk.DialogResult = DialogResult.OK;
            this.buttonOk.Image = Resources.Tick_18x18;
            this.buttonOk.Name = "buttonOk";
            this.buttonOk.UseVisualStyleBackColor = true;
            // 
            // buttonCancel
            // 
            resources.ApplyResources(this.buttonCancel, "buttonCancel");
            this.buttonCancel.DialogResult = DialogResult.Cancel;
            this.buttonCancel.Image = Resources.X_Mark_18x18;
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.UseVisualStyleBackColor = true;
            // 
            // panelFields
            // 
            this.panelFields.BackColor = Color.WhiteSmoke;
            this.panelFields.BorderStyle = BorderStyle.FixedSingle;
            this.panelFields.Controls.Add(this.tableLayoutPanelFields);
            resources.ApplyResources(this.panelFields, "panelFields");
            this.panelFields.Name = "panelFields";
            // 
            // tableLayoutPanelFields
            // 
            resources.ApplyResources(this.tableLayoutPanelFields, "tableLayoutPanelFields");
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxSegregationGroup, 1, 7);
            this.tableLayoutPanelFields.Controls.Add(this.labelSegregationGroup, 0, 7);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxHasNoFlashpoint, 4, 6);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxLithiumBatteryShipmentModeIB, 1, 15);
            this.tableLayoutPanelFields.Controls.Add(this.pictureBoxExemptionQuantityState, 5, 13);
            this.tableLayoutPanelFields.Controls.Add(this.labelExemptionQuantitySumValue, 3, 13);
            this.tableLayoutPanelFields.Controls.Add(this.labelSeparatorTransportCategoryExemptionQuantitySum, 2, 13);
            this.tableLayoutPanelFields.Controls.Add(this.labelTransportCategoryValue, 1, 13);
            this.tableLayoutPanelFields.Controls.Add(this.labelTransportCategoryAndExemptionQuantity, 0, 13);
            this.tableLayoutPanelFields.Controls.Add(this.labelLithiumbatteryShippingMode, 0, 15);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleRules, 0, 14);
            this.tableLayoutPanelFields.Controls.Add(this.labelFlashpointUnit, 2, 6);
            this.tableLayoutPanelFields.Controls.Add(this.textIOFlashpoint, 1, 6);
            this.tableLayoutPanelFields.Controls.Add(this.labelFlashpoint, 0, 6);
            this.tableLayoutPanelFields.Controls.Add(this.linkLabelAlternativeProperShippingName, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxUseAlternativeProperShippingName, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textIOAlternativeProperShippingName, 1, 3);
            this.tableLayoutPanelFields.Controls.Add(this.buttonChangeDangerousGood, 10, 1);
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsEnvironmentallyHazardous, 1, 5);
            this.tableLayoutPanelFields.Controls.Add(this.textIOTechnicalName, 1, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelAdditionalProperties, 0, 5);
            this.tableLayoutPanelFields.Controls.Add(this.labelTechnicalName, 0, 4);
            this.tableLayoutPanelFields.Controls.Add(this.textIODangerousGoodIdentification, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelDangerousGoodIdentification, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleArticle, 0, 0);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxNetVolumeUnit, 7, 10);
            this.tableLayoutPanelFields.Controls.Add(this.textIONetVolumeValue, 5, 10);
            this.tableLayoutPanelFields.Controls.Add(this.linkLabelInnerPackagingCountAndType, 0, 9);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxGrossWeightUnit, 3, 11);
            this.tableLayoutPanelFields.Controls.Add(this.textIOGrossWeightValue, 1, 11);
            this.tableLayoutPanelFields.Controls.Add(this.labelGrossWeightQuantity, 0, 11);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxNetWeightUnit, 3, 10);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxNetExplosiveMassUnit, 3, 12);
            this.tableLayoutPanelFields.Controls.Add(this.textIONetExplosiveMassValue, 1, 12);
            this.tableLayoutPanelFields.Controls.Add(this.textIONetWeightValue, 1, 10);
            this.tableLayoutPanelFields.Controls.Add(this.labelNetQuantity, 0, 10);
            this.tableLayoutPanelFields.Controls.Add(this.textIOInnerPackagingType, 2, 9);
            this.tableLayoutPanelFields.Controls.Add(this.numericUpDownCountOfInnerPackaging, 1, 9);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitleDetailsInnerPackaging, 0, 8);
            this.tableLayoutPanelFields.Controls.Add(this.linkLabelNetExplosiveMass, 0, 12);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // comboBoxSegregationGroup
            // 
            this.comboBoxSegregationGroup.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
            this.comboBoxSegregationGroup.AutoCompleteSource = AutoCompleteSource.ListItems;
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxSegregationGroup, 9);
            resources.ApplyResources(this.comboBoxSegregationGroup, "comboBoxSegregationGroup");
            this.comboBoxSegregationGroup.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxSegregationGroup.FormattingEnabled = true;
            this.comboBoxSegregationGroup.Name = "comboBoxSegregationGroup";
            // 
            // labelSegregationGroup
            // 
            resources.ApplyResources(this.labelSegregationGroup, "labelSegregationGroup");
            this.labelSegregationGroup.Name = "labelSegregationGroup";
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
            this.pictureBoxExemptionQuantityState.Cursor = Cursors.Hand;
            resources.ApplyResources(this.pictureBoxExemptionQuantityState, "pictureBoxExemptionQuantityState");
            this.pictureBoxExemptionQuantityState.Name = "pictureBoxExemptionQuantityState";
            this.pictureBoxExemptionQuantityState.TabStop = false;
            // 
            // labelExemptionQuantitySumValue
            // 
            resources.ApplyResources(this.labelExemptionQuantitySumValue, "labelExemptionQuantitySumValue");
            this.labelExemptionQuantitySumValue.BorderStyle = BorderStyle.FixedSingle;
            this.tableLayoutPanelFields.SetColumnSpan(this.labelExemptionQuantitySumValue, 2);
            this.labelExemptionQuantitySumValue.Name = "labelExemptionQuantitySumValue";
            // 
            // labelSeparatorTransportCategoryExemptionQuantitySum
            // 
            resources.ApplyResources(this.labelSeparatorTransportCategoryExemptionQuantitySum, "labelSeparatorTransportCategoryExemptionQuantitySum");
            this.labelSeparatorTransportCategoryExemptionQuantitySum.Name = "labelSeparatorTransportCategoryExemptionQuantitySum";
            // 
            // labelTransportCategoryValue
            // 
            resources.ApplyResources(this.labelTransportCategoryValue, "labelTransportCategoryValue");
            this.labelTransportCategoryValue.BorderStyle = BorderStyle.FixedSingle;
            this.labelTransportCategoryValue.Name = "labelTransportCategoryValue";
            // 
            // labelTransportCategoryAndExemptionQuantity
            // 
            resources.ApplyResources(this.labelTransportCategoryAndExemptionQuantity, "labelTransportCategoryAndExemptionQuantity");
            this.labelTransportCategoryAndExemptionQuantity.Name = "labelTransportCategoryAndExemptionQuantity";
            // 
            // labelLithiumbatteryShippingMode
            // 
            resources.ApplyResources(this.labelLithiumbatteryShippingMode, "labelLithiumbatteryShippingMode");
            this.labelLithiumbatteryShippingMode.Name = "labelLithiumbatteryShippingMode";
            // 
            // labelTitleRules
            // 
            resources.ApplyResources(this.labelTitleRules, "labelTitleRules");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleRules, 10);
            this.labelTitleRules.Name = "labelTitleRules";
            // 
            // labelFlashpointUnit
            // 
            resources.ApplyResources(this.labelFlashpointUnit, "labelFlashpointUnit");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelFlashpointUnit, 2);
            this.labelFlashpointUnit.Name = "labelFlashpointUnit";
            // 
            // textIOFlashpoint
            // 
            this.textIOFlashpoint.AutoValidate = AutoValidate.Disable;
            this.textIOFlashpoint.CharacterCasing = CharacterCasing.Normal;
            resources.ApplyResources(this.textIOFlashpoint, "textIOFlashpoint");
            this.textIOFlashpoint.ForeColor = SystemColors.ControlText;
            this.textIOFlashpoint.HelpText = "";
            this.textIOFlashpoint.InvalidInput = false;
            this.textIOFlashpoint.IsMandatoryField = false;
            this.textIOFlashpoint.MaxLength = 32767;
            this.textIOFlashpoint.MaxValue = decimal.MaxValue;
            this.textIOFlashpoint.MinValue = decimal.MinValue;
            this.textIOFlashpoint.Multiline = false;
            this.textIOFlashpoint.Name = "textIOFlashpoint";
            this.textIOFlashpoint.Number = decimal.Zero;
            this.textIOFlashpoint.PasswordChar = '\0';
            this.textIOFlashpoint.ReadOnly = false;
            this.textIOFlashpoint.TextAlign = HorizontalAlignment.Right;
            this.textIOFlashpoint.Value = "";
            // 
            // labelFlashpoint
            // 
            resources.ApplyResources(this.labelFlashpoint, "labelFlashpoint");
            this.labelFlashpoint.Name = "labelFlashpoint";
            // 
            // linkLabelAlternativeProperShippingName
            // 
            resources.ApplyResources(this.linkLabelAlternativeProperShippingName, "linkLabelAlternativeProperShippingName");
            this.linkLabelAlternativeProperShippingName.Name = "linkLabelAlternativeProperShippingName";
            this.linkLabelAlternativeProperShippingName.TabStop = true;
            this.linkLabelAlternativeProperShippingName.UseCompatibleTextRendering = true;
            this.linkLabelAlternativeProperShippingName.LinkClicked += new LinkLabelLinkClickedEventHandler(this.linkLabel_LinkClicked);
            // 
            // checkBoxUseAlternativeProperShippingName
            // 
            resources.ApplyResources(this.checkBoxUseAlternativeProperShippingName, "checkBoxUseAlternativeProperShippingName");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxUseAlternativeProperShippingName, 9);
            this.checkBoxUseAlternativeProperShippingName.Name = "checkBoxUseAlternativeProperShippingName";
            this.checkBoxUseAlternativeProperShippingName.UseVisualStyleBackColor = true;
            this.checkBoxUseAlternativeProperShippingName.Click += new EventHandler(this.checkBoxUseAlternativeProperShippingName_Click);
            // 
            // textIOAlternativeProperShippingName
            // 
            this.textIOAlternativeProperShippingName.AutoValidate = AutoValidate.Disable;
            this.textIOAlternativeProperShippingName.CharacterCasing = CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOAlternativeProperShippingName, 9);
            resources.ApplyResources(this.textIOAlternativeProperShippingName, "textIOAlternativeProperShippingName");
            this.textIOAlternativeProperShippingName.ForeColor = SystemColors.ControlText;
            this.textIOAlternativeProperShippingName.HelpText = "";
            this.textIOAlternativeProperShippingName.InvalidInput = false;
            this.textIOAlternativeProperShippingName.IsMandatoryField = false;
            this.textIOAlternativeProperShippingName.MaxLength = 32767;
            this.textIOAlternativeProperShippingName.MaxValue = decimal.MaxValue;
            this.textIOAlternativeProperShippingName.MinValue = decimal.MinValue;
            this.textIOAlternativeProperShippingName.Multiline = false;
            this.textIOAlternativeProperShippingName.Name = "textIOAlternativeProperShippingName";
            this.textIOAlternativeProperShippingName.Number = decimal.Zero;
            this.textIOAlternativeProperShippingName.PasswordChar = '\0';
            this.textIOAlternativeProperShippingName.ReadOnly = false;
            this.textIOAlternativeProperShippingName.TextAlign = HorizontalAlignment.Left;
            this.textIOAlternativeProperShippingName.Value = "";
            // 
            // buttonChangeDangerousGood
            // 
            resources.ApplyResources(this.buttonChangeDangerousGood, "buttonChangeDangerousGood");
            this.buttonChangeDangerousGood.Name = "buttonChangeDangerousGood";
            this.buttonChangeDangerousGood.UseVisualStyleBackColor = true;
            this.buttonChangeDangerousGood.Click += new EventHandler(this.buttonChangeDangerousGood_Click);
            // 
            // checkBoxIsEnvironmentallyHazardous
            // 
            resources.ApplyResources(this.checkBoxIsEnvironmentallyHazardous, "checkBoxIsEnvironmentallyHazardous");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIsEnvironmentallyHazardous, 8);
            this.checkBoxIsEnvironmentallyHazardous.Name = "checkBoxIsEnvironmentallyHazardous";
            this.checkBoxIsEnvironmentallyHazardous.UseVisualStyleBackColor = true;
            // 
            // textIOTechnicalName
            // 
            this.textIOTechnicalName.AutoValidate = AutoValidate.Disable;
            this.textIOTechnicalName.CharacterCasing = CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOTechnicalName, 9);
            resources.ApplyResources(this.textIOTechnicalName, "textIOTechnicalName");
            this.textIOTechnicalName.ForeColor = SystemColors.ControlText;
            this.textIOTechnicalName.HelpText = "";
            this.textIOTechnicalName.InvalidInput = false;
            this.textIOTechnicalName.IsMandatoryField = true;
            this.textIOTechnicalName.MaxLength = 32767;
            this.textIOTechnicalName.MaxValue = decimal.MaxValue;
            this.textIOTechnicalName.MinValue = decimal.MinValue;
            this.textIOTechnicalName.Multiline = false;
            this.textIOTechnicalName.Name = "textIOTechnicalName";
            this.textIOTechnicalName.Number = decimal.Zero;
            this.textIOTechnicalName.PasswordChar = '\0';
            this.textIOTechnicalName.ReadOnly = false;
            this.textIOTechnicalName.TextAlign = HorizontalAlignment.Left;
            this.textIOTechnicalName.Value = "";
            // 
            // labelAdditionalProperties
            // 
            resources.ApplyResources(this.labelAdditionalProperties, "labelAdditionalProperties");
            this.labelAdditionalProperties.Name = "labelAdditionalProperties";
            // 
            // labelTechnicalName
            // 
            resources.ApplyResources(this.labelTechnicalName, "labelTechnicalName");
            this.labelTechnicalName.Name = "labelTechnicalName";
            // 
            // textIODangerousGoodIdentification
            // 
            this.textIODangerousGoodIdentification.AutoValidate = AutoValidate.Disable;
            this.textIODangerousGoodIdentification.CharacterCasing = CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIODangerousGoodIdentification, 9);
            resources.ApplyResources(this.textIODangerousGoodIdentification, "textIODangerousGoodIdentification");
            this.textIODangerousGoodIdentification.ForeColor = SystemColors.ControlText;
            this.textIODangerousGoodIdentification.HelpText = "";
            this.textIODangerousGoodIdentification.InvalidInput = false;
            this.textIODangerousGoodIdentification.IsMandatoryField = false;
            this.textIODangerousGoodIdentification.MaxLength = 32767;
            this.textIODangerousGoodIdentification.MaxValue = decimal.MaxValue;
            this.textIODangerousGoodIdentification.MinValue = decimal.MinValue;
            this.textIODangerousGoodIdentification.Multiline = false;
            this.textIODangerousGoodIdentification.Name = "textIODangerousGoodIdentification";
            this.textIODangerousGoodIdentification.Number = decimal.Zero;
            this.textIODangerousGoodIdentification.PasswordChar = '\0';
            this.textIODangerousGoodIdentification.ReadOnly = true;
            this.textIODangerousGoodIdentification.TabStop = false;
            this.textIODangerousGoodIdentification.TextAlign = HorizontalAlignment.Left;
            this.textIODangerousGoodIdentification.Value = "";
            // 
            // labelDangerousGoodIdentification
            // 
            resources.ApplyResources(this.labelDangerousGoodIdentification, "labelDangerousGoodIdentification");
            this.labelDangerousGoodIdentification.Name = "labelDangerousGoodIdentification";
            // 
            // labelTitleArticle
            // 
            resources.ApplyResources(this.labelTitleArticle, "labelTitleArticle");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleArticle, 13);
            this.labelTitleArticle.Name = "labelTitleArticle";
            // 
            // comboBoxNetVolumeUnit
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxNetVolumeUnit, 2);
            resources.ApplyResources(this.comboBoxNetVolumeUnit, "comboBoxNetVolumeUnit");
            this.comboBoxNetVolumeUnit.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxNetVolumeUnit.FormattingEnabled = true;
            this.comboBoxNetVolumeUnit.Name = "comboBoxNetVolumeUnit";
            // 
            // textIONetVolumeValue
            // 
            this.textIONetVolumeValue.AutoValidate = AutoValidate.Disable;
            this.textIONetVolumeValue.CharacterCasing = CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIONetVolumeValue, 2);
            resources.ApplyResources(this.textIONetVolumeValue, "textIONetVolumeValue");
            this.textIONetVolumeValue.ForeColor = SystemColors.ControlText;
            this.textIONetVolumeValue.HelpText = "";
            this.textIONetVolumeValue.InvalidInput = false;
            this.textIONetVolumeValue.IsMandatoryField = false;
            this.textIONetVolumeValue.MaxLength = 32767;
            this.textIONetVolumeValue.MaxValue = decimal.MaxValue;
            this.textIONetVolumeValue.MinValue = decimal.MinValue;
            this.textIONetVolumeValue.Multiline = false;
            this.textIONetVolumeValue.Name = "textIONetVolumeValue";
            this.textIONetVolumeValue.Number = decimal.Zero;
            this.textIONetVolumeValue.PasswordChar = '\0';
            this.textIONetVolumeValue.ReadOnly = false;
            this.textIONetVolumeValue.TextAlign = HorizontalAlignment.Right;
            this.textIONetVolumeValue.Value = "";
            // 
            // linkLabelInnerPackagingCountAndType
            // 
            resources.ApplyResources(this.linkLabelInnerPackagingCountAndType, "linkLabelInnerPackagingCountAndType");
            this.linkLabelInnerPackagingCountAndType.Name = "linkLabelInnerPackagingCountAndType";
            this.linkLabelInnerPackagingCountAndType.TabStop = true;
            this.linkLabelInnerPackagingCountAndType.UseCompatibleTextRendering = true;
            this.linkLabelInnerPackagingCountAndType.LinkClicked += new LinkLabelLinkClickedEventHandler(this.linkLabel_LinkClicked);
            // 
            // comboBoxGrossWeightUnit
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxGrossWeightUnit, 2);
            resources.ApplyResources(this.comboBoxGrossWeightUnit, "comboBoxGrossWeightUnit");
            this.comboBoxGrossWeightUnit.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxGrossWeightUnit.FormattingEnabled = true;
            this.comboBoxGrossWeightUnit.Name = "comboBoxGrossWeightUnit";
            // 
            // textIOGrossWeightValue
            // 
            this.textIOGrossWeightValue.AutoValidate = AutoValidate.Disable;
            this.textIOGrossWeightValue.CharacterCasing = CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOGrossWeightValue, 2);
            resources.ApplyResources(this.textIOGrossWeightValue, "textIOGrossWeightValue");
            this.textIOGrossWeightValue.ForeColor = SystemColors.ControlText;
            this.textIOGrossWeightValue.HelpText = "";
            this.textIOGrossWeightValue.InvalidInput = false;
            this.textIOGrossWeightValue.IsMandatoryField = false;
            this.textIOGrossWeightValue.MaxLength = 32767;
            this.textIOGrossWeightValue.MaxValue = decimal.MaxValue;
            this.textIOGrossWeightValue.MinValue = decimal.MinValue;
            this.textIOGrossWeightValue.Multiline = false;
            this.textIOGrossWeightValue.Name = "textIOGrossWeightValue";
            this.textIOGrossWeightValue.Number = decimal.Zero;
            this.textIOGrossWeightValue.PasswordChar = '\0';
            this.textIOGrossWeightValue.ReadOnly = false;
            this.textIOGrossWeightValue.TextAlign = HorizontalAlignment.Right;
            this.textIOGrossWeightValue.Value = "";
            // 
            // labelGrossWeightQuantity
            // 
            resources.ApplyResources(this.labelGrossWeightQuantity, "labelGrossWeightQuantity");
            this.labelGrossWeightQuantity.Name = "labelGrossWeightQuantity";
            // 
            // comboBoxNetWeightUnit
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxNetWeightUnit, 2);
            resources.ApplyResources(this.comboBoxNetWeightUnit, "comboBoxNetWeightUnit");
            this.comboBoxNetWeightUnit.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxNetWeightUnit.FormattingEnabled = true;
            this.comboBoxNetWeightUnit.Name = "comboBoxNetWeightUnit";
            // 
            // comboBoxNetExplosiveMassUnit
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxNetExplosiveMassUnit, 2);
            resources.ApplyResources(this.comboBoxNetExplosiveMassUnit, "comboBoxNetExplosiveMassUnit");
            this.comboBoxNetExplosiveMassUnit.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxNetExplosiveMassUnit.FormattingEnabled = true;
            this.comboBoxNetExplosiveMassUnit.Name = "comboBoxNetExplosiveMassUnit";
            // 
            // textIONetExplosiveMassValue
            // 
            this.textIONetExplosiveMassValue.AutoValidate = AutoValidate.Disable;
            this.textIONetExplosiveMassValue.CharacterCasing = CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIONetExplosiveMassValue, 2);
            resources.ApplyResources(this.textIONetExplosiveMassValue, "textIONetExplosiveMassValue");
            this.textIONetExplosiveMassValue.ForeColor = SystemColors.ControlText;
            this.textIONetExplosiveMassValue.HelpText = "";
            this.textIONetExplosiveMassValue.InvalidInput = false;
            this.textIONetExplosiveMassValue.IsMandatoryField = false;
            this.textIONetExplosiveMassValue.MaxLength = 32767;
            this.textIONetExplosiveMassValue.MaxValue = decimal.MaxValue;
            this.textIONetExplosiveMassValue.MinValue = decimal.MinValue;
            this.textIONetExplosiveMassValue.Multiline = false;
            this.textIONetExplosiveMassValue.Name = "textIONetExplosiveMassValue";
            this.textIONetExplosiveMassValue.Number = decimal.Zero;
            this.textIONetExplosiveMassValue.PasswordChar = '\0';
            this.textIONetExplosiveMassValue.ReadOnly = false;
            this.textIONetExplosiveMassValue.TextAlign = HorizontalAlignment.Right;
            this.textIONetExplosiveMassValue.Value = "";
            // 
            // textIONetWeightValue
            // 
            this.textIONetWeightValue.AutoValidate = AutoValidate.Disable;
            this.textIONetWeightValue.CharacterCasing = CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIONetWeightValue, 2);
            resources.ApplyResources(this.textIONetWeightValue, "textIONetWeightValue");
            this.textIONetWeightValue.ForeColor = SystemColors.ControlText;
            this.textIONetWeightValue.HelpText = "";
            this.textIONetWeightValue.InvalidInput = false;
            this.textIONetWeightValue.IsMandatoryField = false;
            this.textIONetWeightValue.MaxLength = 32767;
            this.textIONetWeightValue.MaxValue = decimal.MaxValue;
            this.textIONetWeightValue.MinValue = decimal.MinValue;
            this.textIONetWeightValue.Multiline = false;
            this.textIONetWeightValue.Name = "textIONetWeightValue";
            this.textIONetWeightValue.Number = decimal.Zero;
            this.textIONetWeightValue.PasswordChar = '\0';
            this.textIONetWeightValue.ReadOnly = false;
            this.textIONetWeightValue.TextAlign = HorizontalAlignment.Right;
            this.textIONetWeightValue.Value = "";
            // 
            // labelNetQuantity
            // 
            resources.ApplyResources(this.labelNetQuantity, "labelNetQuantity");
            this.labelNetQuantity.Name = "labelNetQuantity";
            // 
            // textIOInnerPackagingType
            // 
            this.textIOInnerPackagingType.AutoValidate = AutoValidate.Disable;
            this.textIOInnerPackagingType.CharacterCasing = CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOInnerPackagingType, 7);
            resources.ApplyResources(this.textIOInnerPackagingType, "textIOInnerPackagingType");
            this.textIOInnerPackagingType.ForeColor = SystemColors.ControlText;
            this.textIOInnerPackagingType.HelpText = "";
            this.textIOInnerPackagingType.InvalidInput = false;
            this.textIOInnerPackagingType.IsMandatoryField = false;
            this.textIOInnerPackagingType.MaxLength = 32767;
            this.textIOInnerPackagingType.MaxValue = decimal.MaxValue;
            this.textIOInnerPackagingType.MinValue = decimal.MinValue;
            this.textIOInnerPackagingType.Multiline = false;
            this.textIOInnerPackagingType.Name = "textIOInnerPackagingType";
            this.textIOInnerPackagingType.Number = decimal.Zero;
            this.textIOInnerPackagingType.PasswordChar = '\0';
            this.textIOInnerPackagingType.ReadOnly = false;
            this.textIOInnerPackagingType.TextAlign = HorizontalAlignment.Left;
            this.textIOInnerPackagingType.Value = "";
            // 
            // numericUpDownCountOfInnerPackaging
            // 
            resources.ApplyResources(this.numericUpDownCountOfInnerPackaging, "numericUpDownCountOfInnerPackaging");
            this.numericUpDownCountOfInnerPackaging.Maximum = 9999m;
            this.numericUpDownCountOfInnerPackaging.Minimum = 1m;
            this.numericUpDownCountOfInnerPackaging.Name = "numericUpDownCountOfInnerPackaging";
            this.numericUpDownCountOfInnerPackaging.Value = 1m;
            // 
            // labelTitleDetailsInnerPackaging
            // 
            resources.ApplyResources(this.labelTitleDetailsInnerPackaging, "labelTitleDetailsInnerPackaging");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleDetailsInnerPackaging, 10);
            this.labelTitleDetailsInnerPackaging.Name = "labelTitleDetailsInnerPackaging";
            // 
            // linkLabelNetExplosiveMass
            // 
            resources.ApplyResources(this.linkLabelNetExplosiveMass, "linkLabelNetExplosiveMass");
            this.linkLabelNetExplosiveMass.Name = "linkLabelNetExplosiveMass";
            this.linkLabelNetExplosiveMass.TabStop = true;
            this.linkLabelNetExplosiveMass.UseCompatibleTextRendering = true;
            this.linkLabelNetExplosiveMass.LinkClicked += new LinkLabelLinkClickedEventHandler(this.linkLabel_LinkClicked);
            // 
            // FormInnerPacking
            // 
            this.AcceptButton = this.buttonOk;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = AutoScaleMode.Font;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Name = "FormInnerPacking";
            this.FormClosing += new FormClosingEventHandler(this.FormArticleItem_FormClosing);
            this.Shown += new EventHandler(this.FormInnerPacking_Shown);
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panelOkCancel.PerformLayout();
            this.panelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            ((ISupportInitialize)(this.pictureBoxExemptionQuantityState)).EndInit();
            ((ISupportInitialize)(this.numericUpDownCountOfInnerPackaging)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
