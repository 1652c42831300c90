/*
 * Hosts a window where the user builds a list of dangerous-goods articles for a single transport
 * mode and produces checks and documents from that list. The constructor creates an empty
 * PackingInspector model and then asks for a carrier through a modal dialog. Each new mode goes
 * through the TransportMode setter, which replaces the model; the model setter rebinds the grid,
 * which sets column visibility, and then updates the buttons. Add and edit dialogs change the
 * bound list, and the grid's row index is used as the index into PackingInspectorItems. Menu
 * actions collect the selected items and pass them to the pack-together check, the packing
 * instruction generator or a package marking generator. Closing the form removes the instruction
 * generator's temporary files and disposes the last marking generator.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using System.Data.Entity;
using System.IO;

using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Models;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Common;
using TELTATRA.PELSALIA.OBDALIO.View.Common.Edit;
using Message = TELTATRA.PELSALIA.Base.App.Message;

namespace TELTATRA.PELSALIA.OBDALIO.View.Tools
{
    /// <summary>
    /// Holds one model and one transport mode at a time, and the two properties below are the only
    /// places that change either of them.
    /// </summary>
    public class FormPackingInspector : Form
    {
        #region Fields
        /// <summary>
        /// The list shown in the grid; the protected setter means only this class and derived forms
        /// can replace it.
        /// </summary>
        public PackingInspector PackingInspectorModel
        {
            get
            {
                return packingInspectorModel;
            }
            protected set
            {
                // Rebinding and button updates happen only when a different model instance is
                // assigned.
                if (value != packingInspectorModel)
                {
                    // Written before SetDataBinding because that method reads the field, not the
                    // incoming value.
                    packingInspectorModel = value;

                    // Rebinding comes first so that the RowCount read by SetButtonEnableOrDisable
                    // already counts the new list.
                    SetDataBinding();
                    SetButtonEnableOrDisable();
                }
            }
        }
        /// <summary>
        /// Selects the regulation used for the window title, the visible columns, the article
        /// dialog, the pack-together check and both generators.
        /// </summary>
        public TransportMode TransportMode
        {
            get
            {
                return transportMode;
            }
            protected set
            {
                // Choosing the mode that is already set leaves the list and the title untouched.
                if (value != transportMode)
                {
                    transportMode = value;

                    // Assigning a new model discards every listed item, so any change of mode
                    // starts an empty list. The field is written before the model is built so that
                    // the column visibility applied on rebinding already sees the new mode.
                    PackingInspectorModel = new PackingInspector(transportMode);

                    SetWindowTitle();
                }
            }
        }
        /// <summary>
        /// Serves both as title prefix and as the event log source name.
        /// </summary>
        public const string APPLICATION_NAME = "PackingInspector";

        /// <summary>
        /// Backing field; apart from the properties, methods read it directly.
        /// </summary>
        private PackingInspector packingInspectorModel;
        /// <summary>
        /// Holds the enum's zero value until a carrier is chosen, and the constructor builds its
        /// first model with that value.
        /// </summary>
        private TransportMode transportMode;

        /// <summary>
        /// Created together with the form and reused for every instruction, so FormClosing has a
        /// single instance to clean up.
        /// </summary>
        private PackingInstructionGenerator packingInstructionGenerator = new PackingInstructionGenerator();
        /// <summary>
        /// Null until the first package marking is generated; afterwards it refers to the latest
        /// generator.
        /// </summary>
        private PackageMarkingGenerator packageMarkingGenerator;
        /// <summary>
        /// Null until a page-size dialog ends with OK; from then on it holds a closure that applies
        /// the confirmed size and orientation to each new generator.
        /// </summary>
        private Action<PackageMarkingGenerator> applyPackageMarkingPageSettings;
        #endregion


        #region Constructors
        /// <summary>
        /// The order matters: the controls must exist before the model setter binds the grid, and
        /// the carrier dialog appears before this form is ever shown.
        /// </summary>
        public FormPackingInspector()
        {
            // Must run first, because the model setter below touches the grid and the menu items.
            InitializeComponent();

            // Initialisierung des Formulars
            PackingInspectorModel = new PackingInspector(TransportMode);

            // Shown modally from inside the constructor; if it is cancelled, the form keeps the
            // default mode and the empty model built above.
            ShowCarrierSelectionToSetTransportMode();
            // Called here too because the TransportMode setter only updates the title when the
            // chosen mode differs from the default.
            SetWindowTitle();
        }
        #endregion


        #region Methods
        /// <summary>
        /// Used both at startup and by New file.
        /// </summary>
        void ShowCarrierSelectionToSetTransportMode()
        {
            // The using block disposes the dialog once its selection has been read.
            using (FormSetCarrier formSetCarrier = new FormSetCarrier())
            {
                if (formSetCarrier.ShowDialog() == DialogResult.OK)
                {
                    // On cancel the transport mode stays as it was.
                    TransportMode = formSetCarrier.SelectedTransportMode;
                }
            }
        }

        /// <summary>
        /// Replaces the designer's BindingSource with the model's item list itself.
        /// </summary>
        void SetDataBinding()
        {
            // Triggers DataSourceChanged, which sets the mode-dependent column visibility.
            DataGridViewPackingInspector.DataSource = packingInspectorModel.PackingInspectorItems;
        }

        /// <summary>
        /// Produces text of the form "PackingInspector - &lt;mode entry&gt; (&lt;RegulationType
        /// name&gt;)"; a mode value beyond either list's length throws IndexOutOfRangeException.
        /// </summary>
        void SetWindowTitle()
        {
            // Indexes the semicolon-separated resource and the RegulationType names by the numeric
            // mode, so both must list their entries in TransportMode order; a mode with value 2
            // takes the third entry of each.
            Text = APPLICATION_NAME + " - " + Properties.Resources.Expression_TransportMode.Split(';')[(int)transportMode] + " (" + Enum.GetNames(typeof(RegulationType))[(int)transportMode] + ")";
        }

        void ButtonAddArticleItem_Click(object sender, EventArgs e)
        {
            AddNewPackingInspectorItem();
        }

        /// <summary>
        /// Builds a blank article, lets the dialog fill it in, and appends it to the bound list
        /// only on OK.
        /// </summary>
        private void AddNewPackingInspectorItem()
        {
            // Created before the dialog because the dialog edits this instance in place; on cancel
            // it is simply discarded.
            ArticleItem articleItem = ArticleItem.GetNew();

            // Anzeige des Fensters zum Eintragen der Artikel-Informationen
            if (ShowFormSimpleArticleItem(articleItem) == DialogResult.OK)
            {
                // The article is added only when the dialog ends with OK and is tagged with the
                // current transport mode.
                packingInspectorModel.PackingInspectorItems.Add(new PackingInspectorItem()
                {
                    ArticleItem = articleItem,
                    TransportMode = transportMode
                });
                // Mono's grid raises no RowsAdded for a row that its bound list adds.
                SetButtonEnableOrDisable();
            }
        }

        /// <summary>
        /// Shared by add and edit; the dialog receives the current mode and its modal result is
        /// handed back to the caller.
        /// </summary>
        DialogResult ShowFormSimpleArticleItem(ArticleItem ArticleItem)
        {
            FormSimpleArticleItem simpleArticleItem = new FormSimpleArticleItem(ArticleItem, transportMode);

            return simpleArticleItem.ShowDialog();
        }

        void ButtonEditArticleItem_Click(object sender, EventArgs e)
        {
            EditSelectedItem();
        }

        /// <summary>
        /// The event arguments are ignored; with full-row selection the click has already selected
        /// the row, and editing acts on that selection.
        /// </summary>
        void DataGridViewPackingInspector_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            EditSelectedItem();
        }

        /// <summary>
        /// Öffnung des Formulars zum Editieren des ausgewählten PackingInspectorItems.
        /// Datenbindung wird in diesem Fall nicht verwendet.
        /// </summary>
        private void EditSelectedItem()
        {
            // This check guards the [0] index inside GetFirstSelectedPackingInspectorItem against
            // an empty selection.
            if (IsPackingInspectorItemSelected())
            {
                // öffnet das Formular zum Eintragen einzelner Artikel
                ShowFormSimpleArticleItem(GetFirstSelectedPackingInspectorItem().ArticleItem);

                // The dialog edits the ArticleItem in place without change notification, so the
                // grid is repainted by hand, whatever the dialog result.
                DataGridViewPackingInspector.Refresh();
            }
            else
            {
                Message.ShowNoObjectSelected();
            }
        }

        /// <summary>
        /// Each removal from the bound list drops a grid row, and RowsRemoved then updates the
        /// buttons, so removing the last row disables them.
        /// </summary>
        void ButtonRemoveArticleItem_Click(object sender, EventArgs e)
        {
            if (IsPackingInspectorItemSelected())
            {
                // Iterates a snapshot list, because each Remove drops a grid row and changes
                // SelectedRows while the loop runs.
                foreach (var packingInspectorItem in GetSelectedPackingInspectorItemList())
                {
                    // Removes by reference, so the matching instance is removed from the list.
                    packingInspectorModel.PackingInspectorItems.Remove(packingInspectorItem);
                }
            }
            else
            {
                Message.ShowNoObjectSelected();
            }
        }

        /// <summary>
        /// Although the name covers both cases, this handler is attached only to RowsAdded.
        /// </summary>
        void DataGridViewPackingInspector_RowsAddedOrRemoved(object sender, DataGridViewRowsAddedEventArgs e)
        {
            // Together with the RowsRemoved handler, keeps button and menu state in step with the
            // row count.
            SetButtonEnableOrDisable();
        }

        private void DataGridViewPackingInspector_RowsRemoved(object sender, DataGridViewRowsRemovedEventArgs e)
        {
            SetButtonEnableOrDisable();
        }

        /// <summary>
        /// Close raises FormClosing, where temporary files are removed; the same button is also the
        /// form's CancelButton.
        /// </summary>
        void ButtonCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        bool IsPackingInspectorItemSelected()
        {
            // With FullRowSelect, selecting any cell selects its whole row, so this counts
            // selected items.
            return DataGridViewPackingInspector.SelectedRows.Count != 0;
        }

        PackingInspectorItem GetFirstSelectedPackingInspectorItem()
        {
            // First in SelectedRows order, which need not be the topmost row; callers check first
            // that a row is selected.
            return GetSelectedPackingInspectorItemList()[0];
        }

        /// <summary>
        /// Returns a new list on every call, in SelectedRows order, and an empty list when nothing
        /// is selected.
        /// </summary>
        List<PackingInspectorItem> GetSelectedPackingInspectorItemList()
        {
            var selectedItems = new List<PackingInspectorItem>();

            foreach (DataGridViewRow selectedRow in DataGridViewPackingInspector.SelectedRows)
            {
                // Row index doubles as list index, which holds only while the grid shows the items
                // in list order.
                selectedItems.Add(packingInspectorModel.PackingInspectorItems[selectedRow.Index]);
            }

            return selectedItems;
        }

        void SetButtonEnableOrDisable()
        {
            // Edit and remove depend only on rows existing; their handlers check the selection
            // themselves.
            bool gridRowsExisting = (DataGridViewPackingInspector.RowCount > 0);

            MainToolStripMenuItemCreatePackingInstruction.Enabled = gridRowsExisting;
            MainToolStripMenuItemCreatePackageMarkings.Enabled = gridRowsExisting;
            ButtonEditPackingInspectorItem.Enabled = gridRowsExisting;
            ButtonRemovePackingInspectorItem.Enabled = gridRowsExisting;
        }

        /// <summary>
        /// Runs each time the menu opens, so the entries follow the current rows and selection;
        /// Calculate count and Create shipping paper stay disabled in every case.
        /// </summary>
        void contextMenuStripDataGridView_Opening(object sender, System.ComponentModel.CancelEventArgs e)
        {
            bool gridRowsExisting = (DataGridViewPackingInspector.RowCount > 0);
            // At least two rows must be selected for a pack-together check.
            bool selectedDataGridRowsExisting = (DataGridViewPackingInspector.SelectedRows.Count > 1);

            ToolStripMenuItemCalculateCountOfPackages.Enabled = false;

            // Both bools are already computed, so the non-short-circuit & gives the same result as
            // &&; more than one selected row already implies the grid has rows.
            ToolStripMenuItemCheckPackTogether.Enabled = (gridRowsExisting & selectedDataGridRowsExisting);
            ToolStripMenuItemCreatePackingInstruction.Enabled = gridRowsExisting;

            ToolStripMenuItemCreateShippingPaper.Enabled = false;
        }

        void ToolStripMenuItemCheckPackTogether_Click(object sender, EventArgs e)
        {
            IList<ArticleItem> articleItemsToCheck = new List<ArticleItem>();
            LoadTogether loadTogether = new LoadTogether();

            // i is used both as the grid row index and as the list index.
            for (int i = 0; i < DataGridViewPackingInspector.RowCount; i++)
            {
                if (DataGridViewPackingInspector.Rows[i].Selected)
                {
                    // Reads Rows[i].Selected rather than SelectedRows so the articles reach the
                    // check in grid order, not in the order they were selected.
                    articleItemsToCheck.Add(packingInspectorModel.PackingInspectorItems[i].ArticleItem);
                }
            }

            // Both the mode and the articles must be set before Check runs.
            loadTogether.TransportMode = TransportMode;
            loadTogether.ArticleItemsToCheck = articleItemsToCheck;

            // Prüfung, ob der Artikel zusammen mit den selektierten Artikeln eingepackt werden darf.
            if (loadTogether.Check())
            {
                MessageBox.Show(Properties.Resources.SuccessMessage_LoadTogetherIsPermitted);
            }
            else
            {
                // Die Prüfung hat ergeben, dass der Artikel NICHT zusammen mit den selektierten Artikeln eingepackt werden darf.
                // MessageBox muss angezeigt werden mit den Konflikt-Meldungen.
                StringBuilder messageText = new StringBuilder();

                // The text starts with a heading and a blank line; with two conflicts the numbered
                // messages follow as [1] and [2], each one followed by a blank line.
                messageText.AppendLine(Message.Get("LoadTogetherIsRestrictedOrForbidden").Text.CurrentCulture);
                messageText.AppendLine();

                // ConflictMessages is read only after Check has returned false.
                for (int i = 0; i < loadTogether.ConflictMessages.Count; i++)
                {
                    // Numbers messages from one, as in "[1] first conflict".
                    messageText.AppendLine(String.Format("[{0}] {1}", i + 1, loadTogether.ConflictMessages[i]));
                    messageText.AppendLine();
                }

                Message.ShowError(messageText.ToString());
            }
        }

        /// <summary>
        /// This handler is attached after the designer assigns the BindingSource, so only the
        /// assignments in SetDataBinding reach it.
        /// </summary>
        private void DataGridViewPackingInspector_DataSourceChanged(object sender, EventArgs e)
        {
            SetColumnVisibility();
        }

        private void SetColumnVisibility()
        {
            // Column names must match the Name values set in InitializeComponent; air transport
            // shows the two aircraft columns, every other mode the full dangerous good column.
            DataGridViewPackingInspector.Columns["FullDangerousGoodIsApplicable"].Visible = (transportMode != TransportMode.Air);
            // Exactly one of the two groups is visible, and the two aircraft columns always share
            // the same visibility.
            DataGridViewPackingInspector.Columns["PassengerAircraftIsApplicable"].Visible = (transportMode == TransportMode.Air);
            DataGridViewPackingInspector.Columns["CargoAircraftOnlyIsApplicable"].Visible = (transportMode == TransportMode.Air);
        }

        /// <summary>
        /// Starts a new list: the carrier dialog may replace the model, and the Clear below then
        /// empties whichever model is current.
        /// </summary>
        private void ToolStripMenuItemNewFile_Click(object sender, EventArgs e)
        {
            ShowCarrierSelectionToSetTransportMode();
            // Also runs when the carrier dialog is cancelled or the same mode is chosen, so the
            // list is emptied in every case.
            PackingInspectorModel.PackingInspectorItems.Clear();
        }

        /// <summary>
        /// Creates and shows one instruction per selected item; the menu is enabled whenever rows
        /// exist, so with no selection the loop does nothing.
        /// </summary>
        private void ToolStripMenuItemCreatePackingInstruction_Click(object sender, EventArgs e)
        {
            // The wait cursor stays on for the whole loop, since every CreateAndShow runs on the
            // UI thread.
            this.Cursor = Cursors.WaitCursor;

            foreach (var selectedPackingInspectorItem in GetSelectedPackingInspectorItemList())
            {
                // One shared generator for all items, so every temporary file it creates can be
                // removed when the form closes.
                packingInstructionGenerator.PackingInspectorItem = selectedPackingInspectorItem;
                // Set on every pass, just before CreateAndShow, so each document uses the current
                // mode.
                packingInstructionGenerator.TemplateManager.TransportMode = this.transportMode;
                packingInstructionGenerator.CreateAndShow();
            }

            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// Produces one marking per selected item, using the page settings confirmed in the dialog.
        /// </summary>
        private void ToolStripMenuItemCreatePackageMarkings_Click(object sender, EventArgs e)
        {
            // Nothing is generated unless page size and orientation are confirmed.
            if (ShowPackageMarkingSelectionToSetPageSizeAndOrientation() == DialogResult.OK)
            {
                this.Cursor = Cursors.WaitCursor;

                foreach (var selectedPackingInspectorItem in GetSelectedPackingInspectorItemList())
                {
                    // The item's shipment data for the current mode supplies the UN number and the
                    // proper shipping name for the marking.
                    ShipmentInfoDangerousGood shipmentInfoDangerousGood = selectedPackingInspectorItem.ArticleItem.TransportationProperty.GetShipmentInfoDangerousGood(TransportMode);

                    // A new generator per item; the field keeps only the last one, which
                    // FormClosing disposes.
                    packageMarkingGenerator = new PackageMarkingGenerator(new PackageMarkingItem()
                    {
                        UnNumber = shipmentInfoDangerousGood.UnNumber,
                        ProperShippingName = shipmentInfoDangerousGood.ProperShippingName
                    });

                    if (applyPackageMarkingPageSettings != null)
                    {
                        applyPackageMarkingPageSettings(packageMarkingGenerator);
                    }
                    // Runs only after the page settings have been applied to this generator.
                    packageMarkingGenerator.CreateAndShow();
                }

                this.Cursor = Cursors.Default;
            }
        }

        /// <summary>
        /// Saves the page settings as a delegate and returns the dialog result, so the caller
        /// decides whether to go on.
        /// </summary>
        private DialogResult ShowPackageMarkingSelectionToSetPageSizeAndOrientation()
        {
            using (FormSetPackageMarking formSetPackageMarking = new FormSetPackageMarking())
            {
                // Shown modally, and the using block disposes the dialog after its values have
                // been read.
                DialogResult result = formSetPackageMarking.ShowDialog();

                if (result == DialogResult.OK)
                {
                    // Copied into locals because the lambda outlives this using block and the form
                    // is disposed at its end.
                    var pageSize = formSetPackageMarking.DinPageSize;
                    var pageOrientation = formSetPackageMarking.PageOrientation;

                    // Replaced on every OK; after a cancel the previously confirmed page settings
                    // stay in effect.
                    applyPackageMarkingPageSettings = generator =>
                    {
                        generator.TemplateManager.PackageMarkingPageSize = pageSize;
                        generator.TemplateManager.PackageMarkingPageOrientation = pageOrientation;
                    };
                }

                return result;
            }
        }

        /// <summary>
        /// DangerousGoods.GetType maps the mode to a regulation type, and the list dialog shows
        /// objects of that type, modally.
        /// </summary>
        private void ToolStripMenuItemViewDangerousGoodsTable_Click(object sender, EventArgs e)
        {
            Type regulationObjectType = DangerousGoods.GetType(transportMode);

            using (FormObjectList formObjectList = new FormObjectList(regulationObjectType))
            {
                formObjectList.ShowDialog();
            }
        }

        /// <summary>
        /// Runs on every close path, including Cancel; an IOException from file removal is written
        /// to the event log under APPLICATION_NAME, and the generator is disposed afterwards.
        /// </summary>
        private void FormPackingInspector_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Löschung von temporären Dateien.
            try
            {
                if (packingInstructionGenerator != null)
                {
                    packingInstructionGenerator.RemoveTemporaryFiles();
                }
            }
            catch (IOException ex)
            {
                // Ausgabe in Ereignisprotokoll
                // In der Anwendungsart muss folgender Text als Anwendungsnamen verwendet werden: "PackingInspector"
                EventLog.WriteEntry(APPLICATION_NAME, ex.Message);
            }

            // Dispose des PackageMarkingGenerator Objekts
            if (packageMarkingGenerator != null)
            {
                packageMarkingGenerator.Dispose();
            }
        }
        #endregion


        #region Akzessoren und Mutatoren
        /// <summary>
        /// The components container owns the context menu and the binding source; the base call
        /// disposes the child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout and event wiring. The grid is read-only, users cannot add or delete
        /// rows, and AutoGenerateColumns is off, so only the seven declared columns appear, each
        /// bound by DataPropertyName to a PackingInspectorItem property.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormPackingInspector));
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.TableLayoutPanelFooter = new System.Windows.Forms.TableLayoutPanel();
            this.ButtonOk = new System.Windows.Forms.Button();
            this.ButtonCancel = new System.Windows.Forms.Button();
            this.tableLayoutPanelHeader = new System.Windows.Forms.TableLayoutPanel();
            this.ButtonAddPackingInspectorItem = new System.Windows.Forms.Button();
            this.ButtonEditPackingInspectorItem = new System.Windows.Forms.Button();
            this.ButtonRemovePackingInspectorItem = new System.Windows.Forms.Button();
            this.panelFields = new System.Windows.Forms.Panel();
            this.DataGridViewPackingInspector = new System.Windows.Forms.DataGridView();
            this.DangerousGoodIdentificationExpression = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.NumberAndTypeOfPackagingsWithQuantityOfDangerousGoods = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.ExceptedQuantityIsApplicable = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.LimitedQuantityIsApplicable = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.FullDangerousGoodIsApplicable = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.PassengerAircraftIsApplicable = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.CargoAircraftOnlyIsApplicable = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.ContextMenuStripDataGridView = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.ToolStripMenuItemCalculateCountOfPackages = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemCheckPackTogether = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemCreatePackingInstruction = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemCreatePackageMarking = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemCreateShippingPaper = new System.Windows.Forms.ToolStripMenuItem();
            this.labelDataGridViewTitle = new System.Windows.Forms.Label();
            this.PackingInspectorItemBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.MenuStripMain = new System.Windows.Forms.MenuStrip();
            this.dateiToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.MainToolStripMenuItemNewFile = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemCreate = new System.Windows.Forms.ToolStripMenuItem();
            this.MainToolStripMenuItemCreatePackingInstruction = new System.Windows.Forms.ToolStripMenuItem();
            this.MainToolStripMenuItemCreatePackageMarkings = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemView = new System.Windows.Forms.ToolStripMenuItem();
            this.MainToolStripMenuItemViewDangerousGoodsTable = new System.Windows.Forms.ToolStripMenuItem();
            this.tableLayoutPanelMain.SuspendLayout();
            this.TableLayoutPanelFooter.SuspendLayout();
            this.tableLayoutPanelHeader.SuspendLayout();
            this.panelFields.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.DataGridViewPackingInspector)).BeginInit();
            this.ContextMenuStripDataGridView.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.PackingInspectorItemBindingSource)).BeginInit();
            this.MenuStripMain.SuspendLayout();
            this.SuspendLayout();
            // 
            // tableLayoutPanelMain
            // 
            resources.ApplyResources(this.tableLayoutPanelMain, "tableLayoutPanelMain");
            this.tableLayoutPanelMain.Controls.Add(this.TableLayoutPanelFooter, 0, 4);
            this.tableLayoutPanelMain.Controls.Add(this.tableLayoutPanelHeader, 0, 0);
            this.tableLayoutPanelMain.Controls.Add(this.panelFields, 0, 2);
            this.tableLayoutPanelMain.Controls.Add(this.labelDataGridViewTitle, 0, 1);
            this.tableLayoutPanelMain.Name = "tableLayoutPanelMain";
            // 
            // TableLayoutPanelFooter
            // 
            resources.ApplyResources(this.TableLayoutPanelFooter, "TableLayoutPanelFooter");
            this.TableLayoutPanelFooter.Controls.Add(this.ButtonOk, 2, 0);
            this.TableLayoutPanelFooter.Controls.Add(this.ButtonCancel, 0, 0);
            this.TableLayoutPanelFooter.Name = "TableLayoutPanelFooter";
            // 
            // ButtonOk
            // 
            this.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            resources.ApplyResources(this.ButtonOk, "ButtonOk");
            this.ButtonOk.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Tick_18x18;
            this.ButtonOk.Name = "ButtonOk";
            this.ButtonOk.UseVisualStyleBackColor = true;
            // 
            // ButtonCancel
            // 
            this.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.ButtonCancel, "ButtonCancel");
            this.ButtonCancel.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.X_Mark_18x18;
            this.ButtonCancel.Name = "ButtonCancel";
            this.ButtonCancel.UseVisualStyleBackColor = true;
            this.ButtonCancel.Click += new System.EventHandler(this.ButtonCancel_Click);
            // 
            // tableLayoutPanelHeader
            // 
            resources.ApplyResources(this.tableLayoutPanelHeader, "tableLayoutPanelHeader");
            this.tableLayoutPanelHeader.Controls.Add(this.ButtonAddPackingInspectorItem, 1, 0);
            this.tableLayoutPanelHeader.Controls.Add(this.ButtonEditPackingInspectorItem, 2, 0);
            this.tableLayoutPanelHeader.Controls.Add(this.ButtonRemovePackingInspectorItem, 3, 0);
            this.tableLayoutPanelHeader.Name = "tableLayoutPanelHeader";
            // 
            // ButtonAddPackingInspectorItem
            // 
            resources.ApplyResources(this.ButtonAddPackingInspectorItem, "ButtonAddPackingInspectorItem");
            this.ButtonAddPackingInspectorItem.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Plus_18x18;
            this.ButtonAddPackingInspectorItem.Name = "ButtonAddPackingInspectorItem";
            this.ButtonAddPackingInspectorItem.UseVisualStyleBackColor = true;
            this.ButtonAddPackingInspectorItem.Click += new System.EventHandler(this.ButtonAddArticleItem_Click);
            // 
            // ButtonEditPackingInspectorItem
            // 
            resources.ApplyResources(this.ButtonEditPackingInspectorItem, "ButtonEditPackingInspectorItem");
            this.ButtonEditPackingInspectorItem.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
            this.ButtonEditPackingInspectorItem.Name = "ButtonEditPackingInspectorItem";
            this.ButtonEditPackingInspectorItem.UseVisualStyleBackColor = true;
            this.ButtonEditPackingInspectorItem.Click += new System.EventHandler(this.ButtonEditArticleItem_Click);
            // 
            // ButtonRemovePackingInspectorItem
            // 
            resources.ApplyResources(this.ButtonRemovePackingInspectorItem, "ButtonRemovePackingInspectorItem");
            this.ButtonRemovePackingInspectorItem.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Minus_18x18;
            this.ButtonRemovePackingInspectorItem.Name = "ButtonRemovePackingInspectorItem";
            this.ButtonRemovePackingInspectorItem.UseVisualStyleBackColor = true;
            this.ButtonRemovePackingInspectorItem.Click += new System.EventHandler(this.ButtonRemoveArticleItem_Click);
            // 
            // panelFields
            // 
            this.panelFields.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panelFields.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelFields.Controls.Add(this.DataGridViewPackingInspector);
            resources.ApplyResources(this.panelFields, "panelFields");
            this.panelFields.Name = "panelFields";
            // 
            // DataGridViewPackingInspector
            // 
            this.DataGridViewPackingInspector.AllowUserToAddRows = false;
            this.DataGridViewPackingInspector.AllowUserToDeleteRows = false;
            this.DataGridViewPackingInspector.AutoGenerateColumns = false;
            this.DataGridViewPackingInspector.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.DataGridViewPackingInspector.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.DangerousGoodIdentificationExpression,
            this.NumberAndTypeOfPackagingsWithQuantityOfDangerousGoods,
            this.ExceptedQuantityIsApplicable,
            this.LimitedQuantityIsApplicable,
            this.FullDangerousGoodIsApplicable,
            this.PassengerAircraftIsApplicable,
            this.CargoAircraftOnlyIsApplicable});
            this.DataGridViewPackingInspector.ContextMenuStrip = this.ContextMenuStripDataGridView;
            this.DataGridViewPackingInspector.DataSource = this.PackingInspectorItemBindingSource;
            resources.ApplyResources(this.DataGridViewPackingInspector, "DataGridViewPackingInspector");
            this.DataGridViewPackingInspector.Name = "DataGridViewPackingInspector";
            this.DataGridViewPackingInspector.ReadOnly = true;
            this.DataGridViewPackingInspector.RowHeadersVisible = false;
            dataGridViewCellStyle2.Padding = new System.Windows.Forms.Padding(3);
            this.DataGridViewPackingInspector.RowsDefaultCellStyle = dataGridViewCellStyle2;
            this.DataGridViewPackingInspector.RowTemplate.Height = 32;
            this.DataGridViewPackingInspector.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.DataGridViewPackingInspector.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.DataGridViewPackingInspector.DataSourceChanged += new System.EventHandler(this.DataGridViewPackingInspector_DataSourceChanged);
            this.DataGridViewPackingInspector.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.DataGridViewPackingInspector_CellDoubleClick);
            this.DataGridViewPackingInspector.RowsAdded += new System.Windows.Forms.DataGridViewRowsAddedEventHandler(this.DataGridViewPackingInspector_RowsAddedOrRemoved);
            this.DataGridViewPackingInspector.RowsRemoved += new System.Windows.Forms.DataGridViewRowsRemovedEventHandler(this.DataGridViewPackingInspector_RowsRemoved);
            // 
            // DangerousGoodIdentificationExpression
            // 
            this.DangerousGoodIdentificationExpression.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.DangerousGoodIdentificationExpression.DataPropertyName = "DangerousGoodIdentificationExpression";
            resources.ApplyResources(this.DangerousGoodIdentificationExpression, "DangerousGoodIdentificationExpression");
            this.DangerousGoodIdentificationExpression.Name = "DangerousGoodIdentificationExpression";
            this.DangerousGoodIdentificationExpression.ReadOnly = true;
            // 
            // NumberAndTypeOfPackagingsWithQuantityOfDangerousGoods
            // 
            this.NumberAndTypeOfPackagingsWithQuantityOfDangerousGoods.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.NumberAndTypeOfPackagingsWithQuantityOfDangerousGoods.DataPropertyName = "NumberAndTypeOfPackagingsWithQuantityOfDangerousGoods";
            resources.ApplyResources(this.NumberAndTypeOfPackagingsWithQuantityOfDangerousGoods, "NumberAndTypeOfPackagingsWithQuantityOfDangerousGoods");
            this.NumberAndTypeOfPackagingsWithQuantityOfDangerousGoods.Name = "NumberAndTypeOfPackagingsWithQuantityOfDangerousGoods";
            this.NumberAndTypeOfPackagingsWithQuantityOfDangerousGoods.ReadOnly = true;
            // 
            // ExceptedQuantityIsApplicable
            // 
            this.ExceptedQuantityIsApplicable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
            this.ExceptedQuantityIsApplicable.DataPropertyName = "ExceptedQuantityIsApplicable";
            resources.ApplyResources(this.ExceptedQuantityIsApplicable, "ExceptedQuantityIsApplicable");
            this.ExceptedQuantityIsApplicable.Name = "ExceptedQuantityIsApplicable";
            this.ExceptedQuantityIsApplicable.ReadOnly = true;
            // 
            // LimitedQuantityIsApplicable
            // 
            this.LimitedQuantityIsApplicable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
            this.LimitedQuantityIsApplicable.DataPropertyName = "LimitedQuantityIsApplicable";
            resources.ApplyResources(this.LimitedQuantityIsApplicable, "LimitedQuantityIsApplicable");
            this.LimitedQuantityIsApplicable.Name = "LimitedQuantityIsApplicable";
            this.LimitedQuantityIsApplicable.ReadOnly = true;
            // 
            // FullDangerousGoodIsApplicable
            // 
            this.FullDangerousGoodIsApplicable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
            this.FullDangerousGoodIsApplicable.DataPropertyName = "FullDangerousGoodIsApplicable";
            resources.ApplyResources(this.FullDangerousGoodIsApplicable, "FullDangerousGoodIsApplicable");
            this.FullDangerousGoodIsApplicable.Name = "FullDangerousGoodIsApplicable";
            this.FullDangerousGoodIsApplicable.ReadOnly = true;
            // 
            // PassengerAircraftIsApplicable
            // 
            this.PassengerAircraftIsApplicable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
            this.PassengerAircraftIsApplicable.DataPropertyName = "PassengerAircraftIsApplicable";
            resources.ApplyResources(this.PassengerAircraftIsApplicable, "PassengerAircraftIsApplicable");
            this.PassengerAircraftIsApplicable.Name = "PassengerAircraftIsApplicable";
            this.PassengerAircraftIsApplicable.ReadOnly = true;
            // 
            // CargoAircraftOnlyIsApplicable
            // 
            this.CargoAircraftOnlyIsApplicable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
            this.CargoAircraftOnlyIsApplicable.DataPropertyName = "CargoAircraftOnlyIsApplicable";
            resources.ApplyResources(this.CargoAircraftOnlyIsApplicable, "CargoAircraftOnlyIsApplicable");
            this.CargoAircraftOnlyIsApplicable.Name = "CargoAircraftOnlyIsApplicable";
            this.CargoAircraftOnlyIsApplicable.ReadOnly = true;
            // 
            // ContextMenuStripDataGridView
            // 
            this.ContextMenuStripDataGridView.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ToolStripMenuItemCalculateCountOfPackages,
            this.ToolStripMenuItemCheckPackTogether,
            this.ToolStripMenuItemCreatePackingInstruction,
            this.ToolStripMenuItemCreatePackageMarking,
            this.ToolStripMenuItemCreateShippingPaper});
            this.ContextMenuStripDataGridView.Name = "contextMenuStripDataGridView";
            resources.ApplyResources(this.ContextMenuStripDataGridView, "ContextMenuStripDataGridView");
            this.ContextMenuStripDataGridView.Opening += new System.ComponentModel.CancelEventHandler(this.contextMenuStripDataGridView_Opening);
            // 
            // ToolStripMenuItemCalculateCountOfPackages
            // 
            this.ToolStripMenuItemCalculateCountOfPackages.Name = "ToolStripMenuItemCalculateCountOfPackages";
            resources.ApplyResources(this.ToolStripMenuItemCalculateCountOfPackages, "ToolStripMenuItemCalculateCountOfPackages");
            // 
            // ToolStripMenuItemCheckPackTogether
            // 
            this.ToolStripMenuItemCheckPackTogether.Name = "ToolStripMenuItemCheckPackTogether";
            resources.ApplyResources(this.ToolStripMenuItemCheckPackTogether, "ToolStripMenuItemCheckPackTogether");
            this.ToolStripMenuItemCheckPackTogether.Click += new System.EventHandler(this.ToolStripMenuItemCheckPackTogether_Click);
            // 
            // ToolStripMenuItemCreatePackingInstruction
            // 
            this.ToolStripMenuItemCreatePackingInstruction.Name = "ToolStripMenuItemCreatePackingInstruction";
            resources.ApplyResources(this.ToolStripMenuItemCreatePackingInstruction, "ToolStripMenuItemCreatePackingInstruction");
            this.ToolStripMenuItemCreatePackingInstruction.Click += new System.EventHandler(this.ToolStripMenuItemCreatePackingInstruction_Click);
            // 
            // ToolStripMenuItemCreatePackageMarking
            // 
            this.ToolStripMenuItemCreatePackageMarking.Name = "ToolStripMenuItemCreatePackageMarking";
            resources.ApplyResources(this.ToolStripMenuItemCreatePackageMarking, "ToolStripMenuItemCreatePackageMarking");
            this.ToolStripMenuItemCreatePackageMarking.Click += new System.EventHandler(this.ToolStripMenuItemCreatePackageMarkings_Click);
            // 
            // ToolStripMenuItemCreateShippingPaper
            // 
            this.ToolStripMenuItemCreateShippingPaper.Name = "ToolStripMenuItemCreateShippingPaper";
            resources.ApplyResources(this.ToolStripMenuItemCreateShippingPaper, "ToolStripMenuItemCreateShippingPaper");
            // 
            // labelDataGridViewTitle
            // 
            resources.ApplyResources(this.labelDataGridViewTitle, "labelDataGridViewTitle");
            this.labelDataGridViewTitle.Name = "labelDataGridViewTitle";
            // 
            // PackingInspectorItemBindingSource
            // 
            this.PackingInspectorItemBindingSource.DataSource = typeof(TELTATRA.PELSALIA.Base.Models.PackingInspectorItem);
            // 
            // MenuStripMain
            // 
            this.MenuStripMain.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.dateiToolStripMenuItem,
            this.ToolStripMenuItemCreate,
            this.ToolStripMenuItemView});
            resources.ApplyResources(this.MenuStripMain, "MenuStripMain");
            this.MenuStripMain.Name = "MenuStripMain";
            // 
            // dateiToolStripMenuItem
            // 
            this.dateiToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.MainToolStripMenuItemNewFile});
            this.dateiToolStripMenuItem.Name = "dateiToolStripMenuItem";
            resources.ApplyResources(this.dateiToolStripMenuItem, "dateiToolStripMenuItem");
            // 
            // MainToolStripMenuItemNewFile
            // 
            this.MainToolStripMenuItemNewFile.Name = "MainToolStripMenuItemNewFile";
            resources.ApplyResources(this.MainToolStripMenuItemNewFile, "MainToolStripMenuItemNewFile");
            this.MainToolStripMenuItemNewFile.Click += new System.EventHandler(this.ToolStripMenuItemNewFile_Click);
            // 
            // ToolStripMenuItemCreate
            // 
            this.ToolStripMenuItemCreate.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.MainToolStripMenuItemCreatePackingInstruction,
            this.MainToolStripMenuItemCreatePackageMarkings});
            this.ToolStripMenuItemCreate.Name = "ToolStripMenuItemCreate";
            resources.ApplyResources(this.ToolStripMenuItemCreate, "ToolStripMenuItemCreate");
            // 
            // MainToolStripMenuItemCreatePackingInstruction
            // 
            this.MainToolStripMenuItemCreatePackingInstruction.Name = "MainToolStripMenuItemCreatePackingInstruction";
            resources.ApplyResources(this.MainToolStripMenuItemCreatePackingInstruction, "MainToolStripMenuItemCreatePackingInstruction");
            this.MainToolStripMenuItemCreatePackingInstruction.Click += new System.EventHandler(this.ToolStripMenuItemCreatePackingInstruction_Click);
            // 
            // MainToolStripMenuItemCreatePackageMarkings
            // 
            this.MainToolStripMenuItemCreatePackageMarkings.Name = "MainToolStripMenuItemCreatePackageMarkings";
            resources.ApplyResources(this.MainToolStripMenuItemCreatePackageMarkings, "MainToolStripMenuItemCreatePackageMarkings");
            this.MainToolStripMenuItemCreatePackageMarkings.Click += new System.EventHandler(this.ToolStripMenuItemCreatePackageMarkings_Click);
            // 
            // ToolStripMenuItemView
            // 
            this.ToolStripMenuItemView.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.MainToolStripMenuItemViewDangerousGoodsTable});
            this.ToolStripMenuItemView.Name = "ToolStripMenuItemView";
            resources.ApplyResources(this.ToolStripMenuItemView, "ToolStripMenuItemView");
            // 
            // MainToolStripMenuItemViewDangerousGoodsTable
            // 
            this.MainToolStripMenuItemViewDangerousGoodsTable.Name = "MainToolStripMenuItemViewDangerousGoodsTable";
            resources.ApplyResources(this.MainToolStripMenuItemViewDangerousGoodsTable, "MainToolStripMenuItemViewDangerousGoodsTable");
            this.MainToolStripMenuItemViewDangerousGoodsTable.Click += new System.EventHandler(this.ToolStripMenuItemViewDangerousGoodsTable_Click);
            // 
            // FormPackingInspector
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.ButtonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Controls.Add(this.MenuStripMain);
            this.DoubleBuffered = true;
            this.MainMenuStrip = this.MenuStripMain;
            this.Name = "FormPackingInspector";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormPackingInspector_FormClosing);
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.tableLayoutPanelMain.PerformLayout();
            this.TableLayoutPanelFooter.ResumeLayout(false);
            this.tableLayoutPanelHeader.ResumeLayout(false);
            this.panelFields.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.DataGridViewPackingInspector)).EndInit();
            this.ContextMenuStripDataGridView.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.PackingInspectorItemBindingSource)).EndInit();
            this.MenuStripMain.ResumeLayout(false);
            this.MenuStripMain.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        /// <summary>
        /// Created first in InitializeComponent and released in Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.Panel panelFields;
        /// <summary>
        /// Its row index doubles as the index into PackingInspectorItems.
        /// </summary>
        private System.Windows.Forms.DataGridView DataGridViewPackingInspector;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelHeader;
        private System.Windows.Forms.Button ButtonAddPackingInspectorItem;
        private System.Windows.Forms.Button ButtonEditPackingInspectorItem;
        private System.Windows.Forms.Button ButtonRemovePackingInspectorItem;
        private System.Windows.Forms.TableLayoutPanel TableLayoutPanelFooter;
        /// <summary>
        /// Has no Click handler; the only effect set on it is DialogResult OK.
        /// </summary>
        private System.Windows.Forms.Button ButtonOk;
        private System.Windows.Forms.Button ButtonCancel;
        /// <summary>
        /// Its Opening handler sets which entries are enabled each time it appears.
        /// </summary>
        private System.Windows.Forms.ContextMenuStrip ContextMenuStripDataGridView;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemCheckPackTogether;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemCreatePackingInstruction;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemCreateShippingPaper;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemCalculateCountOfPackages;
        private System.Windows.Forms.Label labelDataGridViewTitle;
        private System.Windows.Forms.BindingSource PackingInspectorItemBindingSource;
        private System.Windows.Forms.MenuStrip MenuStripMain;
        /// <summary>
        /// Holds only the New file entry.
        /// </summary>
        private System.Windows.Forms.ToolStripMenuItem dateiToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem MainToolStripMenuItemNewFile;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemCreate;
        private System.Windows.Forms.ToolStripMenuItem MainToolStripMenuItemCreatePackingInstruction;
        private System.Windows.Forms.DataGridViewTextBoxColumn DangerousGoodIdentificationExpression;
        private System.Windows.Forms.DataGridViewTextBoxColumn NumberAndTypeOfPackagingsWithQuantityOfDangerousGoods;
        private System.Windows.Forms.DataGridViewCheckBoxColumn ExceptedQuantityIsApplicable;
        private System.Windows.Forms.DataGridViewCheckBoxColumn LimitedQuantityIsApplicable;
        private System.Windows.Forms.DataGridViewCheckBoxColumn FullDangerousGoodIsApplicable;
        private System.Windows.Forms.DataGridViewCheckBoxColumn PassengerAircraftIsApplicable;
        private System.Windows.Forms.DataGridViewCheckBoxColumn CargoAircraftOnlyIsApplicable;
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemView;
        private System.Windows.Forms.ToolStripMenuItem MainToolStripMenuItemViewDangerousGoodsTable;
        /// <summary>
        /// Shares its click handler with the main menu's package markings entry.
        /// </summary>
        private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemCreatePackageMarking;
        private System.Windows.Forms.ToolStripMenuItem MainToolStripMenuItemCreatePackageMarkings;
        #endregion
    }
}
