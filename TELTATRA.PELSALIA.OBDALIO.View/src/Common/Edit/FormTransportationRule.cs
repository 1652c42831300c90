/*
 * Edits a TransportationRule in a dialog by wrapping it in a TransportationRuleViewModel and
 * binding the name box and check boxes two-way to its properties; three check boxes also take
 * their Enabled state from view-model flags. Because the form's AutoValidate is disabled,
 * validation runs only when the form closes with DialogResult OK: ValidateChildren fires each
 * control's Validating handler, and if any handler cancels, a missing-input message appears and
 * the form stays open. The road check box's handler requires at least one of the four transport
 * modes to be checked.
 */
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using TELTATRA.PELSALIA.OBDALIO.View.Models;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    public partial class FormTransportationRule : Form
    {
        private TransportationRuleViewModel transportationRuleViewModel;

        public FormTransportationRule(TransportationRule TransportationRule)
        {
            // The view model must exist before SetDataBinding runs, and InitializeComponent must
            // run first so that the bound controls exist.
            transportationRuleViewModel = new TransportationRuleViewModel(TransportationRule);
            InitializeComponent();
            SetDataBinding();
        }

        private void SetDataBinding()
        {
            // OnPropertyChanged pushes each edit to the view model at once, so the Validating
            // handler reads the current check states rather than values from the last validation.
            textIORuleName.DataBindings.Add("Value", transportationRuleViewModel, "Name", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxTransportModeRoad.DataBindings.Add("Checked", transportationRuleViewModel, "UseTransportModeRoad", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxTransportModeRail.DataBindings.Add("Checked", transportationRuleViewModel, "UseTransportModeRail", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxTransportModeSea.DataBindings.Add("Checked", transportationRuleViewModel, "UseTransportModeSea", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxTransportModeAir.DataBindings.Add("Checked", transportationRuleViewModel, "UseTransportModeAir", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxUseExceptedQuantitiesRule.DataBindings.Add("Checked", transportationRuleViewModel, "UseExceptedQuantitiesRule", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxUseLimitedQuantitiesRule.DataBindings.Add("Checked", transportationRuleViewModel, "UseLimitedQuantitiesRule", false, DataSourceUpdateMode.OnPropertyChanged);
            // Binding Enabled to a view-model flag lets this check box be greyed out or enabled as
            // other choices change the view model.
            checkBoxIsLithiumBatteryShipmentModeIB.DataBindings.Add("Enabled", transportationRuleViewModel, "IsLithiumBatteryShipmentModeIBEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxIsLithiumBatteryShipmentModeIB.DataBindings.Add("Checked", transportationRuleViewModel, "IsLithiumBatteryShipmentModeIB", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxUseExcemptionQuantity.DataBindings.Add("Enabled", transportationRuleViewModel, "UseExemptionQuantityRuleEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxUseExcemptionQuantity.DataBindings.Add("Checked", transportationRuleViewModel, "UseExemptionQuantityRule", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxUsePassengerAndCargoAircraftRule.DataBindings.Add("Enabled", transportationRuleViewModel, "UsePassengerAndCargoAircraftRuleEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxUsePassengerAndCargoAircraftRule.DataBindings.Add("Checked", transportationRuleViewModel, "UsePassengerAndCargoAircraftRule", false, DataSourceUpdateMode.OnPropertyChanged);
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        private void buttonOk_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            // A modal form closes by itself once DialogResult is set, so Close is called only when
            // the form is shown modeless.
            if (!this.Modal) this.Close();
        }

        private void FormTransportationRule_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Cancel or any other DialogResult skips validation and lets the form close.
            if (DialogResult == DialogResult.OK && !ValidateChildren())
            {
                Base.App.Message.ShowMissingMandatoryInput();
                e.Cancel = true;
            }
        }

        private void checkBoxTransportModeRoad_Validating(object sender, CancelEventArgs e)
        {
            // This handler is wired only to the road check box but checks all four modes; for
            // example, road, rail and sea off with air on gives Cancel false.
            e.Cancel = !transportationRuleViewModel.UseTransportModeRoad && !transportationRuleViewModel.UseTransportModeRail && !transportationRuleViewModel.UseTransportModeSea && !transportationRuleViewModel.UseTransportModeAir;

            // An empty message clears the error icon, so a valid choice removes marks left by an
            // earlier failed check.
            string errorMessage = e.Cancel ? Resources.ErrorMessage_MissingTransportMode : string.Empty;
            if (e.Cancel)
                checkBoxTransportModeRoad.Focus();
            // All four mode boxes get the same mark, because the rule covers the group rather than
            // one box.
            errorProviderFormTransportationRule.SetError(checkBoxTransportModeRoad, errorMessage);
            errorProviderFormTransportationRule.SetError(checkBoxTransportModeRail, errorMessage);
            errorProviderFormTransportationRule.SetError(checkBoxTransportModeSea, errorMessage);
            errorProviderFormTransportationRule.SetError(checkBoxTransportModeAir, errorMessage);
        }
    }
}
