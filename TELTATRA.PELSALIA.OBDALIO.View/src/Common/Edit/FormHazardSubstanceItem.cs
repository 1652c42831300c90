/*
 * Edits one HazardSubstanceItem passed to the constructor. Concentration and the label flag are
 * bound to it and written through as the user edits, while the substance name is shown read-only
 * and changes only by picking from a list. On closing with OK, child validation decides: the item
 * is saved, or a missing-input message is shown and closing is cancelled.
 */
using System;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.Base;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    public partial class FormHazardSubstanceItem : Form
    {
        #region properties
        public HazardSubstanceItem HazardSubstanceItem { get; set; }
        #endregion

        #region constructors
        public FormHazardSubstanceItem(HazardSubstanceItem HazardSubstanceItem)
        {
            InitializeComponent();
            this.HazardSubstanceItem = HazardSubstanceItem;
            // Must follow the assignment above, since binding reads the item.
            SetDataBinding();
        }
        #endregion

        #region events
        
        #region form event
        private void FormHazardSubstanceItem_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (this.DialogResult == System.Windows.Forms.DialogResult.OK)
            {
                // Both text fields have AutoValidate disabled, so their mandatory checks run here
                // when OK is pressed.
                if (this.ValidateChildren())
                {
                    HazardSubstanceItem.Save();
                }
                else
                {
                    TELTATRA.PELSALIA.Base.App.Message.ShowMissingMandatoryInput();
                    // Keeps the form open so the user can complete the input.
                    e.Cancel = true;
                }
            }
        }

        private void buttonSelectHazardSubstance_Click(object sender, EventArgs e)
        {
            var form = new FormObjectList(typeof(HazardSubstance), HazardSubstanceItem.ID, "", "");
            form.ShowDialog();
            // Only a nonzero id changes the item; zero leaves it as it was.
            if (form.SelectedObjectId != 0)
            {
                // The chosen entry is a substance of the core data: the item takes it as its known
                // substance, with its name.
                HazardSubstanceItem.KnownHazardSubstanceId = form.SelectedObjectId;
                HazardSubstanceItem.Name.CurrentCulture = HazardSubstanceItem.KnownHazardSubstance.Name.CurrentCulture;
                // The substance field is not data-bound, so its display is refreshed by hand.
                textIOHazardSubstance.Value = HazardSubstanceItem.Name.CurrentCulture;
            }
            form.Dispose();
        }
        #endregion    

        #endregion

        #region methods

        private void SetDataBinding()
        {
            textIOHazardSubstanceItemConcentration.DataBindings.Add("Value", HazardSubstanceItem, "Concentration", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxRequiredOnLabel.DataBindings.Add("Checked", HazardSubstanceItem, "IsToDeclareOnProductLabel", false, DataSourceUpdateMode.OnPropertyChanged);

            // Copied once rather than bound; the select button keeps it current afterwards.
            textIOHazardSubstance.Value = HazardSubstanceItem.Name.CurrentCulture;
        }
        #endregion
    }
}
