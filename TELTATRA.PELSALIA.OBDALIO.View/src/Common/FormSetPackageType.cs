/*
 * Lets the user choose how a new packing list item is created, either from article data or as one
 * of four new packing kinds, and remembers the choice. The caller can switch off single choices
 * through the five enabled flags, which the constructor binds to the buttons' Enabled property.
 * When the window is shown, the stored default's button is bolded and focused. A click stores its
 * choice in CreateSelection and closes with OK, and closing with OK can replace the stored default
 * and turn off the show setting before saving.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
    public partial class FormSetPackageType : Form
    {
        /// <summary>
        /// The stored default holds these int values, 0 to 4, and SetDefaultSelection's switch
        /// follows the same order. Each alias shares a value with a member above, so either name
        /// casts to the same number.
        /// </summary>
        public enum CreatePackageSelection
        {
            FromArticleData,
            NewExceptedQuantityPacking,
            NewLimitedQuantityPacking,
            NewSinglePacking,
            NewCompositePacking,
            // Names the SimplyShipping program uses, in the order of its branches. It opens the
            // composite packing dialog with both rules on (excepted quantity packing), with
            // excepted quantity off (limited quantity packing), or with both rules off (full
            // composite packing), the flags CompositePackingViewModel reads.
            CreatePackageFromArticleData = FromArticleData,
            CreateCompositePacking = NewExceptedQuantityPacking,
            CreateOuterPacking = NewLimitedQuantityPacking,
            CreateSinglePacking = NewSinglePacking,
            CreateOverpack = NewCompositePacking
        }
        /// <summary>
        /// With OnPropertyChanged binding, a change to a button's Enabled property is also written
        /// back into its flag.
        /// </summary>
        public bool IsArticleDataEnabled { get; set; } = true;
        public bool IsExceptedQuantityEnabled { get; set; } = true;
        public bool IsLimitedQuantityEnabled { get; set; } = true;
        public bool IsSinglePackingEnabled { get; set; } = true;
        public bool IsCompositePackingEnabled { get; set; } = true;
        public CreatePackageSelection CreateSelection { get; set; } = CreatePackageSelection.NewSinglePacking;
        public FormSetPackageType()
        {
            InitializeComponent();
            // Must follow InitializeComponent, because the bindings need the buttons it creates.
            SetDataBinding();
        }
        private void SetDataBinding()
        {
            this.ButtonArticleDataPacking.DataBindings.Add("Enabled", this, "IsArticleDataEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            this.ButtonExceptedQuantityPacking.DataBindings.Add("Enabled", this, "IsExceptedQuantityEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            this.ButtonLimitedQuantityPacking.DataBindings.Add("Enabled", this, "IsLimitedQuantityEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            this.ButtonSinglePacking.DataBindings.Add("Enabled", this, "IsSinglePackingEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
            this.ButtonCompositePacking.DataBindings.Add("Enabled", this, "IsCompositePackingEnabled", false, DataSourceUpdateMode.OnPropertyChanged);
        }

        private void FormSetPackageType_Shown(object sender, EventArgs e)
        {
            SetDefaultSelection();
        }
        private void SetDefaultSelection()
        {
            Button defaultButton = null;

            // Values 0 to 4 match the enum's order, so the saved int of a CreateSelection selects
            // its own button. Any other value, for example a stored 7, falls back to single
            // packing, the same as CreateSelection's initial value.
            switch(Settings.Default.AddPackingListItemSelectionDefault)
            {
                case 0:
                    defaultButton = this.ButtonArticleDataPacking;
                    break;
                case 1:
                    defaultButton = this.ButtonExceptedQuantityPacking;
                    break;
                case 2:
                    defaultButton = this.ButtonLimitedQuantityPacking;
                    break;
                case 3:
                    defaultButton = this.ButtonSinglePacking;
                    break;
                case 4:
                    defaultButton = this.ButtonCompositePacking;
                    break;
                default:
                    defaultButton = this.ButtonSinglePacking;
                    break;
            }
            // set semi strong font 
            defaultButton.Font = new Font(defaultButton.Font.FontFamily, defaultButton.Font.Size, FontStyle.Bold);
            // Focus has no effect on a button disabled through its flag, so such a default stays
            // bold but unfocused.
            defaultButton.Focus();
        }
        private void ButtonArticleDataPacking_Click(object sender, EventArgs e)
        {
            CreateSelection = CreatePackageSelection.FromArticleData;
            this.DialogResult = DialogResult.OK;
            this.Close();
        }
        private void ButtonExceptedQuantityPacking_Click(object sender, EventArgs e)
        {
            CreateSelection = CreatePackageSelection.NewExceptedQuantityPacking;
            this.DialogResult = DialogResult.OK;
            this.Close();
        }
        private void ButtonLimitedQuantityPacking_Click(object sender, EventArgs e)
        {
            CreateSelection = CreatePackageSelection.NewLimitedQuantityPacking;
            this.DialogResult = DialogResult.OK;
            this.Close();
        }
        private void ButtonSinglePacking_Click(object sender, EventArgs e)
        {
            CreateSelection = CreatePackageSelection.NewSinglePacking;
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void ButtonCompositePacking_Click(object sender, EventArgs e)
        {
            CreateSelection = CreatePackageSelection.NewCompositePacking;
            this.DialogResult = DialogResult.OK;
            this.Close();
        }
        private void FormSetPackageType_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Only the choice buttons set OK, so closing the window any other way saves nothing.
            // An OK choice replaces the stored default while its box is checked, and Save runs
            // only when something changed.
            if(this.DialogResult == DialogResult.OK)
            {
                bool defaultChanged = false;
                // save selection for next times as default
                if (this.checkBoxApplyForNextTime.Checked && Settings.Default.AddPackingListItemSelectionDefault != (int)this.CreateSelection)
                {
                    // For example, a stored 3 followed by a click on the limited quantity button
                    // with the apply box checked stores 2.
                    Settings.Default.AddPackingListItemSelectionDefault = (int)this.CreateSelection;
                    defaultChanged = true;
                }
                // Turning the show flag off also counts as a change, so Save runs even when the
                // default stayed the same; unlike the default, this step does not depend on the
                // apply box.
                if(this.checkBoxDoNotShowAgain.Checked)
                {
                    Settings.Default.AddPackingListItemSelectionShow = false;
                    defaultChanged = true;
                }
                if(defaultChanged)
                {
                    Settings.Default.Save();
                }
            }
        }
    }
}
