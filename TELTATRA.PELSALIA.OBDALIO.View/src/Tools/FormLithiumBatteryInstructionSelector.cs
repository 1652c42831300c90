/*
 * Collects lithium battery shipping inputs, keeps them bound two-way to one LithiumBatteryGuide
 * model, and on Ok shows the instruction the model derives from them. The constructor creates the
 * model, then the controls, then the bindings, because the bindings need both to exist. The combo
 * boxes are filled from semicolon-separated resource strings, and each selected index is converted
 * to and from an enum value. The Ok handler only reads the model; the button's DialogResult closes
 * the dialog after the message box returns.
 */
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Models;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace TELTATRA.PELSALIA.OBDALIO.View.Tools
{
	public partial class FormLithiumBatteryInstructionSelector : Form
	{
		#region Private Fields

		/// <summary>
		/// The bindings and the Ok handler share this one instance for the life of the form.
		/// </summary>
		LithiumBatteryGuide model;

		#endregion Private Fields

		#region Public Constructors

		public FormLithiumBatteryInstructionSelector()
		{
			this.model = new LithiumBatteryGuide();
			this.InitializeComponent();
			this.SetDataBinding();
		}

		#endregion Public Constructors

		#region Private Methods

		void SetDataBinding()
		{
			// Items are added before the SelectedIndex bindings below, so an index coming from the
			// model has an entry to select. The order of each resource list must match the numeric
			// values of its enum.
			this.comboBoxTransportMode.Items.AddRange(Properties.Resources.Expression_TransportMode.Split(';'));
			this.comboBoxBatteryType.Items.AddRange(Properties.Resources.Expression_BatteryType.Split(';'));
			this.comboBoxShippingMethod.Items.AddRange(Properties.Resources.Expression_ShippingMethod.Split(';'));
			this.comboBoxWeightPerBatteryUnit.Items.AddRange(Unit.GetSymbolList("mass"));
			this.textIOCountOfCellsPerBattery.DataBindings.Add("Value", this.model, "CountOfCellsPerBattery", false, DataSourceUpdateMode.OnPropertyChanged);
			this.textIOCountOfBatteries.DataBindings.Add("Value", this.model, "CountOfBatteries", false, DataSourceUpdateMode.OnPropertyChanged);
			this.textIOElectricalPowerPerCell.DataBindings.Add("Value", this.model, "ElectricalPowerPerCell", false, DataSourceUpdateMode.OnPropertyChanged);
			// The power-per-cell field is mandatory and enabled only while the model's
			// IsLithiumIonBatteryType flag is true.
			this.textIOElectricalPowerPerCell.DataBindings.Add("IsMandatoryField", this.model, "IsLithiumIonBatteryType", false, DataSourceUpdateMode.OnPropertyChanged);
			this.textIOElectricalPowerPerCell.DataBindings.Add("Enabled", this.model, "IsLithiumIonBatteryType", false, DataSourceUpdateMode.OnPropertyChanged);
			this.textIOLithiumAmountPerCell.DataBindings.Add("Value", this.model, "LithiumAmountPerCell", false, DataSourceUpdateMode.OnPropertyChanged);
			// Formatting is enabled so Format and Parse run. Format casts the enum to int for
			// SelectedIndex, and Parse casts it back, so index 2 becomes (TransportMode)2.
			var transportModeDataBinding = new Binding("SelectedIndex", this.model, "TransportMode", true, DataSourceUpdateMode.OnPropertyChanged);
			transportModeDataBinding.Format += (sender, cevent) => { cevent.Value = (int)cevent.Value; };
			transportModeDataBinding.Parse += (sender, cevent) => { cevent.Value = (TransportMode)cevent.Value; };
			this.comboBoxTransportMode.DataBindings.Add(transportModeDataBinding);
			var batteryTypeMode = new Binding("SelectedIndex", this.model, "BatteryType", true, DataSourceUpdateMode.OnPropertyChanged);
			batteryTypeMode.Format += (sender, cevent) => { cevent.Value = (int)cevent.Value; };
			batteryTypeMode.Parse += (sender, cevent) => { cevent.Value = (BatteryType)cevent.Value; };
			this.comboBoxBatteryType.DataBindings.Add(batteryTypeMode);
			var shippingMethodeMode = new Binding("SelectedIndex", this.model, "ShippingMethode", true, DataSourceUpdateMode.OnPropertyChanged);
			shippingMethodeMode.Format += (sender, cevent) => { cevent.Value = (int)cevent.Value; };
			shippingMethodeMode.Parse += (sender, cevent) => { cevent.Value = (ShippingMethode)cevent.Value; };
			this.comboBoxShippingMethod.DataBindings.Add(shippingMethodeMode);
		}

		/// <summary>
		/// Shows the instruction for the inputs before the dialog closes.
		/// </summary>
		void buttonOk_Click(object sender, EventArgs e)
		{
			// The text starts with the short description and one blank line.
			var instruction = new StringBuilder(this.model.ApplicableDangerousGood.GetShortDescription()).AppendLine().AppendLine();
			// The cases are checked in order: forbidden, then not restricted, then the detail
			// lines. Only Air adds the section line.
			if (!this.model.TransportIsPermitted)
				instruction.AppendLine("Beförderung verboten");
			else if (this.model.IsNotRestricted)
				instruction.AppendLine("Nicht den Vorschriften unterstellt");
			else
			{
				instruction.AppendLine("Volles Gefahrgut: " + (this.model.IsFullDangerousGood ? "ja" : "nein"));
				if (this.model.TransportMode == TransportMode.Air)
					instruction.AppendLine("Abschnitt: " + this.model.ShipmentModeAir);
				instruction.AppendLine("Höchstmenge je Versandstück: " + this.model.MaxPerPackage);
				instruction.AppendLine("Ladezustand höchstens: " + this.model.StateOfChargeInPercent + " %");
				instruction.AppendLine("UN-geprüfte Verpackung: " + (this.model.IsUnPackageRequired ? "ja" : "nein"));
				instruction.AppendLine("Beförderungsdokument: " + (this.model.IsDocumentationRequired ? "ja" : "nein"));
				instruction.AppendLine("Kennzeichen: " + string.Join(", ", this.model.GetApplicableLabels().Select(label => label.Layout)));
			}
			MessageBox.Show(instruction.ToString(), this.Text);
		}

		#endregion Private Methods
	}
}
