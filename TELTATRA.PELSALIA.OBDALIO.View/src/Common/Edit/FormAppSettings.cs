/*
 * Shows and saves the application settings: the startup mode, one default shipping paper layout
 * per transport mode, and the automatic update options. The constructor builds the controls and
 * fills them from the shared AppConfiguration instance and the user settings. The OK handler
 * writes the values back and saves both stores. The layout lists in shippingPaperLayoutList link
 * the two steps: the names in each combo box come from list i in list order, and the selected
 * position is later mapped back through that same list to a layout ID.
 */
using System;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using System.Linq;
using TELTATRA.PELSALIA.Services.Config;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    public partial class FormAppSettings : System.Windows.Forms.Form
    {

        public FormAppSettings()
        {
            InitializeComponent();
            // Must run after InitializeComponent, because it writes into the controls that call
            // creates.
            SetDataBinding();
        }

        #region Private Methods
        private void SetDataBinding()
        {
            checkBoxStartupModeSimplyShipping.Checked =
                Configuration<AppConfiguration>.GetInstance().StartupMode == System.Enum.GetName(typeof(Environment.ProgramStartupMode), Environment.ProgramStartupMode.SimplyShipping);
            // Each index is cast to TransportMode, and the code below treats slots 0 to 3 as road,
            // rail, sea and air.
            for (int i = 0; i <= 3; i++)
                shippingPaperLayoutList[i] = TELTATRA.PELSALIA.Base.Client.ShippingPaperLayout.GetPreFilteredList((Base.Client.TransportMode)i);

            foreach (var item in shippingPaperLayoutList[0])
                comboBoxShippingPaperLayoutRoad.Items.Add(item.Name.CurrentCulture);
            foreach (var item in shippingPaperLayoutList[1])
                comboBoxShippingPaperLayoutRail.Items.Add(item.Name.CurrentCulture);
            foreach (var item in shippingPaperLayoutList[2])
                comboBoxShippingPaperLayoutSea.Items.Add(item.Name.CurrentCulture);
            foreach (var item in shippingPaperLayoutList[3])
                comboBoxShippingPaperLayoutAir.Items.Add(item.Name.CurrentCulture);

            checkBoxAutoUpdate.Checked = Configuration<AppConfiguration>.GetInstance().AutomaticUpdate;
            textIOUpdatePath.Value = Configuration<AppConfiguration>.GetInstance().UpdatePath;

            // The setting holds layout IDs joined by ';' in road;rail;sea;air order, e.g.
            // "12;0;7;0". At least four numeric parts are needed, because ids[0] to ids[3] are
            // read and int.Parse throws on text that is not a number. An ID of 0 or less picks the
            // layout that GetDefault returns for that mode.
            var ids = Settings.Default.DefaultShippingPaperLayout.Split(';').Select(s => int.Parse(s)).ToArray();
            // Setting Text on a DropDownList combo selects the item with the matching name, which
            // sets the SelectedIndex that buttonOk_Click reads.
            if (ids[0] > 0)
                comboBoxShippingPaperLayoutRoad.Text = Base.EntityObject<Base.Client.ShippingPaperLayout>.Get(ids[0]).Name.CurrentCulture;
            else
                comboBoxShippingPaperLayoutRoad.Text = Base.Client.ShippingPaperLayout.GetDefault(Base.Client.TransportMode.Road).Name.CurrentCulture;
            if (ids[1] > 0)
                comboBoxShippingPaperLayoutRail.Text = Base.EntityObject<Base.Client.ShippingPaperLayout>.Get(ids[1]).Name.CurrentCulture;
            else
                comboBoxShippingPaperLayoutRail.Text = Base.Client.ShippingPaperLayout.GetDefault(Base.Client.TransportMode.Rail).Name.CurrentCulture;
            if (ids[2] > 0)
                comboBoxShippingPaperLayoutSea.Text = Base.EntityObject<Base.Client.ShippingPaperLayout>.Get(ids[2]).Name.CurrentCulture;
            else
                comboBoxShippingPaperLayoutSea.Text = Base.Client.ShippingPaperLayout.GetDefault(Base.Client.TransportMode.Sea).Name.CurrentCulture;
            if (ids[3] > 0)
                comboBoxShippingPaperLayoutAir.Text = Base.EntityObject<Base.Client.ShippingPaperLayout>.Get(ids[3]).Name.CurrentCulture;
            else
                comboBoxShippingPaperLayoutAir.Text = Base.Client.ShippingPaperLayout.GetDefault(Base.Client.TransportMode.Air).Name.CurrentCulture;

            // A combo with one entry or none is disabled, since there is nothing to choose from.
            comboBoxShippingPaperLayoutRoad.Enabled = comboBoxShippingPaperLayoutRoad.Items.Count > 1;
            comboBoxShippingPaperLayoutRail.Enabled = comboBoxShippingPaperLayoutRail.Items.Count > 1;
            comboBoxShippingPaperLayoutSea.Enabled = comboBoxShippingPaperLayoutSea.Items.Count > 1;
            comboBoxShippingPaperLayoutAir.Enabled = comboBoxShippingPaperLayoutAir.Items.Count > 1;
        }
        #endregion

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            // Nothing is written back, so the stored settings stay as they were.
            Close();
        }

        private void buttonOk_Click(object sender, EventArgs e)
        {
            // The update path field is mandatory, so a failed validation shows the missing-input
            // message and leaves the form open.
            if (ValidateChildren())
            {
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;
                if (checkBoxStartupModeSimplyShipping.Checked)
                    Configuration<AppConfiguration>.GetInstance().StartupMode =
                        System.Enum.GetName(typeof(Environment.ProgramStartupMode),
                            Environment.ProgramStartupMode.SimplyShipping);
                // Unchecked, a stored SimplyShipping mode gives way to the manager's own start;
                // another stored mode stays.
                else if (Configuration<AppConfiguration>.GetInstance().StartupMode == System.Enum.GetName(typeof(Environment.ProgramStartupMode), Environment.ProgramStartupMode.SimplyShipping))
                    Configuration<AppConfiguration>.GetInstance().StartupMode = nameof(Environment.ProgramStartupMode.StartOBDALIO);
                // Each SelectedIndex indexes the list that filled its combo, so the chosen name
                // becomes a layout ID again. The IDs are joined in the same road;rail;sea;air
                // order that SetDataBinding splits, e.g. 12, 3, 7, 5 gives "12;3;7;5".
                Settings.Default.DefaultShippingPaperLayout =
                        string.Join(";",
                        new int[] { shippingPaperLayoutList[0][comboBoxShippingPaperLayoutRoad.SelectedIndex].ID,
                              shippingPaperLayoutList[1][comboBoxShippingPaperLayoutRail.SelectedIndex].ID,
                              shippingPaperLayoutList[2][comboBoxShippingPaperLayoutSea.SelectedIndex].ID,
                              shippingPaperLayoutList[3][comboBoxShippingPaperLayoutAir.SelectedIndex].ID }.Select(i => i.ToString()).ToArray());
                Configuration<AppConfiguration>.GetInstance().AutomaticUpdate = checkBoxAutoUpdate.Checked;
                Configuration<AppConfiguration>.GetInstance().UpdatePath = textIOUpdatePath.Value;

                // Saves the user settings that hold the layout IDs.
                Settings.Default.Save();
                // The start mode and update settings live in the application configuration file.
                Configuration<AppConfiguration>.GetInstance().Save();
                // Resets the wait cursor set before saving, before the form closes.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
                Close();
            }
            else
                Message.ShowMissingMandatoryInput();
        }
    }
}
