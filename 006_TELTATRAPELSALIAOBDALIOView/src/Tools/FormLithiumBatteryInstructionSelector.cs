using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Models;
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace TELTATRA.PELSALIA.OBDALIO.View.Tools
{
	public partial class FormLithiumBatteryInstructionSelector : Form
	{
		#region Private Fields

		LithiumBatteryGuide model;

		#endregion Private Fields

		#region Public Constructors

		public FormLithiumBatteryInstructionSelector()
		{
			// The model is created first and the controls next, because the bindings need both to
			// exist.
			this.model = new LithiumBatteryGuide();
			this.InitializeComponent();
			this.SetDataBinding();
		}

		#endregion Public Constructors

		#region Private Methods

		/// <summary>
		/// Items are added before the bindings because each SelectedIndex binding pushes the model
		/// value into its combo box at once, and an index without an item would throw.
		/// </summary>
		void SetDataBinding()
		{
			// The order of these semicolon-separated entries must match the enum values, since the
			// list index is the enum value.
			this.comboBoxTransportMode.Items.AddRange(Properties.Resources.Expression_TransportMode.Split(';'));
			this.comboBoxBatteryType.Items.AddRange(Properties.Resources.Expression_BatteryType.Split(';'));
			this.comboBoxShippingMethod.Items.AddRange(Properties.Resources.Expression_ShippingMethod.Split(';'));
			this.comboBoxWeightPerBatteryUnit.Items.AddRange(Unit.GetSymbolList("mass"));
			this.textIOCountOfCellsPerBattery.DataBindings.Add("Value", this.model, "CountOfCellsPerBattery", false, DataSourceUpdateMode.OnPropertyChanged);
			this.textIOCountOfBatteries.DataBindings.Add("Value", this.model, "CountOfBatteries", false, DataSourceUpdateMode.OnPropertyChanged);
			this.textIOElectricalPowerPerCell.DataBindings.Add("Value", this.model, "ElectricalPowerPerCell", false, DataSourceUpdateMode.OnPropertyChanged);
			// Energy per cell is required and editable only for a lithium-ion type.
			this.textIOElectricalPowerPerCell.DataBindings.Add("IsMandatoryField", this.model, "IsLithiumIonBatteryType", false, DataSourceUpdateMode.OnPropertyChanged);
			this.textIOElectricalPowerPerCell.DataBindings.Add("Enabled", this.model, "IsLithiumIonBatteryType", false, DataSourceUpdateMode.OnPropertyChanged);
			this.textIOLithiumAmountPerCell.DataBindings.Add("Value", this.model, "LithiumAmountPerCell", false, DataSourceUpdateMode.OnPropertyChanged);
			// Formatting is on so Format and Parse run: index 2 maps to (TransportMode)2 and back.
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

		#endregion Private Methods
	}
}
