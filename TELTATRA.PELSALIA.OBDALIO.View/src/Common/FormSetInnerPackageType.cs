/*
 * Asks the user whether a new inner packing list item comes from article data or from the
 * dangerous goods list, and remembers the answer. When the window is shown, the stored default's
 * button is bolded and focused. Each button click records its choice in CreateSelection and closes
 * with OK. The closing handler then writes that choice and the do-not-show-again box back into the
 * settings.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
    public partial class FormSetInnerPackageType : Form
    {
        public FormSetInnerPackageType()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The stored default holds these int values; FromArticleList shares 0 with
        /// FromArticleData, so both names cast to the same number.
        /// </summary>
        public enum CreateInnerPackageSelection
        {
            FromArticleData,
            FromDangerousGoodList,
            FromArticleList = FromArticleData
        }

        private void FormSetInnerPackageType_Shown(object sender, EventArgs e)
        {
            SetDefaultSelection();
        }
        public CreateInnerPackageSelection CreateSelection { get; set; } = CreateInnerPackageSelection.FromDangerousGoodList;

        private void SetDefaultSelection()
        {
            Button defaultButton;

            // Stored 0 picks the article data button; 1 and any other value pick the dangerous
            // goods button, which matches CreateSelection's initial value.
            switch (Settings.Default.AddInnerPackingListItemSelectionDefault)
            {
                case 0:
                    defaultButton = this.ButtonFromArticleData;
                    break;
                case 1:
                    defaultButton = this.ButtonFromDangerousGoodList;
                    break;
                default:
                    defaultButton = this.ButtonFromDangerousGoodList;
                    break;
            }
            // set semi strong font 
            defaultButton.Font = new Font(defaultButton.Font.FontFamily, defaultButton.Font.Size, FontStyle.Bold);
            defaultButton.Focus();
        }
        private void ButtonFromArticleData_Click(object sender, EventArgs e)
        {
            CreateSelection = CreateInnerPackageSelection.FromArticleData;
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void ButtonFromDangerousGoodList_Click(object sender, EventArgs e)
        {
            CreateSelection = CreateInnerPackageSelection.FromDangerousGoodList;
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void FormSetInnerPackageType_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Only the two choice buttons set OK, so closing the window any other way saves
            // nothing. For example, a stored 1 followed by a click on the article data button
            // stores 0, and Save runs only if that value or the show flag changed.
            if(this.DialogResult == DialogResult.OK)
            {
                bool defaultChanged = false;
                // save selection for next times as default
                if (Settings.Default.AddInnerPackingListItemSelectionDefault != (int)this.CreateSelection)
                {
                    Settings.Default.AddInnerPackingListItemSelectionDefault = (int)this.CreateSelection;
                    defaultChanged = true;
                }
                if(this.checkBoxDoNotShowAgain.Checked)
                {
                    Settings.Default.AddInnerPackingListItemSelectionShow = false;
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
