/*
 * Edits a composite article in a modal dialog. The constructor wraps the passed article and
 * transport mode in a view model, and SetDataBinding ties most controls to that view model's
 * properties; only the label images and the gross-weight limit are pushed from code, when the view
 * model raises PropertyChanged. The inner packings appear as a tree that is rebuilt from the
 * article's children, and adding, editing, copying and removing all go through the view model,
 * often by opening a further dialog. The outer packaging type switches between two list-backed
 * combo boxes, whose Parse and Format handlers convert between indexes and stored strings, and a
 * single free-text box. FormClosing decides the outcome: OK must pass child validation before
 * changes are saved, and any other close discards the edits.
 */
#region

using System;
using System.Linq;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.IO;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Common.View;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using TELTATRA.PELSALIA.OBDALIO.View.Interfaces;
using TELTATRA.PELSALIA.OBDALIO.View.Models;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using TELTATRA.PELSALIA.Services.Config;
using Message = TELTATRA.PELSALIA.Base.App.Message;
using TransportStatus = TELTATRA.PELSALIA.Base.Regulations.TransportState;

#endregion

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    /// <summary>
    /// Dialog that edits one composite article: its child articles are the inner packagings, and
    /// the view model holds the outer packaging, gross weight and quantity rules. The caller's
    /// article is changed in place; a cancelled dialog reloads it on closing.
    /// </summary>
    public class FormCompositePacking : Form
    {
        /// <summary>
        /// Outer packaging code applied when the bound type is empty and the list-based editor is
        /// used. It must be a code that PackageCode.Get resolves, because its singular name is read
        /// straight away.
        /// </summary>
        public static string DefaultPackagingUnCode = "4G";

        /// <summary>
        /// The one piece of state every handler shares. It holds the article, the transport mode
        /// and every bound property, and it is created in the constructor and disposed in
        /// FormClosing.
        /// </summary>
        private CompositePackingViewModel compositePackingViewModel;
        /// <summary>
        /// Set by the caller before the dialog is shown. When it is null or does not implement
        /// IObjectSelection, a FormObjectList over ArticleItem is shown instead.
        /// </summary>
        public Form CustomArticleSelectionForm { get; set; }
        /// <summary>
        /// Passed to SimplyShippingIO.RemoveShippingPaperItem together with the removed article's
        /// ID.
        /// </summary>
        public User CustomUser { get; set; }

        /// <summary>
        /// Binding happens inside the constructor, so the tree, labels and outer packaging fields
        /// are already filled before the form is shown and before the Shown handler may start the
        /// add flow.
        /// </summary>
        public FormCompositePacking(ArticleItem ArticleItem, TransportMode TransportMode)
        {
            // The designer controls must exist before the view model is bound to them.
            InitializeComponent();
            compositePackingViewModel = new CompositePackingViewModel(ArticleItem, TransportMode);
            SetDataBinding();
        }

        /// <summary>
        /// Meant to run once per dialog. Apart from the outer packaging part, bindings are added
        /// without clearing first, and WinForms rejects a second binding to the same control
        /// property.
        /// </summary>
        public void SetDataBinding()
        {
            // Filling the tree first also sets the edit, copy and remove buttons from the initial,
            // empty selection.
            SetInnerPackingList();

            // The symbol list comes from the unit type of Unit.GetWeight(0), the same unit that
            // the gross-weight calculation later selects by symbol.
            comboBoxGrossWeightUnit.Items.AddRange(
                Unit.GetSymbolList(Unit.GetWeight(0).Type));

            // Add is enabled by the view model. Edit, copy and remove are set in code from the
            // tree selection instead.
            buttonAddInnerPacking.DataBindings.Add("Enabled", compositePackingViewModel, "IsAddInnerPackagingEnabled", false, DataSourceUpdateMode.OnPropertyChanged);

            // The designer starts with the per-article radio checked. This binding then sets the
            // total radio from IsTotalQuantity, and its CheckedChanged handler corrects the other
            // radio.
            radioButtonQuantityTotal.DataBindings.Add("Checked", compositePackingViewModel, "IsTotalQuantity", false, DataSourceUpdateMode.OnPropertyChanged);
            // These bind to properties of the custom textIO control itself. Its MaxValue is not
            // bound and is set in code from GrossWeightLimitValue.
            textIOGrossWeightValue.DataBindings.Add("IsMandatoryField", compositePackingViewModel, "IsGrossWeightMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOGrossWeightValue.DataBindings.Add("Number", compositePackingViewModel, "GrossWeightValue", false, DataSourceUpdateMode.OnPropertyChanged);
            // The unit is selected here, before the SelectedValueChanged handler is attached
            // further down, so the first selection does not write back into the view model. The
            // symbol list must already be filled at this point.
            comboBoxGrossWeightUnit.SelectedItem = compositePackingViewModel.GrossWeightUnitSymbol;
            // The caption and its value share one visibility source, so they show or hide
            // together.
            labelQuantityValue.DataBindings.Add("Visible", compositePackingViewModel, "HasAllPackedInOneQuantityValue", false, DataSourceUpdateMode.OnPropertyChanged);
            labelQuantityValueValue.DataBindings.Add("Visible", compositePackingViewModel, "HasAllPackedInOneQuantityValue", false, DataSourceUpdateMode.OnPropertyChanged);
            labelQuantityValueValue.DataBindings.Add("Text", compositePackingViewModel, "AllPackedInOneQuantityValue", false, DataSourceUpdateMode.OnPropertyChanged);
            // The designer limits this field to the range 1 to 9999, so the control cannot show a
            // CountOfPackages outside that range.
            numericUpDownCountOfOuterPacking.DataBindings.Add("Value", compositePackingViewModel, "CountOfPackages", false, DataSourceUpdateMode.OnPropertyChanged);

            // This reduces to "no UN type, or alternative type chosen". In that case the packaging
            // type is entered as free text and no UN code is kept.
            SetOuterPackagingDataBinding(!compositePackingViewModel.HasOuterPackagingUnType ||
                                         (compositePackingViewModel.HasOuterPackagingUnType &&
                                          compositePackingViewModel.UseAlternativePackagingType));

            // The cargo-aircraft-only option can only be changed while the view model reports
            // HasCargoAircraftOnly.
            checkBoxUseRuleCargoAircraftOnly.DataBindings.Add("Enabled", compositePackingViewModel, "HasCargoAircraftOnly",
                                                              false, DataSourceUpdateMode.OnPropertyChanged);
            checkBoxUseRuleCargoAircraftOnly.DataBindings.Add("Checked", compositePackingViewModel, "UseCargoAircraftOnlyRule",
                                                              false, DataSourceUpdateMode.OnPropertyChanged);

            // The sum stays visible but greys out when the view model reports no exemption
            // quantity.
            labelExemptionQuantitySumValue.DataBindings.Add("Enabled", compositePackingViewModel, "HasExemptionQuantity",
                                                            false, DataSourceUpdateMode.OnPropertyChanged);
            labelExemptionQuantitySumValue.DataBindings.Add("Text", compositePackingViewModel, "ExemptionQuantitySum",
                                                            false, DataSourceUpdateMode.OnPropertyChanged);

            // OK is only enabled while the view model reports that no per-package limit is
            // exceeded.
            buttonOk.DataBindings.Add("Enabled", compositePackingViewModel, "LimitsPerPackageNotExceeded", false, DataSourceUpdateMode.OnPropertyChanged);
            // Handlers are attached only after the bindings and outer packaging setup, so changes
            // made during setup do not reach them. The removal in FormClosing uses a new delegate,
            // which still matches because delegates compare by target and method.
            compositePackingViewModel.PropertyChanged += new System.ComponentModel.PropertyChangedEventHandler(OnPropertyChanged);
            // CopyInnerPacking_Click and RemoveSelectedPackingListItem do not rebuild the tree
            // themselves. After those actions the tree follows the children only when the view
            // model raises this event.
            compositePackingViewModel.InnerPackingListChanged += OnInnerPackingListChanged;

            // Detached again in FormClosing, but only on the successful OK path.
            comboBoxGrossWeightUnit.SelectedValueChanged += comboBoxGrossWeightUnit_SelectedValueChanged;

            // These calls set, once, the state that no binding covers: the label images, the
            // gross-weight help text and the row layout for the transport mode.
            SetDynamicDangerousGoodDataBinding();
            SetGrossWeightLimitMessage();
            HideUnusedControls();
        }

        /// <summary>
        /// The parameter has the same name as a view model property. Only the argument decides
        /// which branch runs here.
        /// </summary>
        private void SetOuterPackagingDataBinding(bool UseAlternativePackagingType)
        {
            // Both bindings are cleared first so the method can run again without doubled
            // bindings. The Parse and Format handlers below also rely on the SelectedIndex binding
            // being at index 1.
            comboBoxOuterPackagingTypeName.DataBindings.Clear();
            comboBoxOuterPackagingTypeUnCode.DataBindings.Clear();
            if (UseAlternativePackagingType)
            {
                // The list source is dropped before switching to a simple text box so that list
                // items cannot replace the typed text.
                comboBoxOuterPackagingTypeName.DataSource = null;
                // Simple style turns the combo into an editable text box with no drop-down list,
                // which is bound through Text to the type name.
                comboBoxOuterPackagingTypeName.DropDownStyle = ComboBoxStyle.Simple;
                comboBoxOuterPackagingTypeName.DataBindings.Add("Text", compositePackingViewModel, "OuterPackingType", false, DataSourceUpdateMode.OnPropertyChanged);
                // The code combo is emptied and hidden, so only the free-text name remains
                // visible.
                comboBoxOuterPackagingTypeUnCode.Text = string.Empty;
                comboBoxOuterPackagingTypeUnCode.Visible = false;
                // A free-text type never keeps a UN code, so any earlier code is cleared.
                compositePackingViewModel.OuterPackingUnCode = string.Empty;
            }
            else
            {
                // The default is filled in before binding so the Format handler finds an entry to
                // select instead of -1.
                if (string.IsNullOrEmpty(compositePackingViewModel.OuterPackingType))
                {
                    // Name and code are set together, so the pair starts out consistent.
                    compositePackingViewModel.OuterPackingType = PackageCode.Get(DefaultPackagingUnCode).PackageType.NameSingular.CurrentCulture;
                    compositePackingViewModel.OuterPackingUnCode = DefaultPackagingUnCode;
                }
                // DropDownList allows only list entries, which the index-based bindings below
                // need. It also replaces any Simple style left by an earlier free-text call.
                comboBoxOuterPackagingTypeName.DropDownStyle = ComboBoxStyle.DropDownList;
                // The list itself is bound, so a new OuterPackagingTypes array from the view model
                // replaces the items.
                comboBoxOuterPackagingTypeName.DataBindings.Add("DataSource", compositePackingViewModel, "OuterPackagingTypes", false, DataSourceUpdateMode.OnPropertyChanged);
                // Formatting is enabled so the Parse and Format handlers run. DataSource must stay
                // the first binding so that this one is index 1.
                comboBoxOuterPackagingTypeName.DataBindings.Add("SelectedIndex", compositePackingViewModel, "OuterPackingType", true, DataSourceUpdateMode.OnPropertyChanged);
                // Parse runs when the control writes to the view model and Format runs when the
                // view model writes to the control. Without them, the integer index and the string
                // property could not be converted into each other.
                comboBoxOuterPackagingTypeName.DataBindings[1].Parse += SelectedIndexToOuterPackingType;
                comboBoxOuterPackagingTypeName.DataBindings[1].Format += OuterPackingTypeToSelectedIndex;

                // The UN code combo follows the same scheme: DataSource first, then a formatted
                // SelectedIndex binding at index 1.
                comboBoxOuterPackagingTypeUnCode.DataBindings.Add("DataSource", compositePackingViewModel, "OuterPackagingUnCodes", false, DataSourceUpdateMode.OnPropertyChanged);
                comboBoxOuterPackagingTypeUnCode.DataBindings.Add("SelectedIndex", compositePackingViewModel, "OuterPackingUnCode", true, DataSourceUpdateMode.OnPropertyChanged);
                comboBoxOuterPackagingTypeUnCode.DataBindings[1].Parse += SelectedIndexToOuterPackingUnCode;
                comboBoxOuterPackagingTypeUnCode.DataBindings[1].Format += OuterPackingUnCodeToSelectedIndex;
                // Shown again in case an earlier call in free-text mode hid it.
                comboBoxOuterPackagingTypeUnCode.Visible = true;
            }
        }

        /// <summary>
        /// Converts the combo's index into the stored type name. Index -1 (no selection) is stored
        /// as an empty string.
        /// </summary>
        private void SelectedIndexToOuterPackingType(object sender, ConvertEventArgs cevent)
        {
            // The cast relies on SelectedIndex being an int. ComboBox reports -1 when nothing is
            // selected.
            if ((int)cevent.Value < 0)
            {
                cevent.Value = string.Empty;
            }
            else
            {
                // The index points into the same array that is bound as DataSource, so the chosen
                // entry comes back as it is. For example, index 2 stores OuterPackagingTypes[2].
                cevent.Value = compositePackingViewModel.OuterPackagingTypes[(int)cevent.Value];
            }
        }

        /// <summary>
        /// Array.IndexOf compares the strings with Equals, so the match is exact and
        /// case-sensitive.
        /// </summary>
        private void OuterPackingTypeToSelectedIndex(object sender, ConvertEventArgs cevent)
        {
            // Converts the stored name into an index. A name that is not in the list gives -1,
            // which clears the selection.
            cevent.Value = Array.IndexOf(compositePackingViewModel.OuterPackagingTypes, cevent.Value.ToString());
        }

        /// <summary>
        /// Counterpart of SelectedIndexToOuterPackingType for the UN code combo.
        /// </summary>
        private void SelectedIndexToOuterPackingUnCode(object sender, ConvertEventArgs cevent)
        {
            // No selection stores an empty code, the same value that free-text mode stores.
            if ((int)cevent.Value < 0)
            {
                cevent.Value = string.Empty;
            }
            else
            {
                // List entries hold a code followed by a space and further text, and only the
                // first token is stored. For example, "AB text" is stored as "AB".
                cevent.Value = compositePackingViewModel.OuterPackagingUnCodes[(int)cevent.Value].Split(' ')[0];
            }
        }

        /// <summary>
        /// Prefix matching lets a bare stored code select its longer list entry. For example, "AB"
        /// selects "AB text", and when several entries share the prefix, the first one wins.
        /// </summary>
        private void OuterPackingUnCodeToSelectedIndex(object sender, ConvertEventArgs cevent)
        {
            // Finds the first entry whose text starts with the stored code. If none matches, Find
            // returns null and IndexOf gives -1.
            cevent.Value = Array.IndexOf(compositePackingViewModel.OuterPackagingUnCodes,
                Array.Find(compositePackingViewModel.OuterPackagingUnCodes,
                    item => item.StartsWith(compositePackingViewModel.OuterPackingUnCode)));
        }

        /// <summary>
        /// Only these two properties need code. Every other change reaches the controls through
        /// data binding.
        /// </summary>
        protected void OnPropertyChanged(object sender, System.ComponentModel.PropertyChangedEventArgs args)
        {
            // A new label image list from the view model triggers a redraw of the picture boxes.
            if (args.PropertyName == "DangerousGoodLabelImageList")
            {
                SetDangerousGoodLabels();
            }

            // Keeps the gross-weight field's upper bound in step with the view model's limit.
            if (args.PropertyName == "GrossWeightLimitValue")
            {
                SetGrossWeightLimitValue();
            }
        }

        /// <summary>
        /// The tree is rebuilt before the labels are refreshed. The label list depends on the
        /// current child articles.
        /// </summary>
        protected void OnInnerPackingListChanged(object sender, EventArgs args)
        {
            // Both calls read compositePackingViewModel.ArticleItem directly, so they show its
            // current children.
            SetInnerPackingList();
            SetDangerousGoodLabels();
        }

        /// <summary>
        /// Only used during binding. Later label updates come through OnPropertyChanged and
        /// OnInnerPackingListChanged.
        /// </summary>
        private void SetDynamicDangerousGoodDataBinding()
        {
            SetDangerousGoodLabels();
        }

        private void SetGrossWeightLimitValue()
        {
            // Replaces the designer's initial maximum. The view model's limit becomes the largest
            // number the field accepts.
            textIOGrossWeightValue.MaxValue = compositePackingViewModel.GrossWeightLimitValue;
        }

        private void SetGrossWeightLimitMessage()
        {
            // Help text appears only for a mandatory gross weight on a limited-quantity package.
            // It is set once during binding, not on later property changes.
            if (compositePackingViewModel.IsGrossWeightMandatory && compositePackingViewModel.IsLimitedQuantity)
            {
                textIOGrossWeightValue.HelpText = Resources.HelpText_LimitPerLimitedQuantityPackage;
            }
            else
            {
                textIOGrossWeightValue.HelpText = string.Empty;
            }
        }

        /// <summary>
        /// The row indexes match the designer layout: row 11 holds the exemption quantity sum, and
        /// rows 10, 12 and 13 hold the quantity value, the rules title and the cargo-aircraft-only
        /// option. A height of 0 collapses a row, so moving rows in the designer means changing
        /// these indexes. Air mode keeps row 11 only, cargo-aircraft mode keeps rows 10, 12 and 13
        /// only, and any other mode hides all four.
        /// </summary>
        private void HideUnusedControls()
        {
            if (compositePackingViewModel.TransportMode != TransportMode.Air)
            {
                labelTotalExemptionQuantitySum.Visible = false;
                labelExemptionQuantitySumValue.Visible = false;
                tableLayoutPanelFields.RowStyles[11].Height = 0.0F;
            }
            if (compositePackingViewModel.TransportMode != TransportMode.Air)
            {
                labelQuantityValue.Visible = false;
                labelQuantityValueValue.Visible = false;
                labelTitleRules.Visible = false;
                labelUseRule.Visible = false;
                checkBoxUseRuleCargoAircraftOnly.Visible = false;

                tableLayoutPanelFields.RowStyles[10].Height = 0.0F;
                tableLayoutPanelFields.RowStyles[12].Height = 0.0F;
                tableLayoutPanelFields.RowStyles[13].Height = 0.0F;
            }
        }

        #region inner packing list

        /// <summary>
        /// Each selection change re-evaluates the buttons, which act only on article nodes.
        /// </summary>
        private void treeViewInnerPackingList_AfterSelect(object sender, TreeViewEventArgs e)
        {
            SetInnerPackingListButtonState();
        }

        /// <summary>
        /// Double-click takes the same path as the edit button. Article nodes open the inner
        /// packing editor, and dangerous-good nodes open a FormDangerousGood window.
        /// </summary>
        private void treeViewInnerPackingList_NodeMouseDoubleClick(object sender, TreeNodeMouseClickEventArgs e)
        {
            EditSelectedInnerPackingListItem();
        }

        private void contextMenuInnerPackingList_Opening(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // Dangerous-good child nodes can only be shown. Article nodes can be edited or
            // removed.
            toolStripMenuItemEditInnerPackingListItem.Enabled = treeViewInnerPackingList.Nodes.Count > 0 && !(treeViewInnerPackingList.SelectedNode?.Tag is IDangerousGood);
            // Show is the reverse of edit and remove. For example, with nodes present but none
            // selected, edit and remove are enabled and show is not, and choosing one of them then
            // shows the no-object message.
            toolStripMenuItemShowDangerousGood.Enabled = treeViewInnerPackingList.Nodes.Count > 0 && treeViewInnerPackingList.SelectedNode?.Tag is IDangerousGood;
            toolStripMenuItemRemoveInnerPackingListItem.Enabled = treeViewInnerPackingList.Nodes.Count > 0 && !(treeViewInnerPackingList.SelectedNode?.Tag is IDangerousGood);
        }

        /// <summary>
        /// Decides the source, lets the user pick an article or a dangerous good, and hands a
        /// single ArticleItem to AddInnerPacking. FormCompositePacking_Shown also calls it.
        /// </summary>
        private void AddInnerPacking_Click(object sender, EventArgs e)
        {
            // Stays null when nothing is picked or the good is forbidden, and in that case nothing
            // is added.
            ArticleItem innerPacking = null;
            // Used when there are no saved articles and the choice dialog is skipped.
            FormSetInnerPackageType.CreateInnerPackageSelection packingSelection = FormSetInnerPackageType.CreateInnerPackageSelection.FromDangerousGoodList;

            // The choice between the article list and the dangerous goods list is offered only
            // when saved articles exist. In persistent mode these are the articles of the
            // configured owner client. With no saved articles, the dangerous goods list opens
            // directly. Cancelling the choice aborts the whole add.
            if ((ClientDataContext.PersistantData ? ArticleItem.GetViewableEntries(
                    $"ClientId = {Configuration<AppConfiguration>.GetInstance().OwnerClientId}").Count
                        : SimplyShippingIO.GetArticleListEntries(null).Count) > 0)
            {
                FormSetInnerPackageType formSetInnerPackageType = new FormSetInnerPackageType();
                if (formSetInnerPackageType.ShowDialog() == DialogResult.OK)
                {
                    // The user's choice replaces the default source.
                    packingSelection = formSetInnerPackageType.CreateSelection;
                }
                else
                {
                    return;
                }
            }

            if (packingSelection == FormSetInnerPackageType.CreateInnerPackageSelection.FromArticleList)
            {
                int articleId;
                // A custom selection form is used only if it implements IObjectSelection. It is
                // not disposed here, because it can be shown again; it is disposed when this
                // dialog closes.
                if (CustomArticleSelectionForm != null && CustomArticleSelectionForm is IObjectSelection)
                {
                    // The dialog result is ignored. Only the selected id decides whether something
                    // is added.
                    CustomArticleSelectionForm.ShowDialog();
                    articleId = ((IObjectSelection)CustomArticleSelectionForm).SelectedObjectId;
                }
                else
                {
                    // A fresh list form is created for each add and disposed straight after use.
                    FormObjectList formObjectList = new FormObjectList(typeof(ArticleItem));
                    formObjectList.ShowDialog();
                    articleId = formObjectList.SelectedObjectId;
                    formObjectList.Dispose();
                }
                // An id of 0 or less means nothing was selected.
                if (articleId > 0)
                {
                    // A copy is added, so editing the inner packing does not change the stored
                    // article.
                    innerPacking = ClientDataContext.PersistantData ? (ArticleItem)ArticleItem.Get(articleId).Copy() : SimplyShippingIO.GetArticle(articleId, null, false).Copy();
                }
            }
            else
            {
                // The object type comes from the transport mode, so the list offers goods of that
                // mode only.
                FormObjectList formObjectList = new FormObjectList(DangerousGoods.GetType(compositePackingViewModel.TransportMode));
                formObjectList.ShowDialog();
                // An id of 0 or less means the list was closed without a selection.
                if (formObjectList.SelectedObjectId > 0)
                {
                    IDangerousGood dangerousGood = DangerousGoods.Get(formObjectList.SelectedObjectId, compositePackingViewModel.TransportMode);
                    // Forbidden goods produce an error message, and nothing is added.
                    if (dangerousGood.TransportStatus == TransportStatus.Forbidden)
                    {
                        Message.ShowError(Resources.Message_ForbiddenToTransport + "!");
                    }
                    else
                    {
                        // A new article is created and given the good for every transport mode,
                        // not only the dialog's mode.
                        innerPacking = ArticleItem.GetNew();
                        innerPacking.SetDangerousGoodAllTransportModes(dangerousGood, "");
                    }
                }
                formObjectList.Dispose();
            }
            // Reached on both branches. A null result from cancelling, no selection or a forbidden
            // good skips the add.
            if (innerPacking != null)
            {
                AddInnerPacking(innerPacking);
            }
        }

        /// <summary>
        /// Articles with children are flattened. Each leaf is added separately, and the container
        /// article itself is never added. The item is added before its dialog opens and removed
        /// again if that dialog is cancelled. SaveChanges runs in both cases.
        /// </summary>
        private void AddInnerPacking(ArticleItem InnerPacking)
        {
            if (InnerPacking.HasChildArticles)
            {
                foreach (ArticleItem childItem in InnerPacking.ChildArticleItems)
                {
                    // The recursion goes as deep as the article nesting. Each leaf then gets its
                    // own inner packing dialog, one after another.
                    AddInnerPacking(childItem);
                }
                return;
            }
            // The rule flags are copied from the composite article, indexed by the enum value. The
            // excepted-quantity rule is always the inverse of the cargo-aircraft-only choice.
            InnerPacking.SetUseQuantityRule(QuantityRule.CargoAircraft, compositePackingViewModel.ArticleItem.UseQuantityRules[(int)QuantityRule.CargoAircraft]);
            InnerPacking.SetUseQuantityRule(QuantityRule.Air, compositePackingViewModel.ArticleItem.UseQuantityRules[(int)QuantityRule.Air]);
            InnerPacking.SetUseQuantityRule(QuantityRule.AirExceptedQuantity, !compositePackingViewModel.UseCargoAircraftOnlyRule);
            // The item becomes a child before its dialog opens, so the dialog edits an article
            // that is already part of the composite.
            compositePackingViewModel.AddChildArticleItem(InnerPacking);
            // The dialog edits the passed article in place. OK rebuilds the tree and tells the
            // view model that the inner packings changed.
            FormInnerPacking formInnerPacking = new FormInnerPacking(InnerPacking, compositePackingViewModel.TransportMode);
            if (formInnerPacking.ShowDialog() == DialogResult.OK)
            {
                SetInnerPackingList();
                compositePackingViewModel.InnerPackingChanged();
            }
            else
            {
                // Cancel undoes the earlier add, so the children are as they were before this
                // call.
                compositePackingViewModel.RemoveChildArticleItem(InnerPacking);
            }
            formInnerPacking.Dispose();
            compositePackingViewModel.SaveChanges();
        }

        /// <summary>
        /// The edit button, the context menu's edit entry and its show entry all land here.
        /// </summary>
        private void EditInnerPacking_Click(object sender, EventArgs e)
        {
            EditSelectedInnerPackingListItem();
        }

        private void RemoveInnerPacking_Click(object sender, EventArgs e)
        {
            RemoveSelectedPackingListItem();
        }

        private void EditSelectedInnerPackingListItem()
        {
            if (treeViewInnerPackingList.SelectedNode != null)
            {
                // Dangerous-good nodes open their own window and never reach the inner packing
                // editor.
                if (treeViewInnerPackingList.SelectedNode.Tag is IDangerousGood)
                {
                    FormDangerousGood formDangerousGood = new FormDangerousGood((IDangerousGood)treeViewInnerPackingList.SelectedNode.Tag);
                    formDangerousGood.ShowDialog();
                    formDangerousGood.Dispose();
                    return;
                }
                // Dangerous-good nodes returned above, so the tag here is an ArticleItem.
                FormInnerPacking formInnerPacking = new FormInnerPacking(treeViewInnerPackingList.SelectedNode.Tag as ArticleItem,
                    compositePackingViewModel.TransportMode);
                // A cancelled editor leaves the tree as it is and does not notify the view model
                // here.
                if (formInnerPacking.ShowDialog() == DialogResult.OK)
                {
                    SetInnerPackingList();
                    compositePackingViewModel.InnerPackingChanged();
                }
                formInnerPacking.Dispose();
            }
            else
            {
                MessageBox.Show(Resources.Message_NoObjectGiven, string.Empty, MessageBoxButtons.OK);
            }
        }

        private void CopyInnerPacking_Click(object sender, EventArgs e)
        {
            if (treeViewInnerPackingList.SelectedNode != null)
            {
                // Unlike AddInnerPacking, no inner packing dialog opens, the quantity rules are
                // not copied over, and SaveChanges is not called.
                compositePackingViewModel.AddChildArticleItem(
                    (treeViewInnerPackingList.SelectedNode.Tag as ArticleItem).Copy());
            }
            else
            {
                MessageBox.Show(Resources.Message_NoObjectGiven, string.Empty, MessageBoxButtons.OK);
            }
        }

        private void RemoveSelectedPackingListItem()
        {
            if (treeViewInnerPackingList.SelectedNode != null)
            {
                // Removal needs an explicit Yes. No leaves the children and the store unchanged.
                if (MessageBox.Show(Resources.Request_RemovePackingListItem, string.Empty, MessageBoxButtons.YesNo,
                    MessageBoxIcon.Question) == DialogResult.Yes)
                {
                    ArticleItem article = treeViewInnerPackingList.SelectedNode.Tag as ArticleItem;
                    compositePackingViewModel.RemoveChildArticleItem(article);
                    // Without persistent data, a removal is also passed to the shipping paper
                    // store, but only when a custom user is set.
                    if (!ClientDataContext.PersistantData && CustomUser != null)
                    {
                        SimplyShippingIO.RemoveShippingPaperItem(article.ID, CustomUser);
                    }
                }
            }
            else
            {
                MessageBox.Show(Resources.Message_NoObjectGiven, string.Empty, MessageBoxButtons.OK);
            }
        }

        /// <summary>
        /// Rebuilds the whole tree. Each child article becomes a bold node tagged with the
        /// ArticleItem, with one italic child tagged with its IDangerousGood. The button and
        /// context menu states depend on these tag types.
        /// </summary>
        private void SetInnerPackingList()
        {
            // Clearing drops every node, including the selected one. The button states are
            // therefore recomputed at the end from whatever is selected after the rebuild.
            treeViewInnerPackingList.Nodes.Clear();
            // Node order follows the order of ChildArticleItems.
            foreach (ArticleItem childItem in compositePackingViewModel.ArticleItem.ChildArticleItems)
            {
                TreeNode treeNode = new TreeNode();
                treeViewInnerPackingList.Nodes.Add(treeNode);
                SetInnerPackingListItem(treeNode, childItem);
                AddInnerPackingListChildItems(treeNode, childItem);
            }
            // Expanding all nodes shows every dangerous-good child without any user action.
            treeViewInnerPackingList.ExpandAll();
            SetInnerPackingListButtonState();
        }

        private void SetInnerPackingListItem(TreeNode ItemNode, ArticleItem ArticleItem)
        {
            ItemNode.Tag = ArticleItem;
            // The expression may span several lines, and line breaks become commas so it fits one
            // node. For example, "A\r\nB" becomes "A, B".
            ItemNode.Text = ArticleItem.GetArticlePackagingShippingExpression(
                  compositePackingViewModel.TransportMode, false, 1).Replace("\r\n", ", ");
            ItemNode.NodeFont = new System.Drawing.Font(treeViewInnerPackingList.Font, System.Drawing.FontStyle.Bold);
        }

        private void AddInnerPackingListChildItems(TreeNode ParentNode, ArticleItem ArticleItem)
        {
            // Each article gets exactly one child node, for the dangerous good of the dialog's
            // transport mode.
            TreeNode treeNode = new TreeNode();
            ParentNode.Nodes.Add(treeNode);
            treeNode.Text = ArticleItem.GetDefaultDangerousGoodExpression(compositePackingViewModel.TransportMode).Replace("\r\n", ", ");
            // The dangerous goods array is indexed by the transport mode's enum value.
            treeNode.Tag = ArticleItem.TransportationProperty
                .DangerousGoods[(int)compositePackingViewModel.TransportMode];
            treeNode.NodeFont = new System.Drawing.Font(treeViewInnerPackingList.Font,
                System.Drawing.FontStyle.Italic);
        }

        /// <summary>
        /// Edit, copy and remove are enabled together and only for article nodes. A dangerous-good
        /// node, no selection or an empty tree disables all three.
        /// </summary>
        private void SetInnerPackingListButtonState()
        {
            buttonEditInnerPacking.Enabled = treeViewInnerPackingList.Nodes.Count > 0 && treeViewInnerPackingList.SelectedNode?.Tag is ArticleItem;
            buttonCopyInnerPacking.Enabled = treeViewInnerPackingList.Nodes.Count > 0 && treeViewInnerPackingList.SelectedNode?.Tag is ArticleItem;
            buttonRemoveInnerPacking.Enabled = treeViewInnerPackingList.Nodes.Count > 0 && treeViewInnerPackingList.SelectedNode?.Tag is ArticleItem;
        }

        #endregion

        /// <summary>
        /// Estimates the gross weight. For each inner package, the first positive value in the
        /// order piece, mass, volume is added, and volume is multiplied by the relative density.
        /// For example, a package with piece 0, mass 0 and volume 2 at density 1.5 adds 3. A
        /// package with all three at 0 adds nothing.
        /// </summary>
        private void buttonCalculateGrossWeight_Click(object sender, EventArgs e)
        {
            // Starts at zero, so a composite without children gets a gross weight of 0.
            decimal grossWeight = 0;
            foreach (ArticleItem innerPackage in compositePackingViewModel.ArticleItem.ChildArticleItems)
            {
                var quantityTypes = new[]
                {
                    QuantityType.GrossWeight,
                    QuantityType.NetWeight,
                    QuantityType.NetVolume
                };
                // The loop stops at the first positive quantity, so each package adds at most one
                // value.
                foreach (var quantityType in quantityTypes)
                {
                    // Quantities are added as plain numbers with no unit conversion.
                    decimal quantity = innerPackage.GetTotalQuantity(quantityType, compositePackingViewModel.TransportMode).Number;
                    // Multiplying a volume by the relative density turns it into a number on the
                    // weight scale before the positive check.
                    if (quantityType == QuantityType.NetVolume)
                    {
                        quantity *= innerPackage.HazardSubstance.RelativeDensity;
                    }
                    // Zero or negative values are skipped and the next kind is tried.
                    if (quantity > 0)
                    {
                        grossWeight += quantity;
                        break;
                    }
                }
            }
            // The sum is stored together with the symbol of Unit.GetWeight(0), replacing the unit
            // the user chose.
            compositePackingViewModel.GrossWeightUnitSymbol = Unit.GetWeight(0).Symbol;
            // Selecting the item fires SelectedValueChanged, which writes the same symbol back
            // into the view model.
            comboBoxGrossWeightUnit.SelectedItem = compositePackingViewModel.GrossWeightUnitSymbol;
            // The value is set after the unit, through the bound property, so the text field
            // updates by binding.
            compositePackingViewModel.GrossWeightValue = grossWeight;
        }

        private void SetDangerousGoodLabels()
        {
            try
            {
                // The list is read once, so all seven boxes use the same list.
                var dangerousGoodLabelImageList = compositePackingViewModel.DangerousGoodLabelImageList;
                if (dangerousGoodLabelImageList != null)
                {
                    // There are exactly seven picture boxes, found by name, so any labels beyond
                    // the seventh are not shown. Renaming a box makes the lookup return null.
                    for (int i = 1; i <= 7; i++)
                    {
                        PictureBox pictureBox = (tableLayoutPanelFields.Controls[$"pictureBoxLabel{i}"] as PictureBox);
                        if (i <= dangerousGoodLabelImageList.Count)
                        {
                            // The label object goes into Tag for pictureBoxLabel_Click, which
                            // casts it back to DangerousGoodLabel.
                            pictureBox.Image = dangerousGoodLabelImageList[i - 1].Image;
                            pictureBox.Tag = dangerousGoodLabelImageList[i - 1];
                        }
                        else
                        {
                            // Boxes beyond the length of the list are cleared of any earlier
                            // image.
                            pictureBox.Image = null;
                        }
                    }
                }
            }
            catch (Exception exception)
            {
                // Any failure while setting labels is shown to the user and not rethrown.
                MessageBox.Show(exception.Message + "\r\n" + exception.StackTrace + "\r\n" + exception.InnerException?.Message);
            }
        }

        private void linkLabel_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // The glossary key is the linked part of the clicked label's text.
            FormGlossaryItem formGlossaryItem = new FormGlossaryItem(
                GlossaryItem.Get((sender as LinkLabel).Text.Substring((sender as LinkLabel).LinkArea.Start, (sender as LinkLabel).LinkArea.Length)));
            // The glossary window is modal and disposed as soon as it closes.
            formGlossaryItem.ShowDialog();
            formGlossaryItem.Dispose();
        }

        private void comboBoxGrossWeightUnit_SelectedValueChanged(object sender, EventArgs e)
        {
            // With DropDownList style, the selection always comes from the symbol list filled in
            // SetDataBinding.
            compositePackingViewModel.GrossWeightUnitSymbol = comboBoxGrossWeightUnit.SelectedItem.ToString();
        }

        private void radioButtonQuantityTotal_CheckedChanged(object sender, EventArgs e)
        {
            // Only the "total" button is bound, so the "per article" button is kept opposite to it
            // here.
            radioButtonQuantityPerArticle.Checked = !radioButtonQuantityTotal.Checked;
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            // Setting DialogResult before Close makes FormClosing take the cancel path, which
            // reloads the article.
            DialogResult = DialogResult.Cancel;
            Close();
        }

        private void buttonOk_Click(object sender, EventArgs e)
        {
            // On a modal form, setting DialogResult closes it and runs FormClosing. If validation
            // fails there, the close is cancelled and the form stays open.
            DialogResult = DialogResult.OK;
        }

        /// <summary>
        /// Every way of closing lands here: OK, the cancel button, Escape through CancelButton, or
        /// the window's close box. Anything other than OK takes the reload path.
        /// </summary>
        private void FormCompositePacking_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (this.DialogResult == System.Windows.Forms.DialogResult.OK)
            {
                // When validation fails, closing is cancelled and the dialog stays open with its
                // data intact.
                if (ValidateChildren())
                {
                    // first save changes to persist parameters like quantity rules
                    compositePackingViewModel.SaveChanges();
                    // Handlers are removed before the view model is disposed, so late
                    // notifications cannot reach the closing form.
                    compositePackingViewModel.PropertyChanged -= new System.ComponentModel.PropertyChangedEventHandler(OnPropertyChanged);
                    compositePackingViewModel.InnerPackingListChanged -= OnInnerPackingListChanged;
                    comboBoxGrossWeightUnit.SelectedValueChanged -= comboBoxGrossWeightUnit_SelectedValueChanged;
                    // Nothing in this dialog may touch the view model after this point.
                    compositePackingViewModel.Dispose();
                }
                else
                {
                    Message.ShowMissingMandatoryInput();
                    e.Cancel = true;
                }
            }
            else
            {
                // The view model is disposed before ArticleItem is read from it, so that property
                // must still return the article after Dispose.
                compositePackingViewModel.Dispose();
                // Cancelling reloads the article, discarding in-memory edits made in this dialog.
                compositePackingViewModel.ArticleItem.Reload();
            }
            // The custom selection form is disposed on every close that is not cancelled, whether OK or Cancel.
            if (!e.Cancel && CustomArticleSelectionForm != null)
            {
                // A failed validation sets e.Cancel, which keeps the custom form alive for another
                // attempt.
                CustomArticleSelectionForm.Dispose();
            }
        }

        /// <summary>
        /// Opens a label window for the label that SetDangerousGoodLabels stored in the box's Tag.
        /// </summary>
        private void pictureBoxLabel_Click(object sender, EventArgs e)
        {
            FormLabel formHazardPictogram = new FormLabel((DangerousGoodLabel)((PictureBox)sender).Tag);
            formHazardPictogram.ShowDialog();
            formHazardPictogram.Dispose();
        }

        private void FormCompositePacking_Shown(object sender, EventArgs e)
        {
            // A new composite with no inner packings starts the add flow as soon as the dialog is
            // shown.
            if (!compositePackingViewModel.ArticleItem.HasChildArticles)
            {
                // The Shown arguments are passed on, and AddInnerPacking_Click does not use them.
                AddInnerPacking_Click(sender, e);
            }
        }

        #region designer

        /// <summary>
        /// Owns designer components such as the context menu, and is disposed in Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonOk;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.Panel panelFields;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelFields;
        private System.Windows.Forms.NumericUpDown numericUpDownCountOfOuterPacking;
        private System.Windows.Forms.Label labelTitleArticle;
        private System.Windows.Forms.Label labelTitlePacking;
        private System.Windows.Forms.Label labelTitleRules;
        private System.Windows.Forms.Label labelTotalExemptionQuantitySum;
        private System.Windows.Forms.Label labelExemptionQuantitySumValue;
        private System.Windows.Forms.Label labelGrossWeightQuantity;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOGrossWeightValue;
        private System.Windows.Forms.ComboBox comboBoxGrossWeightUnit;
        private System.Windows.Forms.LinkLabel linkLabelOuterPackageCountAndType;
        private System.Windows.Forms.ComboBox comboBoxOuterPackagingTypeName;
        private System.Windows.Forms.Label labelUseRule;
        private System.Windows.Forms.Label labelPreviewLabeling;
        private System.Windows.Forms.PictureBox pictureBoxLabel1;
        private System.Windows.Forms.PictureBox pictureBoxLabel4;
        private System.Windows.Forms.PictureBox pictureBoxLabel3;
        private System.Windows.Forms.PictureBox pictureBoxLabel2;
        private System.Windows.Forms.PictureBox pictureBoxLabel5;
        private System.Windows.Forms.PictureBox pictureBoxLabel6;
        private System.Windows.Forms.PictureBox pictureBoxLabel7;
        private System.Windows.Forms.ComboBox comboBoxOuterPackagingTypeUnCode;
        private System.Windows.Forms.Button buttonAddInnerPacking;
        private System.Windows.Forms.Button buttonEditInnerPacking;
        private System.Windows.Forms.Button buttonRemoveInnerPacking;
        private System.Windows.Forms.TreeView treeViewInnerPackingList;
        private System.Windows.Forms.LinkLabel linkLabelInnerPackingList;
        private System.Windows.Forms.Button buttonCopyInnerPacking;
        private System.Windows.Forms.ContextMenuStrip contextMenuInnerPackingList;
        private System.Windows.Forms.ToolStripMenuItem toolStripMenuItemShowDangerousGood;
        private System.Windows.Forms.ToolStripMenuItem toolStripMenuItemEditInnerPackingListItem;
        private System.Windows.Forms.ToolStripMenuItem toolStripMenuItemRemoveInnerPackingListItem;
        private System.Windows.Forms.Label labelTitlePreview;
        private System.Windows.Forms.Label labelKindOfQuantity;
        private System.Windows.Forms.RadioButton radioButtonQuantityTotal;
        private System.Windows.Forms.RadioButton radioButtonQuantityPerArticle;
        private System.Windows.Forms.Label labelQuantityValueValue;
        private System.Windows.Forms.Label labelQuantityValue;
        private System.Windows.Forms.CheckBox checkBoxUseRuleCargoAircraftOnly;
        private System.Windows.Forms.Button buttonCalculateGrossWeight;

        /// <summary>
        /// Only the designer container is released here. The view model is disposed in FormClosing
        /// instead.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The control names set here are what SetDangerousGoodLabels looks up, and the row
        /// positions are what HideUnusedControls collapses, so renaming controls or moving rows
        /// affects those methods.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormCompositePacking));
            tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            panelOkCancel = new System.Windows.Forms.Panel();
            buttonOk = new System.Windows.Forms.Button();
            buttonCancel = new System.Windows.Forms.Button();
            panelFields = new System.Windows.Forms.Panel();
            tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            checkBoxUseRuleCargoAircraftOnly = new System.Windows.Forms.CheckBox();
            labelQuantityValueValue = new System.Windows.Forms.Label();
            labelQuantityValue = new System.Windows.Forms.Label();
            labelTitlePreview = new System.Windows.Forms.Label();
            buttonCopyInnerPacking = new System.Windows.Forms.Button();
            linkLabelInnerPackingList = new System.Windows.Forms.LinkLabel();
            treeViewInnerPackingList = new System.Windows.Forms.TreeView();
            contextMenuInnerPackingList = new System.Windows.Forms.ContextMenuStrip(components);
            toolStripMenuItemShowDangerousGood = new System.Windows.Forms.ToolStripMenuItem();
            toolStripMenuItemEditInnerPackingListItem = new System.Windows.Forms.ToolStripMenuItem();
            toolStripMenuItemRemoveInnerPackingListItem = new System.Windows.Forms.ToolStripMenuItem();
            labelKindOfQuantity = new System.Windows.Forms.Label();
            buttonRemoveInnerPacking = new System.Windows.Forms.Button();
            buttonEditInnerPacking = new System.Windows.Forms.Button();
            buttonAddInnerPacking = new System.Windows.Forms.Button();
            comboBoxOuterPackagingTypeUnCode = new System.Windows.Forms.ComboBox();
            radioButtonQuantityTotal = new System.Windows.Forms.RadioButton();
            pictureBoxLabel7 = new System.Windows.Forms.PictureBox();
            pictureBoxLabel6 = new System.Windows.Forms.PictureBox();
            pictureBoxLabel5 = new System.Windows.Forms.PictureBox();
            pictureBoxLabel4 = new System.Windows.Forms.PictureBox();
            pictureBoxLabel3 = new System.Windows.Forms.PictureBox();
            pictureBoxLabel2 = new System.Windows.Forms.PictureBox();
            labelPreviewLabeling = new System.Windows.Forms.Label();
            labelUseRule = new System.Windows.Forms.Label();
            linkLabelOuterPackageCountAndType = new System.Windows.Forms.LinkLabel();
            comboBoxGrossWeightUnit = new System.Windows.Forms.ComboBox();
            textIOGrossWeightValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            labelGrossWeightQuantity = new System.Windows.Forms.Label();
            labelExemptionQuantitySumValue = new System.Windows.Forms.Label();
            labelTotalExemptionQuantitySum = new System.Windows.Forms.Label();
            labelTitleRules = new System.Windows.Forms.Label();
            labelTitlePacking = new System.Windows.Forms.Label();
            labelTitleArticle = new System.Windows.Forms.Label();
            comboBoxOuterPackagingTypeName = new System.Windows.Forms.ComboBox();
            numericUpDownCountOfOuterPacking = new System.Windows.Forms.NumericUpDown();
            pictureBoxLabel1 = new System.Windows.Forms.PictureBox();
            radioButtonQuantityPerArticle = new System.Windows.Forms.RadioButton();
            buttonCalculateGrossWeight = new System.Windows.Forms.Button();
            tableLayoutPanelMain.SuspendLayout();
            panelOkCancel.SuspendLayout();
            panelFields.SuspendLayout();
            tableLayoutPanelFields.SuspendLayout();
            contextMenuInnerPackingList.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel7).BeginInit();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel6).BeginInit();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel5).BeginInit();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel4).BeginInit();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel3).BeginInit();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel2).BeginInit();
            ((System.ComponentModel.ISupportInitialize)numericUpDownCountOfOuterPacking).BeginInit();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel1).BeginInit();
            SuspendLayout();
            // 
            // tableLayoutPanelMain
            // 
            resources.ApplyResources(tableLayoutPanelMain, "tableLayoutPanelMain");
            tableLayoutPanelMain.Controls.Add(panelOkCancel, 0, 2);
            tableLayoutPanelMain.Controls.Add(panelFields, 0, 0);
            tableLayoutPanelMain.Name = "tableLayoutPanelMain";
            // 
            // panelOkCancel
            // 
            panelOkCancel.Controls.Add(buttonOk);
            panelOkCancel.Controls.Add(buttonCancel);
            resources.ApplyResources(panelOkCancel, "panelOkCancel");
            panelOkCancel.Name = "panelOkCancel";
            // 
            // buttonOk
            // 
            resources.ApplyResources(buttonOk, "buttonOk");
            buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            buttonOk.Image = Resources.Tick_18x18;
            buttonOk.Name = "buttonOk";
            buttonOk.UseVisualStyleBackColor = true;
            // 
            // buttonCancel
            // 
            resources.ApplyResources(buttonCancel, "buttonCancel");
            buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            buttonCancel.Image = Resources.X_Mark_18x18;
            buttonCancel.Name = "buttonCancel";
            buttonCancel.UseVisualStyleBackColor = true;
            // 
            // panelFields
            // 
            panelFields.BackColor = System.Drawing.Color.WhiteSmoke;
            panelFields.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panelFields.Controls.Add(tableLayoutPanelFields);
            resources.ApplyResources(panelFields, "panelFields");
            panelFields.Name = "panelFields";
            // 
            // tableLayoutPanelFields
            // 
            resources.ApplyResources(tableLayoutPanelFields, "tableLayoutPanelFields");
            tableLayoutPanelFields.Controls.Add(checkBoxUseRuleCargoAircraftOnly, 1, 13);
            tableLayoutPanelFields.Controls.Add(labelQuantityValueValue, 1, 10);
            tableLayoutPanelFields.Controls.Add(labelQuantityValue, 0, 10);
            tableLayoutPanelFields.Controls.Add(labelTitlePreview, 0, 14);
            tableLayoutPanelFields.Controls.Add(buttonCopyInnerPacking, 9, 2);
            tableLayoutPanelFields.Controls.Add(linkLabelInnerPackingList, 0, 1);
            tableLayoutPanelFields.Controls.Add(treeViewInnerPackingList, 1, 1);
            tableLayoutPanelFields.Controls.Add(labelKindOfQuantity, 0, 8);
            tableLayoutPanelFields.Controls.Add(buttonRemoveInnerPacking, 9, 4);
            tableLayoutPanelFields.Controls.Add(buttonEditInnerPacking, 9, 3);
            tableLayoutPanelFields.Controls.Add(buttonAddInnerPacking, 9, 1);
            tableLayoutPanelFields.Controls.Add(comboBoxOuterPackagingTypeUnCode, 1, 7);
            tableLayoutPanelFields.Controls.Add(radioButtonQuantityTotal, 4, 8);
            tableLayoutPanelFields.Controls.Add(pictureBoxLabel7, 7, 15);
            tableLayoutPanelFields.Controls.Add(pictureBoxLabel6, 6, 15);
            tableLayoutPanelFields.Controls.Add(pictureBoxLabel5, 5, 15);
            tableLayoutPanelFields.Controls.Add(pictureBoxLabel4, 4, 15);
            tableLayoutPanelFields.Controls.Add(pictureBoxLabel3, 3, 15);
            tableLayoutPanelFields.Controls.Add(pictureBoxLabel2, 2, 15);
            tableLayoutPanelFields.Controls.Add(labelPreviewLabeling, 0, 15);
            tableLayoutPanelFields.Controls.Add(labelUseRule, 0, 13);
            tableLayoutPanelFields.Controls.Add(linkLabelOuterPackageCountAndType, 0, 6);
            tableLayoutPanelFields.Controls.Add(comboBoxGrossWeightUnit, 2, 9);
            tableLayoutPanelFields.Controls.Add(textIOGrossWeightValue, 1, 9);
            tableLayoutPanelFields.Controls.Add(labelGrossWeightQuantity, 0, 9);
            tableLayoutPanelFields.Controls.Add(labelExemptionQuantitySumValue, 1, 11);
            tableLayoutPanelFields.Controls.Add(labelTotalExemptionQuantitySum, 0, 11);
            tableLayoutPanelFields.Controls.Add(labelTitleRules, 0, 12);
            tableLayoutPanelFields.Controls.Add(labelTitlePacking, 0, 5);
            tableLayoutPanelFields.Controls.Add(labelTitleArticle, 0, 0);
            tableLayoutPanelFields.Controls.Add(comboBoxOuterPackagingTypeName, 2, 6);
            tableLayoutPanelFields.Controls.Add(numericUpDownCountOfOuterPacking, 1, 6);
            tableLayoutPanelFields.Controls.Add(pictureBoxLabel1, 1, 15);
            tableLayoutPanelFields.Controls.Add(radioButtonQuantityPerArticle, 1, 8);
            tableLayoutPanelFields.Controls.Add(buttonCalculateGrossWeight, 3, 9);
            tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // checkBoxUseRuleCargoAircraftOnly
            // 
            resources.ApplyResources(checkBoxUseRuleCargoAircraftOnly, "checkBoxUseRuleCargoAircraftOnly");
            checkBoxUseRuleCargoAircraftOnly.BackColor = System.Drawing.Color.WhiteSmoke;
            tableLayoutPanelFields.SetColumnSpan(checkBoxUseRuleCargoAircraftOnly, 4);
            checkBoxUseRuleCargoAircraftOnly.ForeColor = System.Drawing.SystemColors.ControlText;
            checkBoxUseRuleCargoAircraftOnly.Name = "checkBoxUseRuleCargoAircraftOnly";
            checkBoxUseRuleCargoAircraftOnly.UseVisualStyleBackColor = false;
            // 
            // labelQuantityValueValue
            // 
            resources.ApplyResources(labelQuantityValueValue, "labelQuantityValueValue");
            labelQuantityValueValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            labelQuantityValueValue.Name = "labelQuantityValueValue";
            // 
            // labelQuantityValue
            // 
            resources.ApplyResources(labelQuantityValue, "labelQuantityValue");
            labelQuantityValue.Name = "labelQuantityValue";
            // 
            // labelTitlePreview
            // 
            resources.ApplyResources(labelTitlePreview, "labelTitlePreview");
            tableLayoutPanelFields.SetColumnSpan(labelTitlePreview, 10);
            labelTitlePreview.Name = "labelTitlePreview";
            // 
            // buttonCopyInnerPacking
            // 
            resources.ApplyResources(buttonCopyInnerPacking, "buttonCopyInnerPacking");
            buttonCopyInnerPacking.Image = Resources.Copy_18x18;
            buttonCopyInnerPacking.Name = "buttonCopyInnerPacking";
            buttonCopyInnerPacking.UseVisualStyleBackColor = true;
            buttonCopyInnerPacking.Click += new System.EventHandler(CopyInnerPacking_Click);
            // 
            // linkLabelInnerPackingList
            // 
            resources.ApplyResources(linkLabelInnerPackingList, "linkLabelInnerPackingList");
            linkLabelInnerPackingList.Name = "linkLabelInnerPackingList";
            linkLabelInnerPackingList.TabStop = true;
            linkLabelInnerPackingList.UseCompatibleTextRendering = true;
            linkLabelInnerPackingList.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(linkLabel_LinkClicked);
            // 
            // treeViewInnerPackingList
            // 
            tableLayoutPanelFields.SetColumnSpan(treeViewInnerPackingList, 8);
            treeViewInnerPackingList.ContextMenuStrip = contextMenuInnerPackingList;
            resources.ApplyResources(treeViewInnerPackingList, "treeViewInnerPackingList");
            treeViewInnerPackingList.Name = "treeViewInnerPackingList";
            tableLayoutPanelFields.SetRowSpan(treeViewInnerPackingList, 4);
            treeViewInnerPackingList.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(treeViewInnerPackingList_AfterSelect);
            treeViewInnerPackingList.NodeMouseDoubleClick += new System.Windows.Forms.TreeNodeMouseClickEventHandler(treeViewInnerPackingList_NodeMouseDoubleClick);
            // 
            // contextMenuInnerPackingList
            // 
            contextMenuInnerPackingList.ImageScalingSize = new System.Drawing.Size(32, 32);
            contextMenuInnerPackingList.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
                toolStripMenuItemShowDangerousGood,
                toolStripMenuItemEditInnerPackingListItem,
                toolStripMenuItemRemoveInnerPackingListItem});
            contextMenuInnerPackingList.Name = "contextMenuPackingList";
            resources.ApplyResources(contextMenuInnerPackingList, "contextMenuInnerPackingList");
            contextMenuInnerPackingList.Opening += new System.ComponentModel.CancelEventHandler(contextMenuInnerPackingList_Opening);
            // 
            // toolStripMenuItemShowDangerousGood
            // 
            toolStripMenuItemShowDangerousGood.Name = "toolStripMenuItemShowDangerousGood";
            resources.ApplyResources(toolStripMenuItemShowDangerousGood, "toolStripMenuItemShowDangerousGood");
            toolStripMenuItemShowDangerousGood.Click += new System.EventHandler(EditInnerPacking_Click);
            // 
            // toolStripMenuItemEditInnerPackingListItem
            // 
            toolStripMenuItemEditInnerPackingListItem.Name = "toolStripMenuItemEditInnerPackingListItem";
            resources.ApplyResources(toolStripMenuItemEditInnerPackingListItem, "toolStripMenuItemEditInnerPackingListItem");
            toolStripMenuItemEditInnerPackingListItem.Click += new System.EventHandler(EditInnerPacking_Click);
            // 
            // toolStripMenuItemRemoveInnerPackingListItem
            // 
            toolStripMenuItemRemoveInnerPackingListItem.Name = "toolStripMenuItemRemoveInnerPackingListItem";
            resources.ApplyResources(toolStripMenuItemRemoveInnerPackingListItem, "toolStripMenuItemRemoveInnerPackingListItem");
            toolStripMenuItemRemoveInnerPackingListItem.Click += new System.EventHandler(RemoveInnerPacking_Click);
            // 
            // labelKindOfQuantity
            // 
            resources.ApplyResources(labelKindOfQuantity, "labelKindOfQuantity");
            labelKindOfQuantity.Name = "labelKindOfQuantity";
            // 
            // buttonRemoveInnerPacking
            // 
            resources.ApplyResources(buttonRemoveInnerPacking, "buttonRemoveInnerPacking");
            buttonRemoveInnerPacking.Image = Resources.Minus_18x18;
            buttonRemoveInnerPacking.Name = "buttonRemoveInnerPacking";
            buttonRemoveInnerPacking.UseVisualStyleBackColor = true;
            buttonRemoveInnerPacking.Click += new System.EventHandler(RemoveInnerPacking_Click);
            // 
            // buttonEditInnerPacking
            // 
            resources.ApplyResources(buttonEditInnerPacking, "buttonEditInnerPacking");
            buttonEditInnerPacking.Image = Resources.Pencil_18x18;
            buttonEditInnerPacking.Name = "buttonEditInnerPacking";
            buttonEditInnerPacking.UseVisualStyleBackColor = true;
            buttonEditInnerPacking.Click += new System.EventHandler(EditInnerPacking_Click);
            // 
            // buttonAddInnerPacking
            // 
            resources.ApplyResources(buttonAddInnerPacking, "buttonAddInnerPacking");
            buttonAddInnerPacking.Image = Resources.Plus_18x18;
            buttonAddInnerPacking.Name = "buttonAddInnerPacking";
            buttonAddInnerPacking.UseVisualStyleBackColor = true;
            buttonAddInnerPacking.Click += new System.EventHandler(AddInnerPacking_Click);
            // 
            // comboBoxOuterPackagingTypeUnCode
            // 
            comboBoxOuterPackagingTypeUnCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
            comboBoxOuterPackagingTypeUnCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
            tableLayoutPanelFields.SetColumnSpan(comboBoxOuterPackagingTypeUnCode, 8);
            resources.ApplyResources(comboBoxOuterPackagingTypeUnCode, "comboBoxOuterPackagingTypeUnCode");
            comboBoxOuterPackagingTypeUnCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            comboBoxOuterPackagingTypeUnCode.FormattingEnabled = true;
            comboBoxOuterPackagingTypeUnCode.Name = "comboBoxOuterPackagingTypeUnCode";
            // 
            // radioButtonQuantityTotal
            // 
            resources.ApplyResources(radioButtonQuantityTotal, "radioButtonQuantityTotal");
            tableLayoutPanelFields.SetColumnSpan(radioButtonQuantityTotal, 4);
            radioButtonQuantityTotal.Name = "radioButtonQuantityTotal";
            radioButtonQuantityTotal.UseVisualStyleBackColor = true;
            radioButtonQuantityTotal.CheckedChanged += new System.EventHandler(radioButtonQuantityTotal_CheckedChanged);
            // 
            // pictureBoxLabel7
            // 
            pictureBoxLabel7.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(pictureBoxLabel7, "pictureBoxLabel7");
            pictureBoxLabel7.Name = "pictureBoxLabel7";
            tableLayoutPanelFields.SetRowSpan(pictureBoxLabel7, 2);
            pictureBoxLabel7.TabStop = false;
            // 
            // pictureBoxLabel6
            // 
            pictureBoxLabel6.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(pictureBoxLabel6, "pictureBoxLabel6");
            pictureBoxLabel6.Name = "pictureBoxLabel6";
            tableLayoutPanelFields.SetRowSpan(pictureBoxLabel6, 2);
            pictureBoxLabel6.TabStop = false;
            // 
            // pictureBoxLabel5
            // 
            pictureBoxLabel5.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(pictureBoxLabel5, "pictureBoxLabel5");
            pictureBoxLabel5.Name = "pictureBoxLabel5";
            tableLayoutPanelFields.SetRowSpan(pictureBoxLabel5, 2);
            pictureBoxLabel5.TabStop = false;
            // 
            // pictureBoxLabel4
            // 
            pictureBoxLabel4.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(pictureBoxLabel4, "pictureBoxLabel4");
            pictureBoxLabel4.Name = "pictureBoxLabel4";
            tableLayoutPanelFields.SetRowSpan(pictureBoxLabel4, 2);
            pictureBoxLabel4.TabStop = false;
            // 
            // pictureBoxLabel3
            // 
            pictureBoxLabel3.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(pictureBoxLabel3, "pictureBoxLabel3");
            pictureBoxLabel3.Name = "pictureBoxLabel3";
            tableLayoutPanelFields.SetRowSpan(pictureBoxLabel3, 2);
            pictureBoxLabel3.TabStop = false;
            // 
            // pictureBoxLabel2
            // 
            pictureBoxLabel2.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(pictureBoxLabel2, "pictureBoxLabel2");
            pictureBoxLabel2.Name = "pictureBoxLabel2";
            tableLayoutPanelFields.SetRowSpan(pictureBoxLabel2, 2);
            pictureBoxLabel2.TabStop = false;
            // 
            // labelPreviewLabeling
            // 
            resources.ApplyResources(labelPreviewLabeling, "labelPreviewLabeling");
            labelPreviewLabeling.Name = "labelPreviewLabeling";
            // 
            // labelUseRule
            // 
            resources.ApplyResources(labelUseRule, "labelUseRule");
            labelUseRule.Name = "labelUseRule";
            // 
            // linkLabelOuterPackageCountAndType
            // 
            resources.ApplyResources(linkLabelOuterPackageCountAndType, "linkLabelOuterPackageCountAndType");
            linkLabelOuterPackageCountAndType.Name = "linkLabelOuterPackageCountAndType";
            linkLabelOuterPackageCountAndType.TabStop = true;
            linkLabelOuterPackageCountAndType.UseCompatibleTextRendering = true;
            linkLabelOuterPackageCountAndType.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(linkLabel_LinkClicked);
            // 
            // comboBoxGrossWeightUnit
            // 
            resources.ApplyResources(comboBoxGrossWeightUnit, "comboBoxGrossWeightUnit");
            comboBoxGrossWeightUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            comboBoxGrossWeightUnit.FormattingEnabled = true;
            comboBoxGrossWeightUnit.Name = "comboBoxGrossWeightUnit";
            // 
            // textIOGrossWeightValue
            // 
            textIOGrossWeightValue.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            textIOGrossWeightValue.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(textIOGrossWeightValue, "textIOGrossWeightValue");
            textIOGrossWeightValue.ForeColor = System.Drawing.SystemColors.ControlText;
            textIOGrossWeightValue.HelpText = "";
            textIOGrossWeightValue.InvalidInput = false;
            textIOGrossWeightValue.IsMandatoryField = false;
            textIOGrossWeightValue.MaxLength = 32767;
            textIOGrossWeightValue.MaxValue = new decimal(new int[] { -1, -1, -1, 0 });
            textIOGrossWeightValue.MinValue = new decimal(new int[] { -1, -1, -1, int.MinValue });
            textIOGrossWeightValue.Multiline = false;
            textIOGrossWeightValue.Name = "textIOGrossWeightValue";
            textIOGrossWeightValue.Number = new decimal(new int[] { 0, 0, 0, 0 });
            textIOGrossWeightValue.PasswordChar = '\0';
            textIOGrossWeightValue.ReadOnly = false;
            textIOGrossWeightValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            textIOGrossWeightValue.Value = "";
            // 
            // labelGrossWeightQuantity
            // 
            resources.ApplyResources(labelGrossWeightQuantity, "labelGrossWeightQuantity");
            labelGrossWeightQuantity.Name = "labelGrossWeightQuantity";
            // 
            // labelExemptionQuantitySumValue
            // 
            resources.ApplyResources(labelExemptionQuantitySumValue, "labelExemptionQuantitySumValue");
            labelExemptionQuantitySumValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            labelExemptionQuantitySumValue.Name = "labelExemptionQuantitySumValue";
            // 
            // labelTotalExemptionQuantitySum
            // 
            resources.ApplyResources(labelTotalExemptionQuantitySum, "labelTotalExemptionQuantitySum");
            labelTotalExemptionQuantitySum.Name = "labelTotalExemptionQuantitySum";
            // 
            // labelTitleRules
            // 
            resources.ApplyResources(labelTitleRules, "labelTitleRules");
            tableLayoutPanelFields.SetColumnSpan(labelTitleRules, 10);
            labelTitleRules.Name = "labelTitleRules";
            // 
            // labelTitlePacking
            // 
            resources.ApplyResources(labelTitlePacking, "labelTitlePacking");
            tableLayoutPanelFields.SetColumnSpan(labelTitlePacking, 10);
            labelTitlePacking.Name = "labelTitlePacking";
            // 
            // labelTitleArticle
            // 
            resources.ApplyResources(labelTitleArticle, "labelTitleArticle");
            tableLayoutPanelFields.SetColumnSpan(labelTitleArticle, 10);
            labelTitleArticle.Name = "labelTitleArticle";
            // 
            // comboBoxOuterPackagingTypeName
            // 
            comboBoxOuterPackagingTypeName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
            comboBoxOuterPackagingTypeName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
            tableLayoutPanelFields.SetColumnSpan(comboBoxOuterPackagingTypeName, 7);
            resources.ApplyResources(comboBoxOuterPackagingTypeName, "comboBoxOuterPackagingTypeName");
            comboBoxOuterPackagingTypeName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            comboBoxOuterPackagingTypeName.FormattingEnabled = true;
            comboBoxOuterPackagingTypeName.Name = "comboBoxOuterPackagingTypeName";
            // 
            // numericUpDownCountOfOuterPacking
            // 
            resources.ApplyResources(numericUpDownCountOfOuterPacking, "numericUpDownCountOfOuterPacking");
            numericUpDownCountOfOuterPacking.Maximum = new decimal(new int[] { 9999, 0, 0, 0 });
            numericUpDownCountOfOuterPacking.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            numericUpDownCountOfOuterPacking.Name = "numericUpDownCountOfOuterPacking";
            numericUpDownCountOfOuterPacking.Value = new decimal(new int[] { 1, 0, 0, 0 });
            // 
            // pictureBoxLabel1
            // 
            pictureBoxLabel1.Cursor = System.Windows.Forms.Cursors.Hand;
            resources.ApplyResources(pictureBoxLabel1, "pictureBoxLabel1");
            pictureBoxLabel1.Name = "pictureBoxLabel1";
            tableLayoutPanelFields.SetRowSpan(pictureBoxLabel1, 2);
            pictureBoxLabel1.TabStop = false;
            pictureBoxLabel1.Click += new System.EventHandler(pictureBoxLabel_Click);
            // 
            // radioButtonQuantityPerArticle
            // 
            resources.ApplyResources(radioButtonQuantityPerArticle, "radioButtonQuantityPerArticle");
            radioButtonQuantityPerArticle.Checked = true;
            tableLayoutPanelFields.SetColumnSpan(radioButtonQuantityPerArticle, 3);
            radioButtonQuantityPerArticle.Name = "radioButtonQuantityPerArticle";
            radioButtonQuantityPerArticle.TabStop = true;
            radioButtonQuantityPerArticle.UseVisualStyleBackColor = true;
            // 
            // buttonCalculateGrossWeight
            // 
            tableLayoutPanelFields.SetColumnSpan(buttonCalculateGrossWeight, 6);
            resources.ApplyResources(buttonCalculateGrossWeight, "buttonCalculateGrossWeight");
            buttonCalculateGrossWeight.Name = "buttonCalculateGrossWeight";
            buttonCalculateGrossWeight.UseVisualStyleBackColor = true;
            buttonCalculateGrossWeight.Click += new System.EventHandler(buttonCalculateGrossWeight_Click);
            // 
            // FormCompositePacking
            // 
            AcceptButton = buttonOk;
            resources.ApplyResources(this, "$this");
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            CancelButton = buttonCancel;
            Controls.Add(tableLayoutPanelMain);
            Name = "FormCompositePacking";
            FormClosing += new System.Windows.Forms.FormClosingEventHandler(FormCompositePacking_FormClosing);
            Shown += new System.EventHandler(FormCompositePacking_Shown);
            tableLayoutPanelMain.ResumeLayout(false);
            panelOkCancel.ResumeLayout(false);
            panelOkCancel.PerformLayout();
            panelFields.ResumeLayout(false);
            tableLayoutPanelFields.ResumeLayout(false);
            tableLayoutPanelFields.PerformLayout();
            contextMenuInnerPackingList.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel7).EndInit();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel6).EndInit();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel5).EndInit();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel4).EndInit();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel3).EndInit();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel2).EndInit();
            ((System.ComponentModel.ISupportInitialize)numericUpDownCountOfOuterPacking).EndInit();
            ((System.ComponentModel.ISupportInitialize)pictureBoxLabel1).EndInit();
            ResumeLayout(false);
        }

        #endregion
    }
}
