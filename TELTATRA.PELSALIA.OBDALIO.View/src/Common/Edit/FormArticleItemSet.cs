using System;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.IO;
using TELTATRA.PELSALIA.OBDALIO.View.Interfaces;
using TELTATRA.PELSALIA.OBDALIO.View.Models;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    /// <summary>
    /// Edits an article set: an article whose packaging holds child articles. Changes are saved on
    /// OK and undone on any other close, as in FormArticleItem.
    /// </summary>
    public partial class FormArticleItemSet : Form
    {
        private ArticleItemSetViewModel articleItemSetViewModel;
        private string basicWindowText;

        /// <summary>
        /// A list form that picks child articles in place of FormObjectList. It is used only when
        /// it implements IObjectSelection, and it is disposed when this form closes.
        /// </summary>
        public Form CustomArticleSelectionForm { get; set; }

        public FormArticleItemSet(ArticleItem ArticleItem)
        {
            InitializeComponent();
            // As in FormArticleItem, a set without a client gets the current client.
            if (ArticleItem.ClientId == null) ArticleItem.ClientId = Properties.Settings.Default.CurrentClientId;
            articleItemSetViewModel = new ArticleItemSetViewModel(ArticleItem);
            basicWindowText = Text;
            SetDataBinding();
        }

        private void SetDataBinding()
        {
            SetWindowText();

            textIOArticleNumber.DataBindings.Add("Value", articleItemSetViewModel, "ArticleNumber", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOName.DataBindings.Add("Value", articleItemSetViewModel, "Name", false, DataSourceUpdateMode.OnPropertyChanged);
            textIODescription1.DataBindings.Add("Value", articleItemSetViewModel, "Description1", false, DataSourceUpdateMode.OnPropertyChanged);
            textIODescription2.DataBindings.Add("Value", articleItemSetViewModel, "Description2", false, DataSourceUpdateMode.OnPropertyChanged);

            checkBoxHasApprovedClosure.DataBindings.Add("Checked", articleItemSetViewModel, "HasApprovedClosure", false, DataSourceUpdateMode.OnPropertyChanged);
            // The list offers the approved closure types; an alternative closure is typed in.
            comboBoxClosureType.Items.AddRange(articleItemSetViewModel.ClosureTypes);
            comboBoxClosureType.DataBindings.Add("Text", articleItemSetViewModel, "ClosureType", false, DataSourceUpdateMode.OnPropertyChanged);

            // DataSource is bound before SelectedIndex, so the index is applied to the loaded
            // codes. Entries read "code - material, category"; only the code is stored.
            comboBoxClosureUnCode.DataBindings.Add("Enabled", articleItemSetViewModel, "HasClosureUnCode", false, DataSourceUpdateMode.OnPropertyChanged);
            comboBoxClosureUnCode.DataBindings.Add("DataSource", articleItemSetViewModel, "ClosureUnCodes", false, DataSourceUpdateMode.OnPropertyChanged);
            comboBoxClosureUnCode.DataBindings.Add("SelectedIndex", articleItemSetViewModel, "ClosureUnCode", true, DataSourceUpdateMode.OnPropertyChanged);
            comboBoxClosureUnCode.DataBindings[2].Parse += SelectedIndexToClosureUnCode;
            comboBoxClosureUnCode.DataBindings[2].Format += ClosureUnCodeToSelectedIndex;

            textIOGrossWeightValue.DataBindings.Add("Number", articleItemSetViewModel, "GrossWeightValue", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOGrossWeightValue.MinValue = 0.0m;
            comboBoxGrossWeightUnit.Items.AddRange(articleItemSetViewModel.GrossWeightUnitSymbols);
            comboBoxGrossWeightUnit.DataBindings.Add("Text", articleItemSetViewModel, "GrossWeightUnitSymbol", false, DataSourceUpdateMode.OnPropertyChanged);

            // The entries are rebuilt on every read, so each change of the child articles gives
            // the grid a new list.
            dataGridViewChildArticleItems.DataBindings.Add("DataSource", articleItemSetViewModel, "ArticleItemListEntries", false, DataSourceUpdateMode.Never);
            SetButtons();
        }

        private void SetWindowText()
        {
            Text = basicWindowText;
            if (!string.IsNullOrEmpty(articleItemSetViewModel.ArticleNumber) || !string.IsNullOrEmpty(articleItemSetViewModel.Name))
                Text += " - " + articleItemSetViewModel.ArticleNumber + " " + articleItemSetViewModel.Name;
        }

        private void SetButtons()
        {
            buttonEditChildArticleItem.Enabled = articleItemSetViewModel.HasChildArticleItems;
            buttonRemoveChildArticleItem.Enabled = articleItemSetViewModel.HasChildArticleItems;
        }

        private void SelectedIndexToClosureUnCode(object sender, ConvertEventArgs cevent)
        {
            cevent.Value = (int)cevent.Value < 0 ? string.Empty : articleItemSetViewModel.ClosureUnCodes[(int)cevent.Value].Split(' ')[0];
        }

        private void ClosureUnCodeToSelectedIndex(object sender, ConvertEventArgs cevent)
        {
            cevent.Value = Array.IndexOf(articleItemSetViewModel.ClosureUnCodes, Array.Find(articleItemSetViewModel.ClosureUnCodes, item => item.Split(' ')[0] == (cevent.Value ?? string.Empty).ToString()));
        }

        private void dataGridViewChildArticleItems_DataBindingComplete(object sender, DataGridViewBindingCompleteEventArgs e)
        {
            foreach (var columnName in new[] { "ID", "Filter" })
            {
                if (dataGridViewChildArticleItems.Columns.Contains(columnName))
                    dataGridViewChildArticleItems.Columns[columnName].Visible = false;
            }
            SetButtons();
        }

        /// <summary>
        /// The child is a copy of the chosen article, so editing it in the set leaves the stored
        /// article unchanged. In the CSV files the set owns the copy: it is stored with the set, and
        /// removed with it.
        /// </summary>
        private void buttonAddChildArticleItem_Click(object sender, EventArgs e)
        {
            int articleId;
            if (CustomArticleSelectionForm is IObjectSelection)
            {
                CustomArticleSelectionForm.ShowDialog();
                articleId = ((IObjectSelection)CustomArticleSelectionForm).SelectedObjectId;
            }
            else
            {
                var formObjectList = new FormObjectList(typeof(ArticleItem));
                formObjectList.ShowDialog();
                articleId = formObjectList.SelectedObjectId;
                formObjectList.Dispose();
            }

            if (articleId > 0)
            {
                var childArticleItem = ClientDataContext.PersistantData ? ArticleItem.Get(articleId).Copy() : SimplyShippingIO.GetArticle(articleId, null, false).Copy();
                articleItemSetViewModel.AddChildArticleItem(childArticleItem);
            }
        }

        /// <summary>
        /// The rows follow the order of the child articles, so the row index finds the child even
        /// when several unsaved children share the ID 0.
        /// </summary>
        private ArticleItem GetSelectedChildArticleItem()
        {
            var row = dataGridViewChildArticleItems.CurrentRow;
            return row != null ? articleItemSetViewModel.ArticleItemModel.ChildArticleItems[row.Index] : null;
        }

        private void buttonEditChildArticleItem_Click(object sender, EventArgs e)
        {
            var childArticleItem = GetSelectedChildArticleItem();
            if (childArticleItem == null)
            {
                Base.App.Message.ShowNoObjectSelected();
                return;
            }
            var form = new FormArticleItem(childArticleItem, false);
            form.ShowDialog();
            form.Dispose();
            articleItemSetViewModel.ChildArticleItemHasChanged();
        }

        private void dataGridViewChildArticleItems_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            if (e.RowIndex >= 0)
                buttonEditChildArticleItem_Click(sender, e);
        }

        private void buttonRemoveChildArticleItem_Click(object sender, EventArgs e)
        {
            var childArticleItem = GetSelectedChildArticleItem();
            if (childArticleItem == null)
            {
                Base.App.Message.ShowNoObjectSelected();
                return;
            }
            if (MessageBox.Show(Properties.Resources.Request_DeleteItem, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
            {
                articleItemSetViewModel.ArticleItemModel.RemoveArticleItem(childArticleItem);
                articleItemSetViewModel.ChildArticleItemHasChanged();
            }
        }

        private void buttonOk_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            if (!Modal) Close();
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        /// With OK the set is saved when all fields validate, otherwise the dialog stays open.
        /// Any other close reloads the set, which discards the bound edits.
        /// </summary>
        private void FormArticleItemSet_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (DialogResult == DialogResult.OK)
            {
                if (ValidateChildren())
                {
                    articleItemSetViewModel.ArticleItemModel.Save();
                }
                else
                {
                    Base.App.Message.ShowMissingMandatoryInput();
                    e.Cancel = true;
                    return;
                }
            }
            else
            {
                articleItemSetViewModel.ArticleItemModel.Reload();
            }
            CustomArticleSelectionForm?.Dispose();
        }
    }
}
