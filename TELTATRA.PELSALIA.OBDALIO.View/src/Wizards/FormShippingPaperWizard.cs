/*
 * Edits one shipping paper as a wizard whose pages are the tabs of wizardPages, with its controls
 * bound two ways to a ShippingPaperViewModel. The view model is made in SetShippingPaper, either
 * from the constructor's paper or, on first show, from a new paper for the transport mode the user
 * picks; every handler expects it to exist. The packing list box is rebuilt from the paper's
 * ArticleItems whenever the view model raises PackingListChanged and after each edit or removal,
 * so list positions match item positions. Changes are saved when a page is left forward, after
 * each add, edit or removal, and before the PDF is written.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Common;
using TELTATRA.PELSALIA.OBDALIO.View.Common.Edit;
using TELTATRA.PELSALIA.OBDALIO.View.Models;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;

namespace TELTATRA.PELSALIA.OBDALIO.View.Wizards
{
    /// <summary>
    /// The shipping paper wizard of the manager program, in three steps: general data, packing
    /// list, and the PDF. It works through ShippingPaperViewModel and opens the packing dialogs
    /// for the items. Started without a paper, it first asks for the transport mode.
    /// </summary>
    public partial class FormShippingPaperWizard : Form
    {
        /// <summary>
        /// Null until SetShippingPaper runs; the Shown handler uses null to know that no paper has
        /// been given yet.
        /// </summary>
        private ShippingPaperViewModel shippingPaperViewModel;

        public FormShippingPaperWizard()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Binding here makes the Shown handler return at once, so no transport mode is asked for.
        /// </summary>
        public FormShippingPaperWizard(IShippingPaper ShippingPaper)
        {
            InitializeComponent();
            SetShippingPaper(ShippingPaper);
        }

        private TransportMode TransportMode
        {
            get { return shippingPaperViewModel.TransportMode; }
        }

        /// <summary>
        /// The regulation of the transport mode, e.g. "ADR" for road.
        /// </summary>
        private string RegulationName
        {
            // The numeric value of the transport mode indexes this array, so 0 gives ADR, 1 RID, 2
            // IMDG and 3 IATA; the order must match the enum.
            get { return new[] { "ADR", "RID", "IMDG", "IATA" }[(int)TransportMode]; }
        }

        private void FormShippingPaperWizard_Shown(object sender, EventArgs e)
        {
            if (shippingPaperViewModel != null)
                return;

            // Without a paper the transport mode is chosen first; cancelling closes the wizard.
            var formSetCarrier = new FormSetCarrier();
            // The dialog is disposed below whether it ends with OK or not.
            if (formSetCarrier.ShowDialog() == DialogResult.OK)
                SetShippingPaper(ShippingPapers.GetNew(formSetCarrier.SelectedTransportMode));
            else
                Close();
            formSetCarrier.Dispose();
        }

        private void SetShippingPaper(IShippingPaper ShippingPaper)
        {
            // Each call adds bindings to the same controls, so this is meant to run once per form.
            shippingPaperViewModel = new ShippingPaperViewModel(ShippingPaper);

            // OnPropertyChanged writes each change of the control to the view model at once, not
            // only when the control loses focus.
            textBoxName.DataBindings.Add("Text", shippingPaperViewModel, "Name", false, DataSourceUpdateMode.OnPropertyChanged);
            textBoxDescription.DataBindings.Add("Text", shippingPaperViewModel, "Description", false, DataSourceUpdateMode.OnPropertyChanged);
            // DataSource is bound before SelectedIndex, so the index is applied to the loaded
            // layouts.
            comboBoxLayout.DataBindings.Add("DataSource", shippingPaperViewModel, "ShippingPaperLayouts", false, DataSourceUpdateMode.Never);
            comboBoxLayout.DataBindings.Add("SelectedIndex", shippingPaperViewModel, "ShippingPaperLayoutIndex", false, DataSourceUpdateMode.OnPropertyChanged);
            // Never makes these bindings one-way: the view model drives the control, and the
            // control never writes back.
            comboBoxLayout.DataBindings.Add("Enabled", shippingPaperViewModel, "HasSeveralShippingPapers", false, DataSourceUpdateMode.Never);
            pictureBoxPreview.DataBindings.Add("Image", shippingPaperViewModel, "Preview", false, DataSourceUpdateMode.Never);
            textBoxShipper.DataBindings.Add("Text", shippingPaperViewModel, "Shipper", false, DataSourceUpdateMode.OnPropertyChanged);
            textBoxConsignee.DataBindings.Add("Text", shippingPaperViewModel, "Consignee", false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxIsShippingDateUnknown.DataBindings.Add("Checked", shippingPaperViewModel, "IsShippingDateUnknown", false, DataSourceUpdateMode.OnPropertyChanged);
            dateTimePickerShippingDate.DataBindings.Add("Value", shippingPaperViewModel, "ShippingDate", false, DataSourceUpdateMode.OnPropertyChanged);
            dateTimePickerShippingDate.DataBindings.Add("Enabled", shippingPaperViewModel, "HasCustomShippingDate", false, DataSourceUpdateMode.Never);
            textBoxReference.DataBindings.Add("Text", shippingPaperViewModel, "Reference", false, DataSourceUpdateMode.OnPropertyChanged);

            // Keeps the list box in step when the view model itself changes the items, as
            // AddArticleItem and RemoveArticleItem can.
            shippingPaperViewModel.PackingListChanged += (sender, args) => SetPackingList();
            // Appends the regulation to the existing title, e.g. "<title> - ADR" for road.
            Text = string.Format("{0} - {1}", Text, RegulationName);
            SetPackingList();
            UpdateNavigation();
        }

        #region Navigation

        private void UpdateNavigation()
        {
            // With three pages, index 0 disables Back, index 2 disables Next, and index 1 enables
            // both.
            buttonBack.Enabled = wizardPages.SelectedIndex > 0;
            buttonNext.Enabled = wizardPages.SelectedIndex < wizardPages.TabCount - 1;
        }

        /// <summary>
        /// Every step is saved when it is left, so the paper is stored before items are added to
        /// it.
        /// </summary>
        private void buttonNext_Click(object sender, EventArgs e)
        {
            // Saving comes before the page change; Back does not save.
            shippingPaperViewModel.SaveChanges();
            wizardPages.SelectedIndex++;
            UpdateNavigation();
        }

        private void buttonBack_Click(object sender, EventArgs e)
        {
            wizardPages.SelectedIndex--;
            UpdateNavigation();
        }

        #endregion

        #region Packing list

        private void SetPackingList()
        {
            // Items are added in ArticleItems order, which GetSelectedArticleItem relies on to map
            // a list index to an item.
            listBoxPackingList.Items.Clear();
            foreach (var articleItem in shippingPaperViewModel.ShippingPaper.ArticleItems)
            {
                // Collapses the double space left by an empty part, e.g. "2 x  Paint" with no
                // article number becomes "2 x Paint".
                listBoxPackingList.Items.Add(string.Format("{0} x {1} {2} {3}", articleItem.CountOfArticles, articleItem.ArticleNumber, articleItem.Name.CurrentCulture, articleItem.GetDangerousGoodShortDescription(TransportMode)).Replace("  ", " "));
            }
            // Even with items present the selection can be -1, which the edit and remove handlers
            // check.
            buttonEditPackingListItem.Enabled = listBoxPackingList.Items.Count > 0;
            buttonRemovePackingListItem.Enabled = listBoxPackingList.Items.Count > 0;
        }

        private ArticleItem GetSelectedArticleItem()
        {
            // A list index of -1 means nothing is selected and gives null.
            return listBoxPackingList.SelectedIndex >= 0 ? shippingPaperViewModel.ShippingPaper.ArticleItems[listBoxPackingList.SelectedIndex] : null;
        }

        /// <summary>
        /// The dialog that fits the item's packing: an article without dangerous good for this
        /// mode only gets a count.
        /// </summary>
        private Form GetPackingForm(ArticleItem ArticleItem)
        {
            // Cases are tried in order: no dangerous good for this mode, then states up to
            // SinglePacking, then states from Overpack on, and composite packing for states in
            // between. The comparisons rely on the numeric order of PackageState, read for the
            // current mode.
            if (!ArticleItem.IsSubjectOfDangerousGood(TransportMode))
                return new FormArticleItemCount(ArticleItem);
            if (ArticleItem.PackageStates[(int)TransportMode] <= PackageState.SinglePacking)
                return new FormSinglePacking(ArticleItem, TransportMode, false);
            if (ArticleItem.PackageStates[(int)TransportMode] >= PackageState.Overpack)
                return new FormOverpack(ArticleItem, TransportMode, shippingPaperViewModel.ShippingPaper);
            return new FormCompositePacking(ArticleItem, TransportMode);
        }

        private void AddArticleItem(ArticleItem ArticleItem)
        {
            var form = GetPackingForm(ArticleItem);
            // Any result other than Cancel adds the item; the form is disposed in both cases.
            if (form.ShowDialog() != DialogResult.Cancel)
            {
                // The messages name what adding the item changed, e.g. what may not be loaded
                // together.
                var messages = shippingPaperViewModel.AddArticleItem(ArticleItem);
                if (messages.Count > 0)
                    MessageBox.Show(string.Join(System.Environment.NewLine + System.Environment.NewLine, messages), Text, MessageBoxButtons.OK, MessageBoxIcon.Information);
                shippingPaperViewModel.SaveChanges();
            }
            form.Dispose();
        }

        /// <summary>
        /// A copy of the stored article is added, so the article itself stays as it is.
        /// </summary>
        private void buttonAddArticleItem_Click(object sender, EventArgs e)
        {
            var formObjectList = new FormObjectList(typeof(ArticleItem));
            formObjectList.ShowDialog();
            // An ID of zero or less means the list was closed without a choice.
            if (formObjectList.SelectedObjectId > 0)
                AddArticleItem(ArticleItem.Get(formObjectList.SelectedObjectId).Copy());
            formObjectList.Dispose();
        }

        /// <summary>
        /// A new single packing for a dangerous good of the list, in the default packaging.
        /// </summary>
        private void buttonAddDangerousGood_Click(object sender, EventArgs e)
        {
            // The list shows the dangerous goods type of the current transport mode.
            var formObjectList = new FormObjectList(DangerousGoods.GetType(TransportMode));
            formObjectList.ShowDialog();
            if (formObjectList.SelectedObjectId > 0)
            {
                var dangerousGood = DangerousGoods.Get(formObjectList.SelectedObjectId, TransportMode);
                // A forbidden good only shows an error; nothing is added.
                if (dangerousGood.TransportStatus == TransportState.ForbiddenToTransport)
                {
                    Base.App.Message.ShowError(Resources.Message_ForbiddenToTransport + "!");
                }
                else
                {
                    // The new item gets the single-packing default packaging first and then the
                    // good, and goes through the same dialog and add path as an article.
                    var articleItem = ArticleItem.GetNew();
                    articleItem.Packaging.SeTypeByUnCode(FormSinglePacking.DefaultPackagingUnCode);
                    articleItem.SetDangerousGood(dangerousGood);
                    AddArticleItem(articleItem);
                }
            }
            formObjectList.Dispose();
        }

        private void buttonEditPackingListItem_Click(object sender, EventArgs e)
        {
            var articleItem = GetSelectedArticleItem();
            if (articleItem == null)
            {
                Base.App.Message.ShowNoObjectSelected();
                return;
            }
            // The dialog result is not checked, so the change notice, the save and the rebuild
            // below run even after Cancel.
            var form = GetPackingForm(articleItem);
            form.ShowDialog();
            form.Dispose();
            shippingPaperViewModel.ArticleItemsChanged();
            shippingPaperViewModel.SaveChanges();
            SetPackingList();
        }

        private void buttonRemovePackingListItem_Click(object sender, EventArgs e)
        {
            var articleItem = GetSelectedArticleItem();
            if (articleItem == null)
            {
                Base.App.Message.ShowNoObjectSelected();
                return;
            }
            // The item is removed and saved only on Yes.
            if (MessageBox.Show(Resources.Request_RemovePackingListItem, Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
            {
                shippingPaperViewModel.RemoveArticleItem(articleItem);
                shippingPaperViewModel.SaveChanges();
                SetPackingList();
            }
        }

        #endregion

        /// <summary>
        /// Saves the paper and writes its PDF into the temporary folder, then opens it.
        /// </summary>
        private void buttonCreatePdf_Click(object sender, EventArgs e)
        {
            Cursor = Cursors.WaitCursor;
            shippingPaperViewModel.SaveChanges();
            // With ADR and paper ID 42 the name is ShippingPaper_ADR_42.pdf in the temp folder,
            // the same name each time for that paper and mode.
            string fileName = Path.Combine(Path.GetTempPath(), string.Format("ShippingPaper_{0}_{1}.pdf", RegulationName, shippingPaperViewModel.ShippingPaper.ID));
            // The name SaveAsPdf returns is the one shown and opened.
            fileName = shippingPaperViewModel.ShippingPaper.SaveAsPdf(fileName);
            Cursor = Cursors.Default;
            labelPdfFileName.Text = fileName;
            // Opens the file with the program registered for PDF files.
            Process.Start(fileName);
        }

        private void buttonClose_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
