/*
 * Edits one article item through a dialog whose controls are data-bound to an ArticleItemViewModel
 * that wraps the item's model. Most fields reach the view model through WinForms bindings with
 * OnPropertyChanged updates. Combo boxes that show a list but store a string get Parse/Format
 * handlers that convert between SelectedIndex and the list entry. Hazard phrases, precautionary
 * phrases, GHS pictograms and hazard substance items are not bound: handlers change the model's
 * HazardSubstance collections directly and then refill the grids or combo boxes. Each constructor
 * must run InitializeComponent before RemoveNotNeededTabPages and SetDataBinding. Nothing is
 * stored until FormClosing, which saves on a validated OK and otherwise reloads the model.
 */
using System;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using TELTATRA.PELSALIA.OBDALIO.View.Models;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using HazardPhrase = TELTATRA.PELSALIA.Base.Client.HazardPhrase;
using PrecautionaryPhrase = TELTATRA.PELSALIA.Base.Client.PrecautionaryPhrase;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
	public partial class FormArticleItem : Form
	{
		/// <summary>
		/// Target of every binding in SetDataBinding; Save and Reload in FormClosing go through its
		/// ArticleItemModel.
		/// </summary>
		private ArticleItemViewModel articleItemViewModel;
		/// <summary>
		/// When false, the constructors drop the classification and composition tabs.
		/// </summary>
		private bool showHazardSubstanceDetails = true;

		/// <summary>
		/// Public and static, so one value is shared by all instances and other classes can read
		/// it.
		/// </summary>
		public static string DefaultPackagingUnCode = "4G";

		/// <summary>
		/// Creates the dialog for a new item built by ArticleItem.GetNew(); the controls exist
		/// before the view model is bound.
		/// </summary>
		public FormArticleItem(bool ShowHazardSubstanceDetails = true)
		{
			InitializeComponent();
			showHazardSubstanceDetails = ShowHazardSubstanceDetails;
			articleItemViewModel = new ArticleItemViewModel(ArticleItem.GetNew());
			RemoveNotNeededTabPages();
			SetDataBinding();
		}

		/// <summary>
		/// Edits an existing item, or a new one when null is passed; the view model is created
		/// before InitializeComponent here.
		/// </summary>
		public FormArticleItem(ArticleItem ArticleItem, bool ShowHazardSubstanceDetails = true)
		{
			showHazardSubstanceDetails = ShowHazardSubstanceDetails;
			articleItemViewModel = new ArticleItemViewModel(ArticleItem ?? ArticleItem.GetNew());
			// Only a passed-in item gets the current client id, and only when it has none; a new
			// item from GetNew is not changed here.
			if (ArticleItem != null && ArticleItem.ClientId == null)
			{
				ArticleItem.ClientId = Settings.Default.CurrentClientId;
			}
			InitializeComponent();
			RemoveNotNeededTabPages();
			SetDataBinding();
		}

		/// <summary>
		/// Only the tab pages are removed; SetDataBinding still binds and fills the controls on
		/// them.
		/// </summary>
		private void RemoveNotNeededTabPages()
		{
			if (!showHazardSubstanceDetails)
			{
				tabControlMain.TabPages.Remove(tabPageClassification);
				tabControlMain.TabPages.Remove(tabPageComposition);
			}
		}

		/// <summary>
		/// Each binding pushes control changes to the view model at once (OnPropertyChanged), not
		/// on validation. Several handlers below look up bindings by position in DataBindings, so
		/// adding a binding before them changes their index.
		/// </summary>
		private void SetDataBinding()
		{
			// tabPageIdentification
			textIOArticleNumber.DataBindings.Add("Value", this.articleItemViewModel, "ArticleNumber", false, DataSourceUpdateMode.OnPropertyChanged);
			// Name and article number are bound like the descriptions; the designer marks only the
			// article number and name boxes as mandatory.
			textIOName.DataBindings.Add("Value", this.articleItemViewModel, "Name", false, DataSourceUpdateMode.OnPropertyChanged);
			textIODescription1.DataBindings.Add("Value", this.articleItemViewModel, "Description1", false, DataSourceUpdateMode.OnPropertyChanged);
			textIODescription2.DataBindings.Add("Value", this.articleItemViewModel, "Description2", false, DataSourceUpdateMode.OnPropertyChanged);

			// tabPageClassification
			SetDataGridViewHazardPhraseList();
			// Both phrase grids are filled from the model by hand, not bound; their RowsAdded
			// handlers enable the edit and remove buttons.
			SetDataGridViewPrecautionaryPhraseList();

			// Item 0 is a placeholder entry for no signal word, so the real signal words start at
			// index 1.
			comboBoxSignalWord.Items.Add(string.Format("<{0}>", Resources.Text_Without));
			comboBoxSignalWord.Items.AddRange(SignalWord.GetSignalWordList(CultureInfo.CurrentCulture));

			// Add pictogram layouts to comboboxes and set the ghs pictograms to pictureboxes
			var ghsPictogramLayouts = TELTATRA.PELSALIA.Base.Regulations.GhsPictogram.GetLayoutList();
			// Each pictogram box starts with an empty entry at index 0;
			// comboBoxGhsPictogram_SelectedIndexChanged treats empty text as clearing that slot.
			comboBoxGhsPictogram0.Items.Add("");
			comboBoxGhsPictogram0.Items.AddRange(ghsPictogramLayouts);
			comboBoxGhsPictogram1.Items.Add("");
			comboBoxGhsPictogram1.Items.AddRange(ghsPictogramLayouts);
			comboBoxGhsPictogram2.Items.Add("");
			comboBoxGhsPictogram2.Items.AddRange(ghsPictogramLayouts);
			comboBoxGhsPictogram3.Items.Add("");
			comboBoxGhsPictogram3.Items.AddRange(ghsPictogramLayouts);
			comboBoxGhsPictogram4.Items.Add("");
			comboBoxGhsPictogram4.Items.AddRange(ghsPictogramLayouts);
			// Must follow the item fills above, because SetGhsPictograms selects items by value
			// and can only pick entries already in the lists.
			SetGhsPictograms();

			SetDataGridViewHazardSubstanceList();

			// tabPagePhysicalAndChemicalProperties
			comboBoxAggregationState.DataBindings.Add("SelectedIndex", this.articleItemViewModel, "AggregationState", false, DataSourceUpdateMode.OnPropertyChanged);
			// Relative density binds the decimal Number property, while pH and flashpoint bind the
			// string Value property.
			textIORelativeDensity.DataBindings.Add("Number", this.articleItemViewModel, "RelativeDensity", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOpHValue.DataBindings.Add("Value", this.articleItemViewModel, "PhValue", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOFlashpoint.DataBindings.Add("Value", this.articleItemViewModel, "LowerFlashpoint", false, DataSourceUpdateMode.OnPropertyChanged);

			// tabPageTransport
			textIODangerousGoodRoad.DataBindings.Add("Value", this.articleItemViewModel, "DangerousGoodRoadShortDescription", false, DataSourceUpdateMode.OnPropertyChanged);
			textIODangerousGoodRail.DataBindings.Add("Value", this.articleItemViewModel, "DangerousGoodRailShortDescription", false, DataSourceUpdateMode.OnPropertyChanged);
			textIODangerousGoodSea.DataBindings.Add("Value", this.articleItemViewModel, "DangerousGoodSeaShortDescription", false, DataSourceUpdateMode.OnPropertyChanged);
			// The Enabled binding is added first, so it is DataBindings[0] and the SelectedIndex
			// binding below is DataBindings[1].
			comboBoxSegregationGroup.DataBindings.Add("Enabled", this.articleItemViewModel, "IsOptionalSegregationGroup", false, DataSourceUpdateMode.OnPropertyChanged);
			// The data source is set before the SelectedIndex binding, so indexes refer to entries
			// of SegregationGroups.
			comboBoxSegregationGroup.DataSource = this.articleItemViewModel.SegregationGroups;
			// Formatting is enabled on this binding; the Parse and Format handlers attached next
			// convert between the selected index and the group string.
			comboBoxSegregationGroup.DataBindings.Add("SelectedIndex", this.articleItemViewModel, "SegregationGroup", true, DataSourceUpdateMode.OnPropertyChanged);
			comboBoxSegregationGroup.DataBindings[1].Parse += new ConvertEventHandler(SelectedIndexToSegregationGroup);
			comboBoxSegregationGroup.DataBindings[1].Format += new ConvertEventHandler(SegregationGroupToSelectedIndex);
			textIODangerousGoodAir.DataBindings.Add("Value", this.articleItemViewModel, "DangerousGoodAirShortDescription", false, DataSourceUpdateMode.OnPropertyChanged);
			// One view model flag drives the checkbox, the text box's Enabled and
			// IsMandatoryField, and the edit button. When it is cleared, the alternative name box
			// is disabled and no longer marked mandatory.
			checkBoxUseAlternativeProperShippingName.DataBindings.Add("Checked", this.articleItemViewModel, "UseAlternativeProperShippingName", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOAlternativeProperShippingName.DataBindings.Add("Enabled", this.articleItemViewModel, "UseAlternativeProperShippingName", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOAlternativeProperShippingName.DataBindings.Add("IsMandatoryField", this.articleItemViewModel, "UseAlternativeProperShippingName", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOAlternativeProperShippingName.DataBindings.Add("Value", this.articleItemViewModel, "AlternativeProperShippingName", false, DataSourceUpdateMode.OnPropertyChanged);
			buttonEditAlternativeProperShippingName.DataBindings.Add("Enabled", this.articleItemViewModel, "UseAlternativeProperShippingName", false, DataSourceUpdateMode.OnPropertyChanged);
			// IsTechnicalNameRequired likewise enables the label, box and button and makes the box
			// mandatory only when required.
			labelTechnicalName.DataBindings.Add("Enabled", this.articleItemViewModel, "IsTechnicalNameRequired", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOTechnicalName.DataBindings.Add("Enabled", this.articleItemViewModel, "IsTechnicalNameRequired", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOTechnicalName.DataBindings.Add("IsMandatoryField", this.articleItemViewModel, "IsTechnicalNameRequired", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOTechnicalName.DataBindings.Add("Value", this.articleItemViewModel, "TechnicalName", false, DataSourceUpdateMode.OnPropertyChanged);
			buttonEditTechnicalName.DataBindings.Add("Enabled", this.articleItemViewModel, "IsTechnicalNameRequired", false, DataSourceUpdateMode.OnPropertyChanged);
			checkBoxIsEnvironmentallyHazardous.DataBindings.Add("Enabled", this.articleItemViewModel, "IsOptionalEnvironmentallyHazardous", false, DataSourceUpdateMode.OnPropertyChanged);
			checkBoxIsEnvironmentallyHazardous.DataBindings.Add("Checked", this.articleItemViewModel, "IsEnvironmentallyHazardous", false, DataSourceUpdateMode.OnPropertyChanged);
			checkBoxWaist.DataBindings.Add("Enabled", this.articleItemViewModel, "IsOptionalWaist", false, DataSourceUpdateMode.OnPropertyChanged);
			checkBoxWaist.DataBindings.Add("Checked", this.articleItemViewModel, "IsWaist", false, DataSourceUpdateMode.OnPropertyChanged);
			checkBoxUseExceptedQuantitiesRule.DataBindings.Add("Checked", this.articleItemViewModel, "UseExceptedQuantitiesRule", false, DataSourceUpdateMode.OnPropertyChanged);
			checkBoxUseLimitedQuantitesRule.DataBindings.Add("Checked", this.articleItemViewModel, "UseLimitedQuantitiesRule", false, DataSourceUpdateMode.OnPropertyChanged);
			checkBoxLithiumBatteryShipmentModeIB.DataBindings.Add("Enabled", this.articleItemViewModel, "IsLithiumBattery", false, DataSourceUpdateMode.OnPropertyChanged);
			checkBoxLithiumBatteryShipmentModeIB.DataBindings.Add("Checked", this.articleItemViewModel, "LithiumBatteryShipmentModeIB", false, DataSourceUpdateMode.OnPropertyChanged);
			checkBoxUsePassengerAndCargoAircraftRule.DataBindings.Add("Checked", this.articleItemViewModel, "UsePassengerAndCargoAircraftRule", false, DataSourceUpdateMode.OnPropertyChanged);

			// tabPagePackaging
			checkBoxApprovedClosure.DataBindings.Add("Checked", this.articleItemViewModel, "HasApprovedClosure", false, DataSourceUpdateMode.OnPropertyChanged);
			buttonAlternativePackagingType.DataBindings.Add("Enabled", this.articleItemViewModel, "UseAlternativeClosure", false, DataSourceUpdateMode.OnPropertyChanged);
			// The packaging type and UN code bindings depend on whether an approved closure is
			// used. They are built by helpers, so checkBoxApprovedClosure_Click can tear them down
			// and rebuild them.
			SetPackagingTypeDataBinding(this.articleItemViewModel.HasApprovedClosure);
			SetUnCodeDataBinding(this.articleItemViewModel.HasApprovedClosure);
			checkBoxClosureIsEmpty.DataBindings.Add("Checked", this.articleItemViewModel, "IsEmptyClosure", false, DataSourceUpdateMode.OnPropertyChanged);
			// Each quantity row follows the same pattern: Enabled and IsMandatoryField come from
			// view model flags, Number holds the value, and a unit combo converts between index
			// and unit symbol.
			textIONetWeightValue.DataBindings.Add("Enabled", this.articleItemViewModel, "IsNetWeightEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
			textIONetWeightValue.DataBindings.Add("IsMandatoryField", this.articleItemViewModel, "IsNetWeightMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
			textIONetWeightValue.DataBindings.Add("Number", this.articleItemViewModel, "NetWeightValue", false, DataSourceUpdateMode.OnPropertyChanged);
			comboBoxNetWeightUnit.DataBindings.Add("Enabled", this.articleItemViewModel, "IsNetWeightEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
			comboBoxNetWeightUnit.DataSource = this.articleItemViewModel.NetWeightUnitSymbols;
			// This is DataBindings[1] because the Enabled binding was added first; the Unit
			// helpers convert between the index and the mass unit symbol.
			comboBoxNetWeightUnit.DataBindings.Add("SelectedIndex", this.articleItemViewModel, "NetWeightUnitSymbol", true, DataSourceUpdateMode.OnPropertyChanged);
			comboBoxNetWeightUnit.DataBindings[1].Parse += new ConvertEventHandler(Unit.SelectedIndexToMassUnitSymbol);
			comboBoxNetWeightUnit.DataBindings[1].Format += new ConvertEventHandler(Unit.MassUnitSymbolToSelectedIndex);
			buttonCalculateNetByDensity.DataBindings.Add("Enabled", this.articleItemViewModel, "IsNetVolumeEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
			textIONetVolumeValue.DataBindings.Add("Enabled", this.articleItemViewModel, "IsNetVolumeEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
			textIONetVolumeValue.DataBindings.Add("IsMandatoryField", this.articleItemViewModel, "IsNetVolumeMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
			textIONetVolumeValue.DataBindings.Add("Number", this.articleItemViewModel, "NetVolumeValue", false, DataSourceUpdateMode.OnPropertyChanged);
			comboBoxNetVolumeUnit.DataBindings.Add("Enabled", this.articleItemViewModel, "IsNetVolumeEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
			comboBoxNetVolumeUnit.DataSource = this.articleItemViewModel.NetVolumeUnitSymbols;
			comboBoxNetVolumeUnit.DataBindings.Add("SelectedIndex", this.articleItemViewModel, "NetVolumeUnitSymbol", true, DataSourceUpdateMode.OnPropertyChanged);
			comboBoxNetVolumeUnit.DataBindings[1].Parse += new ConvertEventHandler(Unit.SelectedIndexToVolumeUnitSymbol);
			comboBoxNetVolumeUnit.DataBindings[1].Format += new ConvertEventHandler(Unit.VolumeUnitSymbolToSelectedIndex);
			textIOGrossWeightValue.DataBindings.Add("Enabled", this.articleItemViewModel, "IsGrossWeightEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOGrossWeightValue.DataBindings.Add("IsMandatoryField", this.articleItemViewModel, "IsGrossWeightMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOGrossWeightValue.DataBindings.Add("Number", this.articleItemViewModel, "GrossWeightValue", false, DataSourceUpdateMode.OnPropertyChanged);
			comboBoxGrossWeightUnit.DataBindings.Add("Enabled", this.articleItemViewModel, "IsGrossWeightEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
			comboBoxGrossWeightUnit.DataSource = this.articleItemViewModel.GrossWeightUnitSymbols;
			comboBoxGrossWeightUnit.DataBindings.Add("SelectedIndex", this.articleItemViewModel, "GrossWeightUnitSymbol", true, DataSourceUpdateMode.OnPropertyChanged);
			comboBoxGrossWeightUnit.DataBindings[1].Parse += new ConvertEventHandler(Unit.SelectedIndexToMassUnitSymbol);
			comboBoxGrossWeightUnit.DataBindings[1].Format += new ConvertEventHandler(Unit.MassUnitSymbolToSelectedIndex);
			textIONetExplosiveMassValue.DataBindings.Add("Enabled", this.articleItemViewModel, "IsNetExplosiveMassEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
			textIONetExplosiveMassValue.DataBindings.Add("IsMandatoryField", this.articleItemViewModel, "IsNetExplosiveMassMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
			textIONetExplosiveMassValue.DataBindings.Add("Number", this.articleItemViewModel, "NetExplosiveMassValue", false, DataSourceUpdateMode.OnPropertyChanged);
			comboBoxNetExplosiveMassUnit.DataBindings.Add("Enabled", this.articleItemViewModel, "IsNetExplosiveMassEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
			comboBoxNetExplosiveMassUnit.DataSource = this.articleItemViewModel.NetExplosiveMassUnitSymbols;
			comboBoxNetExplosiveMassUnit.DataBindings.Add("SelectedIndex", this.articleItemViewModel, "NetExplosiveMassUnitSymbol", true, DataSourceUpdateMode.OnPropertyChanged);
			comboBoxNetExplosiveMassUnit.DataBindings[1].Parse += new ConvertEventHandler(Unit.SelectedIndexToMassUnitSymbol);
			comboBoxNetExplosiveMassUnit.DataBindings[1].Format += new ConvertEventHandler(Unit.MassUnitSymbolToSelectedIndex);

			// A new ClosureType can change the UN code choices, so the UN code binding is rebuilt
			// and rereads ClosureUnCodes. The checkbox's current state decides approved or free
			// mode.
			articleItemViewModel.PropertyChanged += (sender, args) =>
			{
				if (args.PropertyName == "ClosureType")
				{
					SetUnCodeDataBinding(checkBoxApprovedClosure.Checked);
				}
			};
		}

		/// <summary>
		/// Parse handler: turns the combo's SelectedIndex into the segregation group string stored
		/// on the view model. An index below zero (no selection) is stored as an empty string.
		/// </summary>
		private void SelectedIndexToSegregationGroup(object sender, ConvertEventArgs cevent)
		{
			if ((int)(cevent.Value) < 0)
			{
				cevent.Value = string.Empty;
				return;
			}
			cevent.Value = articleItemViewModel.SegregationGroups[(int)(cevent.Value)];
		}

		/// <summary>
		/// Format handler: maps the stored group string back to its index. Array.IndexOf gives -1
		/// for a value not in the list, which leaves the combo with no selection.
		/// </summary>
		private void SegregationGroupToSelectedIndex(object sender, ConvertEventArgs cevent)
		{
			cevent.Value = Array.IndexOf(articleItemViewModel.SegregationGroups, cevent.Value.ToString());
		}

		/// <summary>
		/// Parse handler for the approved closure type combo; it works like
		/// SelectedIndexToSegregationGroup but uses ClosureTypes.
		/// </summary>
		private void SelectedIndexToClosureType(object sender, ConvertEventArgs cevent)
		{
			if ((int)(cevent.Value) < 0)
			{
				cevent.Value = string.Empty;
				return;
			}
			cevent.Value = articleItemViewModel.ClosureTypes[(int)(cevent.Value)];
		}

		/// <summary>
		/// Format handler for the closure type; a type not in ClosureTypes maps to -1, so nothing
		/// is selected.
		/// </summary>
		private void ClosureTypeToSelectedIndex(object sender, ConvertEventArgs cevent)
		{
			cevent.Value = Array.IndexOf(articleItemViewModel.ClosureTypes, cevent.Value.ToString());
		}

		/// <summary>
		/// Parse handler for the UN code. The list entries carry text after the code, so only the
		/// part before the first space is stored; an entry "X Y" is stored as "X".
		/// </summary>
		private void SelectedIndexToClosureUnCode(object sender, ConvertEventArgs cevent)
		{
			if ((int)(cevent.Value) < 0)
			{
				cevent.Value = string.Empty;
				return;
			}
			cevent.Value = articleItemViewModel.ClosureUnCodes[(int)(cevent.Value)].Split(' ')[0];
		}

		/// <summary>
		/// Format handler; it ignores the passed value and matches the view model's ClosureUnCode
		/// against the start of each entry. It selects the first entry that starts with that code,
		/// or -1 when none does.
		/// </summary>
		private void ClosureUnCodeToSelectedIndex(object sender, ConvertEventArgs cevent)
		{
			cevent.Value = Array.IndexOf(articleItemViewModel.ClosureUnCodes, Array.Find(articleItemViewModel.ClosureUnCodes, (item => { return item.StartsWith(articleItemViewModel.ClosureUnCode); })));
		}

		#region Form-Methods

		// Cancel
		private void ButtonCancel_Click(object sender, EventArgs e)
		{
			// Close is needed as well, because setting DialogResult only closes a form shown
			// modally.
			DialogResult = DialogResult.Cancel;
			Close();
		}

		// OK
		private void ButtonOk_Click(object sender, EventArgs e)
		{
			// Setting DialogResult on a modal form also closes it; a modeless one (the manager's) is
			// closed here. Saving or discarding happens in FormClosing.
			DialogResult = DialogResult.OK;
			if (!Modal) Close();
		}

		// Save-Event/Value-Checking:
		private void FormArticleItem_FormClosing(object sender, FormClosingEventArgs e)
		{
			// Closing with OK validates and saves. Any other result, including closing by the
			// title bar, reloads the model so unsaved edits are discarded.
			if (DialogResult == DialogResult.OK)
			{
				// ValidateChildren is called explicitly because the form and the text boxes have
				// AutoValidate disabled.
				if (ValidateChildren())
				{
					articleItemViewModel.ArticleItemModel.Save();
				}
				else
				{
					TELTATRA.PELSALIA.Base.App.Message.ShowMissingMandatoryInput();
					// Cancelling the close keeps the dialog open so the user can fill in the
					// mandatory fields.
					e.Cancel = true;
				}
			}
			else
			{
				articleItemViewModel.ArticleItemModel.Reload();
			}
		}

		#endregion

		#region tabPageIdentification

		/// <summary>
		/// The three identification edit buttons open the multilingual editor on the model's own
		/// string objects, not on the bound text.
		/// </summary>
		private void buttonEditName_Click(object sender, EventArgs e)
		{
			ShowEditTextForm(textIOName, articleItemViewModel.ArticleItemModel.Name);
		}

		private void buttonEditDescription1_Click(object sender, EventArgs e)
		{
			ShowEditTextForm(textIODescription1, articleItemViewModel.ArticleItemModel.Description1);
		}

		private void buttonEditDescription2_Click(object sender, EventArgs e)
		{
			ShowEditTextForm(textIODescription2, articleItemViewModel.ArticleItemModel.Description2);
		}

		#endregion

		#region tabPageClassification

		// dataGridViewHazardPhraseList
		private void SetDataGridViewHazardPhraseList()
		{
			// Rebuilds the grid from the model list. Column 0 holds the phrase ID, which the edit
			// and remove handlers read back from the selected row.
			dataGridViewHazardPhraseList.Rows.Clear();
			foreach (HazardPhrase hazardPhrase in articleItemViewModel.ArticleItemModel.HazardSubstance.HazardPhrases)
			{
				dataGridViewHazardPhraseList.Rows.Add(hazardPhrase.ID, hazardPhrase.BasicHazardPhrase.Number, hazardPhrase.BasicHazardPhrase.German);
			}
		}

		private void dataGridViewHazardPhraseList_RowsAdded(object sender, DataGridViewRowsAddedEventArgs e)
		{
			EnableDisableHazardPhraseButtons();
		}

		private void dataGridViewHazardPhraseList_RowsRemoved(object sender, DataGridViewRowsRemovedEventArgs e)
		{
			EnableDisableHazardPhraseButtons();
		}

		/// <summary>
		/// The buttons are enabled only while the grid has rows; the grid's RowsAdded and
		/// RowsRemoved events call this.
		/// </summary>
		private void EnableDisableHazardPhraseButtons()
		{
			buttonRemoveHazardPhrase.Enabled = (dataGridViewHazardPhraseList.Rows.Count > 0);
			buttonEditHazardPhrase.Enabled = (dataGridViewHazardPhraseList.Rows.Count > 0);
		}

		private void buttonAddHazardPhrase_Click(object sender, EventArgs e)
		{
			// FormObjectList reports the chosen object through SelectedObjectId, where 0 means
			// nothing was picked.
			FormObjectList form = new FormObjectList(typeof(HazardPhrase));
			form.ShowDialog();

			if (form.SelectedObjectId != 0)
			{
				articleItemViewModel.ArticleItemModel.HazardSubstance.HazardPhrases.Add(HazardPhrase.Get(form.SelectedObjectId));
				SetDataGridViewHazardPhraseList();
			}
			form.Dispose();
		}

		private void buttonEditHazardPhrase_Click(object sender, EventArgs e)
		{
			if (dataGridViewHazardPhraseList.SelectedRows.Count > 0)
				EditHazardPhrase();
			else
				TELTATRA.PELSALIA.Base.App.Message.ShowNoObjectSelected();
		}

		private void buttonRemoveHazardPhrase_Click(object sender, EventArgs e)
		{
			if (dataGridViewHazardPhraseList.SelectedRows.Count > 0)
			{
				if ((MessageBox.Show(Resources.Request_DeleteItem, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) == DialogResult.Yes)
				{
					// Removes the phrase from the model by the ID in column 0, then deletes only
					// that grid row instead of rebuilding the grid.
					articleItemViewModel.ArticleItemModel.HazardSubstance.HazardPhrases.Remove(HazardPhrase.Get((int)dataGridViewHazardPhraseList.SelectedRows[0].Cells[0].Value));
					dataGridViewHazardPhraseList.Rows.RemoveAt(dataGridViewHazardPhraseList.SelectedRows[0].Index);
				}
			}
			else
			{
				TELTATRA.PELSALIA.Base.App.Message.ShowNoObjectSelected();
			}
		}

		private void dataGridViewHazardPhraseList_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
		{
			// Double-click edits only when a row is selected, so a click on an empty area does
			// nothing.
			if (dataGridViewHazardPhraseList.SelectedRows.Count > 0)
				EditHazardPhrase();
		}

		private void EditHazardPhrase()
		{
			// The current ID preselects the entry in the pick list.
			int hazardPhraseId = (int)dataGridViewHazardPhraseList.SelectedRows[0].Cells[0].Value;
			FormObjectList form = new FormObjectList(typeof(HazardPhrase), hazardPhraseId);
			form.ShowDialog();

			// Nothing changes when the user picks nothing (0) or the same phrase. Otherwise the
			// old phrase is removed, the new one added, and the grid refilled from the model.
			if (form.SelectedObjectId != 0 && form.SelectedObjectId != hazardPhraseId)
			{
				articleItemViewModel.ArticleItemModel.HazardSubstance.HazardPhrases.Remove(HazardPhrase.Get(hazardPhraseId));
				articleItemViewModel.ArticleItemModel.HazardSubstance.HazardPhrases.Add(HazardPhrase.Get(form.SelectedObjectId));
				SetDataGridViewHazardPhraseList();
			}
			form.Dispose();
		}

		// dataGridViewPrecautionaryPhraseList
		private void SetDataGridViewPrecautionaryPhraseList()
		{
			// Same layout as the hazard phrase grid: column 0 holds the phrase ID used by the edit
			// and remove handlers.
			dataGridViewPrecautionaryPhraseList.Rows.Clear();
			foreach (PrecautionaryPhrase precautionaryPhrase in articleItemViewModel.ArticleItemModel.HazardSubstance.PrecautionaryPhrases)
			{
				dataGridViewPrecautionaryPhraseList.Rows.Add(precautionaryPhrase.ID, precautionaryPhrase.BasicPrecautionaryPhrase.Number, precautionaryPhrase.BasicPrecautionaryPhrase.German);
			}
		}

		private void dataGridViewPrecautionaryPhraseList_RowsAdded(object sender, DataGridViewRowsAddedEventArgs e)
		{
			EnableDisablePrecautionaryPhraseButtons();
		}

		private void dataGridViewPrecautionaryPhraseList_RowsRemoved(object sender, DataGridViewRowsRemovedEventArgs e)
		{
			EnableDisablePrecautionaryPhraseButtons();
		}

		/// <summary>
		/// Same rule as for the hazard phrases: edit and remove are available only while rows
		/// exist.
		/// </summary>
		private void EnableDisablePrecautionaryPhraseButtons()
		{
			buttonRemovePrecautionaryPhrase.Enabled = (dataGridViewPrecautionaryPhraseList.Rows.Count > 0);
			buttonEditPrecautionaryPhrase.Enabled = (dataGridViewPrecautionaryPhraseList.Rows.Count > 0);
		}

		/// <summary>
		/// Same flow as adding a hazard phrase; an ID of 0 from the pick list adds nothing.
		/// </summary>
		private void buttonAddPrecautionaryPhrase_Click(object sender, EventArgs e)
		{
			FormObjectList form = new FormObjectList(typeof(PrecautionaryPhrase));
			form.ShowDialog();

			if (form.SelectedObjectId != 0)
			{
				articleItemViewModel.ArticleItemModel.HazardSubstance.PrecautionaryPhrases.Add(PrecautionaryPhrase.Get(form.SelectedObjectId));
				SetDataGridViewPrecautionaryPhraseList();
			}
			form.Dispose();
		}

		private void buttonEditPrecautionaryPhrase_Click(object sender, EventArgs e)
		{
			if (dataGridViewPrecautionaryPhraseList.SelectedRows.Count > 0)
				EditPrecautionaryPhrase();
			else
				TELTATRA.PELSALIA.Base.App.Message.ShowNoObjectSelected();
		}

		private void buttonRemovePrecautionaryPhrase_Click(object sender, EventArgs e)
		{
			if (dataGridViewPrecautionaryPhraseList.SelectedRows.Count > 0)
			{
				if ((MessageBox.Show(Resources.Request_DeleteItem, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) == DialogResult.Yes)
				{
					// Removes the phrase from the model by its column-0 ID, then removes the
					// selected grid row directly.
					articleItemViewModel.ArticleItemModel.HazardSubstance.PrecautionaryPhrases.Remove(PrecautionaryPhrase.Get((int)dataGridViewPrecautionaryPhraseList.SelectedRows[0].Cells[0].Value));
					dataGridViewPrecautionaryPhraseList.Rows.RemoveAt(dataGridViewPrecautionaryPhraseList.SelectedRows[0].Index);
				}
			}
			else
			{
				TELTATRA.PELSALIA.Base.App.Message.ShowNoObjectSelected();
			}
		}

		private void dataGridViewPrecautionaryPhraseList_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
		{
			if (dataGridViewPrecautionaryPhraseList.SelectedRows.Count > 0)
				EditPrecautionaryPhrase();
		}

		/// <summary>
		/// Same swap logic as EditHazardPhrase, applied to the precautionary phrase list.
		/// </summary>
		private void EditPrecautionaryPhrase()
		{
			int precautionaryPhraseId = (int)dataGridViewPrecautionaryPhraseList.SelectedRows[0].Cells[0].Value;
			FormObjectList form = new FormObjectList(typeof(PrecautionaryPhrase), precautionaryPhraseId);
			form.ShowDialog();

			if (form.SelectedObjectId != 0 && form.SelectedObjectId != precautionaryPhraseId)
			{
				articleItemViewModel.ArticleItemModel.HazardSubstance.PrecautionaryPhrases.Remove(PrecautionaryPhrase.Get(precautionaryPhraseId));
				articleItemViewModel.ArticleItemModel.HazardSubstance.PrecautionaryPhrases.Add(PrecautionaryPhrase.Get(form.SelectedObjectId));
				SetDataGridViewPrecautionaryPhraseList();
			}
			form.Dispose();
		}
		
		/// <summary>
		/// Fills the comboboxes and the images if necessary.
		/// </summary>
		private void SetGhsPictograms()
		{
			// Slot i shows list entry i, so the list must hold at most five entries; Controls.Find
			// returns an empty array for a missing name. Setting SelectedItem to a different
			// layout raises that combo's SelectedIndexChanged handler.
			for (int i = 0; i < articleItemViewModel.ArticleItemModel.HazardSubstance.GhsPictograms.Count; i++)
			{
				(tableLayoutPanelClassification.Controls.Find("comboBoxGhsPictogram" + i.ToString(), false)[0] as ComboBox).SelectedItem = articleItemViewModel.ArticleItemModel.HazardSubstance.GhsPictograms[i].BasicGhsPictogram.Layout;
			}
		}

		#endregion

		#region tabPageClassificationGhs

		// dataGridViewHazardSubstanceList
		private void SetDataGridViewHazardSubstanceList()
		{
		}

		/// <summary>
		/// The substance grid's row events keep its edit and remove buttons in step with its row
		/// count, like the phrase grids.
		/// </summary>
		private void dataGridViewHazardSubstanceList_RowsAdded(object sender, DataGridViewRowsAddedEventArgs e)
		{
			EnableDisableHazardSubstanceItemButtons();
		}

		private void dataGridViewHazardSubstanceList_RowsRemoved(object sender, DataGridViewRowsRemovedEventArgs e)
		{
			EnableDisableHazardSubstanceItemButtons();
		}

		private void EnableDisableHazardSubstanceItemButtons()
		{
			buttonRemoveHazardSubstanceItem.Enabled = (dataGridViewHazardSubstanceList.Rows.Count > 0);
			buttonEditHazardSubstanceItem.Enabled = (dataGridViewHazardSubstanceList.Rows.Count > 0);
		}

		/// <summary>
		/// The new item is added to the model only when its dialog returns OK.
		/// </summary>
		private void buttonAddHazardSubstanceItem_Click(object sender, EventArgs e)
		{
			HazardSubstanceItem hazardSubstanceItem = HazardSubstanceItem.GetNew();
			FormHazardSubstanceItem form = new FormHazardSubstanceItem(hazardSubstanceItem);
			if (form.ShowDialog() == DialogResult.OK)
			{
				articleItemViewModel.ArticleItemModel.HazardSubstance.HazardSubstanceItems.Add(hazardSubstanceItem);
				// The article is saved right here, not at OK in FormClosing.
				articleItemViewModel.ArticleItemModel.Save();
				SetDataGridViewHazardSubstanceList();
				// Selects the last row so the item just added is highlighted.
				if (dataGridViewHazardSubstanceList.RowCount > 0)
					dataGridViewHazardSubstanceList.Rows[dataGridViewHazardSubstanceList.RowCount - 1].Selected = true;
			}
		}

		private void buttonEditHazardSubstanceItem_Click(object sender, EventArgs e)
		{
			if (dataGridViewHazardSubstanceList.SelectedRows.Count > 0)
				EditHazardSubstanceItem();
			else
				TELTATRA.PELSALIA.Base.App.Message.ShowNoObjectSelected();
		}

		private void buttonRemoveHazardSubstanceItem_Click(object sender, EventArgs e)
		{
			if (dataGridViewHazardSubstanceList.SelectedRows.Count > 0)
			{
				if ((MessageBox.Show(Resources.Request_DeleteItem, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) == DialogResult.Yes)
				{
					// Column 0 of the substance grid holds the item ID, which is used to fetch and
					// remove the item.
					articleItemViewModel.ArticleItemModel.HazardSubstance.HazardSubstanceItems.Remove(HazardSubstanceItem.Get((int)dataGridViewHazardSubstanceList.SelectedRows[0].Cells[0].Value));
					dataGridViewHazardSubstanceList.Rows.RemoveAt(dataGridViewHazardSubstanceList.SelectedRows[0].Index);
				}
			}
			else
			{
				TELTATRA.PELSALIA.Base.App.Message.ShowNoObjectSelected();
			}
		}

		/// <summary>
		/// Double-click goes straight to editing the selected substance row.
		/// </summary>
		private void dataGridViewSubstanceList_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
		{
			EditHazardSubstanceItem();
		}

		private void EditHazardSubstanceItem()
		{
			// The row index is remembered so the same row can be selected again after the grid is
			// refreshed.
			int index = dataGridViewHazardSubstanceList.SelectedRows[0].Index;
			FormHazardSubstanceItem form = new FormHazardSubstanceItem(HazardSubstanceItem.Get((int)dataGridViewHazardSubstanceList.SelectedRows[0].Cells[0].Value));
			if (form.ShowDialog() == DialogResult.OK)
			{
				SetDataGridViewHazardSubstanceList();
				dataGridViewHazardSubstanceList.Rows[index].Selected = true;
			}
		}

		#endregion

		#region tabPagePhysicalAndChemicalProperties
		#endregion

		#region tabPageTransport

		/// <summary>
		/// Shared by all five pictogram combo boxes. The slot number is the last character of the
		/// combo's name; "comboBoxGhsPictogram3" gives 3. Controls.Find matches the Name property,
		/// so slot 3 finds the field pictureBox1, whose Name is "pictureBoxGhsPictogram3".
		/// </summary>
		private void comboBoxGhsPictogram_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox comboBox = sender as ComboBox;
			int pictogramNumber = int.Parse(comboBox.Name.Remove(0, comboBox.Name.Length - 1));
			PictureBox pictureBox = tableLayoutPanelClassification.Controls.Find("pictureBoxGhsPictogram" + pictogramNumber.ToString(), false)[0] as PictureBox;

			if (comboBox.Text != "")
			{
				// A slot past the end of the list appends instead of replacing. With one pictogram
				// stored, choosing a layout in slot 3 appends it as entry 1.
				if (articleItemViewModel.ArticleItemModel.HazardSubstance.GhsPictograms.Count > pictogramNumber)
				{
					articleItemViewModel.ArticleItemModel.HazardSubstance.GhsPictograms[pictogramNumber].BasicGhsPictogram = TELTATRA.PELSALIA.Base.Regulations.GhsPictogram.Get("Layout", comboBox.Text);
				}
				else
				{
					articleItemViewModel.ArticleItemModel.HazardSubstance.GhsPictograms.Add(new TELTATRA.PELSALIA.Base.Client.GhsPictogram { BasicGhsPictogram = TELTATRA.PELSALIA.Base.Regulations.GhsPictogram.Get("Layout", comboBox.Text) });
				}
				// Math.Min covers that append. With two entries, min(3, 1) = 1 picks the new
				// entry, and the re-sync below then moves it into slot 1.
				pictureBox.Image = articleItemViewModel.ArticleItemModel.HazardSubstance.GhsPictograms[Math.Min(pictogramNumber, articleItemViewModel.ArticleItemModel.HazardSubstance.GhsPictograms.Count - 1)].BasicGhsPictogram.Image;
			}
			else
			{
				pictureBox.Image = null;
				if (articleItemViewModel.ArticleItemModel.HazardSubstance.GhsPictograms.Count > pictogramNumber)
				{
					// Clearing a slot removes that entry, so later entries shift down. With three
					// entries, clearing slot 1 leaves the old entry 2 at index 1.
					articleItemViewModel.ArticleItemModel.HazardSubstance.GhsPictograms.RemoveAt(pictogramNumber);
				}
			}
			// The list keeps no gaps, so the slots show it in order from the first one and the
			// slots after it stay empty.
			SetGhsPictograms();
			// Resets every slot after the last entry to the empty item 0. That fires this handler
			// with empty text, which clears the image but removes nothing, because those indexes
			// are past the end.
			for (int i = articleItemViewModel.ArticleItemModel.HazardSubstance.GhsPictograms.Count; i < 5; i++)
				(tableLayoutPanelClassification.Controls.Find("comboBoxGhsPictogram" + i.ToString(), false)[0] as ComboBox).SelectedIndex = 0;
		}
		/// <summary>
		/// The select and remove buttons of each transport mode call the two shared helpers below
		/// with their mode; the designer wires the "Change" buttons to the Select handlers.
		/// </summary>
		private void buttonSelectDangerousGoodRoad_Click(object sender, EventArgs e)
		{
			SetDangerousGoodBySelection(TransportMode.Road);
		}

		private void ButtonRemoveDangerousGoodsRoad_Click(object sender, EventArgs e)
		{
			RemoveDangerousGoodBySelection(TransportMode.Road);
		}

		private void buttonSelectDangerousGoodRail_Click(object sender, EventArgs e)
		{
			SetDangerousGoodBySelection(TransportMode.Rail);
		}

		private void ButtonRemoveDangerousGoodsRail_Click(object sender, EventArgs e)
		{
			RemoveDangerousGoodBySelection(TransportMode.Rail);
		}

		private void buttonSelectDangerousGoodSea_Click(object sender, EventArgs e)
		{
			SetDangerousGoodBySelection(TransportMode.Sea);
		}

		private void ButtonRemoveDangerousGoodsSea_Click(object sender, EventArgs e)
		{
			RemoveDangerousGoodBySelection(TransportMode.Sea);
		}

		private void buttonSelectDangerousGoodAir_Click(object sender, EventArgs e)
		{
			SetDangerousGoodBySelection(TransportMode.Air);
		}

		private void ButtonRemoveDangerousGoodsAir_Click(object sender, EventArgs e)
		{
			RemoveDangerousGoodBySelection(TransportMode.Air);
		}

		/// <summary>
		/// DangerousGoods is indexed by the transport mode's integer value. A mode with no entry
		/// preselects 0 in the pick list.
		/// </summary>
		private void SetDangerousGoodBySelection(TransportMode TransportMode)
		{
			FormObjectList form = new FormObjectList(DangerousGoods.GetType(TransportMode), articleItemViewModel.ArticleItemModel.TransportationProperty.DangerousGoods[(int)TransportMode]?.ID ?? 0);
			if (form.ShowDialog() == DialogResult.OK)
			{
				// The user is asked about the classification only on OK with a different
				// selection. The yes/no answer is passed to SetDangerousGood as its third
				// argument.
				if (form.SelectedObjectId != (articleItemViewModel.ArticleItemModel.TransportationProperty.DangerousGoods[(int)TransportMode]?.ID ?? 0))
				{
					articleItemViewModel.SetDangerousGood(form.SelectedObjectId, TransportMode, (MessageBox.Show(Resources.Request_ChangeDangerousGoodClassification, Resources.MessageBoxCaption_Request, MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes));
				}
			}
			form.Dispose();
		}

		private void RemoveDangerousGoodBySelection(TransportMode TransportMode)
		{
			// Removing passes ID 0 for the mode. SetDangerousGood runs whether the user answers
			// yes or no; the answer only sets the flag.
			articleItemViewModel.SetDangerousGood(0, TransportMode, (MessageBox.Show(Resources.Request_RemoveDangerousGoodClassification, Resources.MessageBoxCaption_Request, MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes));
		}

		/// <summary>
		/// Edits the transport property's alternative shipping name through the shared multilingual
		/// editor.
		/// </summary>
		private void buttonEditAlternativeProperShippingName_Click(object sender, EventArgs e)
		{
			ShowEditTextForm(textIOName, articleItemViewModel.ArticleItemModel.TransportationProperty.AlternativeProperShippingName);
		}

		/// <summary>
		/// Edits the technical name string through the same editor.
		/// </summary>
		private void buttonEditTechnicalName_Click(object sender, EventArgs e)
		{
			ShowEditTextForm(textIOName, articleItemViewModel.ArticleItemModel.TransportationProperty.TechnicalName);
		}

		#endregion

		#region tabPagePackaging

		/// <summary>
		/// When Click is raised, the checkbox already shows its new state, so both combos are
		/// rebuilt for that state.
		/// </summary>
		private void checkBoxApprovedClosure_Click(object sender, EventArgs e)
		{
			SetPackagingTypeDataBinding(checkBoxApprovedClosure.Checked);
			SetUnCodeDataBinding(checkBoxApprovedClosure.Checked);
		}

		private void SetPackagingTypeDataBinding(bool UseApprovedClosure)
		{
			// Clearing first keeps bindings from piling up when the user toggles the checkbox
			// several times.
			comboBoxPackagingType.DataBindings.Clear();
			if (UseApprovedClosure)
			{
				comboBoxPackagingType.DropDownStyle = ComboBoxStyle.DropDownList;
				comboBoxPackagingType.DataSource = articleItemViewModel.ClosureTypes;
				// In approved mode the combo picks from ClosureTypes; its only binding is
				// DataBindings[0], which gets the Parse and Format handlers.
				comboBoxPackagingType.DataBindings.Add("SelectedIndex", this.articleItemViewModel, "ClosureType", true, DataSourceUpdateMode.OnPropertyChanged);
				comboBoxPackagingType.DataBindings[0].Parse += new ConvertEventHandler(SelectedIndexToClosureType);
				comboBoxPackagingType.DataBindings[0].Format += new ConvertEventHandler(ClosureTypeToSelectedIndex);
			}
			else
			{
				// In free mode the list is detached and the combo becomes a simple text box whose
				// Text binds straight to ClosureType.
				comboBoxPackagingType.DataSource = null;
				comboBoxPackagingType.DropDownStyle = ComboBoxStyle.Simple;
				comboBoxPackagingType.DataBindings.Add("Text", this.articleItemViewModel, "ClosureType", false, DataSourceUpdateMode.OnPropertyChanged);
			}
		}

		private void SetUnCodeDataBinding(bool UseApprovedClosure)
		{
			// The Enabled binding is re-added first on every call, so the SelectedIndex binding
			// below always sits at DataBindings[1].
			comboBoxPackagingUnCode.DataBindings.Clear();
			comboBoxPackagingUnCode.DataBindings.Add("Enabled", this.articleItemViewModel, "HasClosureUnCode", false, DataSourceUpdateMode.OnPropertyChanged);
			if (UseApprovedClosure)
			{
				comboBoxPackagingUnCode.DataSource = articleItemViewModel.ClosureUnCodes;
				comboBoxPackagingUnCode.DataBindings.Add("SelectedIndex", this.articleItemViewModel, "ClosureUnCode", true, DataSourceUpdateMode.OnPropertyChanged);
				comboBoxPackagingUnCode.DataBindings[1].Parse += new ConvertEventHandler(SelectedIndexToClosureUnCode);
				comboBoxPackagingUnCode.DataBindings[1].Format += new ConvertEventHandler(ClosureUnCodeToSelectedIndex);
			}
			else
			{
				comboBoxPackagingUnCode.DataSource = null;
				comboBoxPackagingUnCode.Text = string.Empty;
				// Without an approved closure the UN code is cleared in the view model as well as
				// in the control.
				articleItemViewModel.ClosureUnCode = string.Empty;
			}
		}

		private void buttonAlternativeClosureType_Click(object sender, EventArgs e)
		{
			// Opens the multilingual editor on the model's packaging type string.
			ShowEditTextForm(comboBoxPackagingType, articleItemViewModel.ArticleItemModel.Packaging.Type);
		}

		private void buttonCalculateNetByDensity_Click(object sender, EventArgs e)
		{
			// Fills in whichever of weight and volume is zero. With volume 2, density 1.25 and
			// weight 0, the weight becomes 2.50. With weight 5, volume 0 and density 2, the volume
			// becomes 2.50. When both or neither are set, nothing changes, and the selected unit
			// symbols play no part.
			if (articleItemViewModel.NetWeightValue == decimal.Zero && articleItemViewModel.NetVolumeValue > decimal.Zero)
				articleItemViewModel.NetWeightValue = Math.Round(articleItemViewModel.NetVolumeValue * articleItemViewModel.RelativeDensity, 2);
			else if (articleItemViewModel.NetWeightValue > decimal.Zero && articleItemViewModel.NetVolumeValue == decimal.Zero && articleItemViewModel.RelativeDensity > decimal.Zero)
				articleItemViewModel.NetVolumeValue = Math.Round(articleItemViewModel.NetWeightValue / articleItemViewModel.RelativeDensity, 2);
		}
		#endregion

		#region Private Methods

		/// <summary>
		/// Shows FormMultilingualText modally on the given string and ignores the dialog's result.
		/// </summary>
		private void ShowEditTextForm(Control Control, LanguageStringClient4 ArticleItemString)
		{
			new FormMultilingualText(ArticleItemString).ShowDialog();
		}

		#endregion
	}
}
