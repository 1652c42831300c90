/*
 * Modal picker for a transport mode, offered as road, rail, sea and air radio buttons. The mode is
 * read from and written to each radio button's TabIndex, so every TabIndex must equal its
 * TransportMode value. On load the saved default is preselected, and on OK the choice can be
 * stored as the new default.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
	public partial class FormSetCarrier : Form
	{
		public FormSetCarrier()
		{
			InitializeComponent();
		}

		public TransportMode SelectedTransportMode
		{
			get { return GetTransportMode(); }
		}

		private void FormAddPackingListItemSelection_Load(object sender, EventArgs e)
		{
			SetSelection(Settings.Default.DefaultCarrierSelection);
		}

		private void buttonOk_Click(object sender, EventArgs e)
		{
			if (checkBoxApplyForNextTime.Checked)
			{
				// Save persists the value so the next dialog preselects it; buttonOk's
				// DialogResult then closes the form.
				Settings.Default.DefaultCarrierSelection = (int) GetTransportMode();
				Settings.Default.Save();
			}
		}

		private TransportMode GetTransportMode()
		{
			var result = new TransportMode();
			foreach (var control in tableLayoutPanelMain.Controls)
			{
				if (control is RadioButton && (control as RadioButton).Checked)
					return (TransportMode) ((control as RadioButton).TabIndex);
			}
			// Reached only when no radio button is checked, for example when the saved index
			// matched none of them.
			return result;
		}

		private void SetSelection(int Index)
		{
			foreach (var control in tableLayoutPanelMain.Controls)
			{
				if (control is RadioButton)
				{
					var radioButton = control as RadioButton;
					if (radioButton.TabIndex == Index)
					{
						radioButton.Checked = true;
						// The bold font keeps marking the stored default even after the user picks
						// another option.
						radioButton.Font = new Font(radioButton.Font.FontFamily, radioButton.Font.Size, FontStyle.Bold);
						break;
					}
				}
			}
		}
	}
}
