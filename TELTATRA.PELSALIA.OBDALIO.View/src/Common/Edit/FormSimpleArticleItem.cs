/*
 * Edits one article item through a SimpleArticleItemViewModel that the form creates from the given
 * item and transport mode. After the designer controls exist, the form binds them two-way to the
 * view model's properties, so edits reach the view model as they are typed and its flags drive
 * which fields are invalid, mandatory or enabled. Two FormObjectList dialogs, one for dangerous
 * goods and one for package codes, pass the chosen id back into the view model. The view model can
 * in turn ask the form to open the dangerous goods list or to rebuild the net unit lists. When the
 * user closes with OK, the inputs are validated and closing is cancelled if a mandatory value is
 * missing.
 */
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using System;
using System.Windows.Forms;
using TELTATRA.PELSALIA.OBDALIO.View.Models;
using Message = TELTATRA.PELSALIA.Base.App.Message;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    /// <summary>
    /// Form for editing articles.
    /// </summary>
    public partial class FormSimpleArticleItem : Form
    {
        /// <summary>
        /// The one view model that every binding and handler in this form reads and writes; it is
        /// set once in the constructor.
        /// </summary>
        private SimpleArticleItemViewModel simpleArticleItemViewModel;

        /// <summary>
        /// InitializeComponent must run first because the bindings and the title change touch
        /// controls and the resource-applied Text it creates; the view model must exist before the
        /// two calls that read it.
        /// </summary>
        public FormSimpleArticleItem(ArticleItem ArticleItem,
            TransportMode TransportMode)
        {
            InitializeComponent();

            simpleArticleItemViewModel = new SimpleArticleItemViewModel(ArticleItem, TransportMode);

            // Given a title T and appended text X, the window shows "T - X"; when X is null or
            // empty the title stays unchanged.
            this.AppendTextToWindowTitle();
            this.SetDataBinding();
        }

        private void AppendTextToWindowTitle()
        {
            if (!string.IsNullOrEmpty(simpleArticleItemViewModel.WindowTitleAppendingText))
            {
                this.Text += " - " + simpleArticleItemViewModel.WindowTitleAppendingText;
            }
        }

        /// <summary>
        /// Each binding passes formattingEnabled false and uses OnPropertyChanged, so a control
        /// writes to the view model on every change and not only on validation. The InvalidInput,
        /// IsMandatoryField and Enabled bindings replace the fixed values set in the designer.
        /// </summary>
        private void SetDataBinding()
        {
            //
            // UN-Nummer and Identifikation Bindings
            //
            textIOUnNumber.DataBindings.Add(
                "Value",
                simpleArticleItemViewModel,
                "UnNumber",
                false,
                DataSourceUpdateMode.OnPropertyChanged);
            // Lets the view model mark the UN number box as invalid; the designer's false value is
            // only the starting state.
            textIOUnNumber.DataBindings.Add(
                "InvalidInput",
                simpleArticleItemViewModel,
                "IsInvalidUnNumber",
                false,
                DataSourceUpdateMode.OnPropertyChanged);
            // This box is read-only and has no tab stop in the designer, so this binding only
            // shows what the view model derives.
            textIOIdentification.DataBindings.Add(
                "Value",
                simpleArticleItemViewModel,
                "Identification",
                false,
                DataSourceUpdateMode.OnPropertyChanged);

            //
            // Inner Packages Bindings
            //
            numericUpDownCountOfPackaging.DataBindings.Add(
                "Value",
                simpleArticleItemViewModel,
                "CountOfArticle",
                false,
                DataSourceUpdateMode.OnPropertyChanged);

            textIOPackageType.DataBindings.Add(
                "Value",
                simpleArticleItemViewModel,
                "PackageType",
                false,
                DataSourceUpdateMode.OnPropertyChanged);

            textIOPackageCode.DataBindings.Add(
                "Value",
                simpleArticleItemViewModel,
                "PackageCode",
                false,
                DataSourceUpdateMode.OnPropertyChanged);
            textIOPackageCode.DataBindings.Add(
                "InvalidInput",
                simpleArticleItemViewModel,
                "IsInvalidPackageCode",
                false,
                DataSourceUpdateMode.OnPropertyChanged);
            // Whether a package code is required comes from the view model rather than being
            // fixed.
            textIOPackageCode.DataBindings.Add(
                "IsMandatoryField",
                simpleArticleItemViewModel,
                "IsPackageCodeRequired",
                false,
                DataSourceUpdateMode.OnPropertyChanged);

            // 
            // Net quantity value and units.
            //
            textIONetQuantityValue.DataBindings.Add(
                "Number",
                simpleArticleItemViewModel,
                "NetQuantityValue",
                false,
                DataSourceUpdateMode.OnPropertyChanged);

            //
            // Gross weight value and units
            // 
            textIOGrossWeightValue.DataBindings.Add(
                "Number",
                simpleArticleItemViewModel,
                "GrossWeightValue",
                false,
                DataSourceUpdateMode.OnPropertyChanged);
            // Whether the gross weight is mandatory comes from the view model;
            // FormArticleItem_FormClosing reads this flag together with Number.
            textIOGrossWeightValue.DataBindings.Add(
                "IsMandatoryField",
                simpleArticleItemViewModel,
                "IsGrossWeightRequired",
                false,
                DataSourceUpdateMode.OnPropertyChanged);
            // Items are filled before Text is bound because with DropDownList style the combo can
            // only show a Text that matches one of its items.
            comboBoxGrossWeightUnit.Items.AddRange(Unit.GetSymbolList(Unit.GetWeight(0).Type));
            comboBoxGrossWeightUnit.DataBindings.Add(
                "Text",
                simpleArticleItemViewModel,
                "GrossWeightUnitSymbol",
                false,
                DataSourceUpdateMode.OnPropertyChanged);

            //
            // Net explosive mass value and units
            //
            linkLabelNetExplosiveMassPerPackage.DataBindings.Add(
                "Enabled",
                simpleArticleItemViewModel,
                "IsNetExplosiveMassRequired",
                false,
                DataSourceUpdateMode.OnPropertyChanged);
            // The explosive mass link label, value box and unit combo all follow the same
            // IsNetExplosiveMassRequired flag, so they are enabled and required together.
            textIONetExplosiveMassValue.DataBindings.Add(
                "Number",
                simpleArticleItemViewModel,
                "NetExplosiveMassValue",
                false,
                DataSourceUpdateMode.OnPropertyChanged);
            textIONetExplosiveMassValue.DataBindings.Add(
                "Enabled",
                simpleArticleItemViewModel,
                "IsNetExplosiveMassRequired",
                false,
                DataSourceUpdateMode.OnPropertyChanged);
            textIONetExplosiveMassValue.DataBindings.Add(
                "IsMandatoryField",
                simpleArticleItemViewModel,
                "IsNetExplosiveMassRequired",
                false,
                DataSourceUpdateMode.OnPropertyChanged);

            // The net unit combos are bound in a separate method so they can be rebuilt whenever
            // the view model changes its symbol list.
            this.SetNetQuantityUnitDataBinding();

            // Events are subscribed only after all bindings exist, so a handler never runs against
            // unbound controls.
            simpleArticleItemViewModel.SelectProperShippingNameRequested
                += new EventHandler(SelectProperShippingNameRequested);
            simpleArticleItemViewModel.NetQuantityUnitSymbolsChanged
                += new EventHandler(NetQuantityUnitSymbolsChanged);
        }

        private void NetQuantityUnitSymbolsChanged(object sender, EventArgs args)
        {
            this.SetNetQuantityUnitDataBinding();
        }

        /// <summary>
        /// Rebuilds both net unit combos from NetUnitSymbols. Bindings are cleared before the
        /// items, so emptying the list cannot write a blank Text back into the view model. Items
        /// are then refilled and the binding re-added, which shows the view model's current symbol
        /// against the new list.
        /// </summary>
        private void SetNetQuantityUnitDataBinding()
        {
            // 
            // Net quantity unit BINDING
            //
            comboBoxNetQuantityUnit.DataBindings.Clear();
            comboBoxNetQuantityUnit.Items.Clear();
            comboBoxNetQuantityUnit.Items.AddRange(simpleArticleItemViewModel.NetUnitSymbols);
            comboBoxNetQuantityUnit.DataBindings.Add(
                "Text",
                simpleArticleItemViewModel,
                "NetQuantityUnitSymbol",
                false,
                DataSourceUpdateMode.OnPropertyChanged);

            //
            // Net explosive mass unit BINDING
            //
            comboBoxNetExplosiveMassUnit.DataBindings.Clear();
            comboBoxNetExplosiveMassUnit.Items.Clear();
            comboBoxNetExplosiveMassUnit.Items.AddRange(simpleArticleItemViewModel.NetUnitSymbols);
            comboBoxNetExplosiveMassUnit.DataBindings.Add(
                "Text",
                simpleArticleItemViewModel,
                "NetExplosiveMassUnitSymbol",
                false,
                DataSourceUpdateMode.OnPropertyChanged);
            // Must be re-added on every rebuild because DataBindings.Clear above also removed the
            // Enabled binding.
            comboBoxNetExplosiveMassUnit.DataBindings.Add(
                "Enabled",
                simpleArticleItemViewModel,
                "IsNetExplosiveMassRequired",
                false,
                DataSourceUpdateMode.OnPropertyChanged);
        }

        /// <summary>
        /// Raised by the view model; it opens the same dialog as the select button.
        /// </summary>
        private void SelectProperShippingNameRequested(object sender, EventArgs args)
        {
            this.ShowDangerousGoodList();
        }

        // ------------------------
        // Event handling
        // ------------------------
        #region EVENTS

        private void buttonSelectDangerousGood_Click(object sender, EventArgs e)
        {
            ShowDangerousGoodList();
        }

        /// <summary>
        /// Shows the dangerous good list and sets the selected object to the article item.
        /// </summary>
        private void ShowDangerousGoodList()
        {
            // The list type is chosen by the view model's transport mode, and the current UN
            // number is passed as the dialog's starting text.
            FormObjectList dlg = new FormObjectList(
                Base.Regulations.DangerousGoods.GetType(simpleArticleItemViewModel.TransportMode),
                0,
                simpleArticleItemViewModel.UnNumber,
                "");
            dlg.ShowDialog();

            // Only an id above zero is applied; a dialog closed without a choice leaves the view
            // model unchanged.
            if (dlg.SelectedObjectId > 0)
            {
                simpleArticleItemViewModel.SetDangerousGood(dlg.SelectedObjectId);
            }

            // A form shown with ShowDialog is not disposed when it closes, so it is released here.
            dlg.Dispose();
        }

        /// <summary>
        /// Clicked on a linklabel.
        /// </summary>
        private void linkLabel_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // Open the glossary with the clicked link.
            this.ShowGlossaryItem(((LinkLabel)sender).Text.Substring(
                ((LinkLabel)sender).LinkArea.Start,
                ((LinkLabel)sender).LinkArea.Length));
        }

        /// <summary>
        /// Placeholder for showing the specified term within the glossary dialog.
        /// </summary>
        private void ShowGlossaryItem(string Term)
        {
        }

        /// <summary>
        /// Verification of changing the package type.
        /// </summary>
        private void textIOPackageType_ValueChanged(object sender, EventArgs e)
        {
            // Every change of the package type refreshes all three per-package hints.
            this.SetPackageTypeHint();
        }

        /// <summary>
        /// Sets all hints with the current value of the package type.
        /// </summary>
        private void SetPackageTypeHint()
        {
            // 
            // Set hints.
            // 
            string PackageTypeHint = "";

            // An empty package type clears the hints; for a type P, each hint reads Text_Per
            // followed by a space and P.
            if (textIOPackageType.Value != "")
            {
                PackageTypeHint = Properties.Resources.Text_Per + " " + textIOPackageType.Value;
            }

            labelNetQuantityHint.Text = PackageTypeHint;
            labelGrossWeightHint.Text = PackageTypeHint;
            labelNetExplosiveMassHint.Text = PackageTypeHint;
        }

        /// <summary>
        /// The list opens here only when the user typed a code that the view model has not resolved
        /// to an id (PackageCodeId zero or less); the typed text becomes the filter.
        /// </summary>
        private void textIOPackageCode_Leave(object sender, EventArgs e)
        {
            //
            // If leaving the textIO without choosing the right package code out
            // of the list, then show the FormObjectList directly.
            // 
            if (simpleArticleItemViewModel.PackageCodeId <= 0 && textIOPackageCode.Value != "")
            {
                ShowPackageListAndSetPackage(textIOPackageCode.Value);
            }
        }

        private void buttonSelectPackageType_Click(object sender, EventArgs e)
        {
            ShowPackageListAndSetPackage();
        }

        /// <summary>
        /// Called with an empty filter from the button and with the typed code from
        /// textIOPackageCode_Leave.
        /// </summary>
        private void ShowPackageListAndSetPackage(string Filter = "")
        {
            FormObjectList dlg = new FormObjectList(typeof(Base.Regulations.PackageCode), 0, Filter, "");

            dlg.ShowDialog();

            if (dlg.SelectedObjectId > 0)
            {
                // Only an id above zero is written; without a choice the previous package code id
                // is kept.
                simpleArticleItemViewModel.PackageCodeId = dlg.SelectedObjectId;
            }

            dlg.Dispose();
        }

        /// <summary>
        /// Closing with Cancel or any result other than OK skips all checks.
        /// </summary>
        private void FormArticleItem_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Check inputs only on OK
            if (this.DialogResult == DialogResult.OK)
            {
                // ValidateChildren runs first; then a numeric field counts as missing only when it
                // is both zero and mandatory. For example, a net explosive mass of 0 passes while
                // IsNetExplosiveMassRequired is false, but stops the close once that flag is true.
                if (!this.ValidateChildren()
                    || (((textIONetQuantityValue.Number == 0) && (textIONetQuantityValue.IsMandatoryField))
                            || ((textIOGrossWeightValue.Number == 0) && (textIOGrossWeightValue.IsMandatoryField))
                            || ((textIONetExplosiveMassValue.Number == 0) && (textIONetExplosiveMassValue.IsMandatoryField))))
                {
                    // Show message.
                    Message.ShowMissingMandatoryInput();

                    // Stopping the closing event.
                    e.Cancel = true;
                    // Returning after e.Cancel keeps the dialog open and leaves the view model
                    // events subscribed for further edits.
                    return;
                }
                else
                {
                    // remove the event handler
                    simpleArticleItemViewModel.SelectProperShippingNameRequested
                        -= new EventHandler(SelectProperShippingNameRequested);
                    // A new delegate for the same target and method compares equal, so this
                    // removes the handler that was added in SetDataBinding.
                    simpleArticleItemViewModel.NetQuantityUnitSymbolsChanged
                        -= new EventHandler(NetQuantityUnitSymbolsChanged);
                }
            }
        }

        #endregion
    }
}
