/*
 * Modal chooser between importing address data and material data. Each button records its choice
 * in ImportDataType, sets DialogResult to OK and closes the form.
 */
using System;
using System.Windows.Forms;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
	public partial class FormSetDataImportType : Form
	{
		public FormSetDataImportType()
		{
			InitializeComponent();
		}
		/// <summary>
		/// The aliases share values (Addresses and ShippingPaper are 0, Articles and
		/// SpecificDangerousGoods are 1), so a switch cannot list an alias beside its base name.
		/// </summary>
		public enum ImportDataTypeSelection
		{
			AddressData,
			MaterialData,
			// Names the SimplyShipping program uses for the same two choices.
			Addresses = AddressData,
			ShippingPaper = AddressData,
			Articles = MaterialData,
			SpecificDangerousGoods = MaterialData
		}

		public ImportDataTypeSelection ImportDataType { get; set; }

		private void ButtonAddressData_Click(object sender, EventArgs e)
		{
			ImportDataType = ImportDataTypeSelection.AddressData;
			DialogResult = DialogResult.OK;
			Close();
		}

		private void ButtonMaterialData_Click(object sender, EventArgs e)
		{
			ImportDataType = ImportDataTypeSelection.MaterialData;
			DialogResult = DialogResult.OK;
			Close();
		}

	}
}
