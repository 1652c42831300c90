/*
 * Hosts a form that builds shipping papers from a shipper text, a consignee text, a shipping date
 * and a list of article items, all kept in a QuickShip model that is loaded from and saved to an
 * XML file. The path of that file lives in the application settings and is the shared state here:
 * LoadFile reads it into the model, SaveFile writes the model back to it, and the menu handlers
 * change it. After each LoadFile, SetDataBinding must run so the text boxes bind to the new model
 * and the grid is rebuilt from its items. Printing copies the grid's package counts into the
 * model, writes a PDF into a per-year folder, prints it silently and records the shipment.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using System.IO;

using TELTATRA.PELSALIA.Services.Config;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Models;
using TELTATRA.PELSALIA.Services.PDF;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.OBDALIO.View.Common.Edit;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Common;

namespace TELTATRA.PELSALIA.OBDALIO.View.Tools
{
    public partial class FormQuickShip : Form
    {
        /// <summary>
        /// When true, the two address-picker buttons are disabled in SetDataBinding.
        /// </summary>
        private bool IsStandAloneApplication; 
        /// <summary>
        /// Suffix for the next PDF name; starts at 1 and only grows for the life of the form,
        /// skipping names that already exist.
        /// </summary>
        private int shippingPaperFileIndex;

        #region initializing
        /// <summary>
        /// Replaced on every LoadFile, so any binding to the old instance must be dropped and
        /// rebuilt.
        /// </summary>
        private QuickShip model;

        /// <summary>
        /// Initializes a new instance of the <see cref="FormQuickShip"/> class.
        /// </summary>
        public FormQuickShip(bool IsStandAloneApplication = true)
        {
            InitializeComponent();

            this.IsStandAloneApplication = IsStandAloneApplication;
            this.shippingPaperFileIndex = 1;

            // set file path 
            if (Properties.Settings.Default.QuickShipFileName == "")
            {
                // An empty setting falls back to DataPath\QuickShip\QuickShip.xml and is saved at
                // once, so later reads always get a path.
                Properties.Settings.Default.QuickShipFileName = Configuration<AppConfiguration>.GetInstance().DataPath + @"\QuickShip\QuickShip.xml";
                Properties.Settings.Default.Save();
            }


            // The path is split at its last backslash: the part after it becomes the dialogs' file
            // name and the part before it their folder.
            SaveFileDialog.FileName = Properties.Settings.Default.QuickShipFileName.Remove(0, Properties.Settings.Default.QuickShipFileName.LastIndexOf(@"\") + 1);
            SaveFileDialog.InitialDirectory = Properties.Settings.Default.QuickShipFileName.Substring(0, Properties.Settings.Default.QuickShipFileName.LastIndexOf(@"\"));
            OpenFileDialog.FileName = Properties.Settings.Default.QuickShipFileName.Remove(0, Properties.Settings.Default.QuickShipFileName.LastIndexOf(@"\") + 1);
            OpenFileDialog.InitialDirectory = Properties.Settings.Default.QuickShipFileName.Substring(0, Properties.Settings.Default.QuickShipFileName.LastIndexOf(@"\"));


            LoadFile();
            SetDataBinding();

            // Size and location are restored only when both stored dimensions are non-zero, which
            // is the case once FormClosing has saved them.
            if(Properties.Settings.Default.QuickShipSize.Height != 0)
            {
                if (Properties.Settings.Default.QuickShipSize.Width != 0)
                {
                    Location = Properties.Settings.Default.QuickShipLocation;
                    Size = Properties.Settings.Default.QuickShipSize;
                }
            }
        }

        private void SetDataBinding()
        {
            // Adding a second binding for the same "Text" property throws, so existing bindings
            // are cleared before binding to the current model.
            if (this.textBoxShipperText.DataBindings.Count > 0)
            {
                this.textBoxShipperText.DataBindings.Clear();
            }
            // OnPropertyChanged pushes each keystroke into the model instead of waiting for
            // validation.
            this.textBoxShipperText.DataBindings.Add("Text", model, "ShipperText", false, DataSourceUpdateMode.OnPropertyChanged);

            if (this.textBoxConsigneeText.DataBindings.Count > 0)
            {
                this.textBoxConsigneeText.DataBindings.Clear();
            }
            this.textBoxConsigneeText.DataBindings.Add("Text", model, "ConsigneeText", false, DataSourceUpdateMode.OnPropertyChanged);

            this.buttonSelectShipperAdress.Enabled = !IsStandAloneApplication;
            this.buttonSelectConsigneeAdress.Enabled = !IsStandAloneApplication;

            SetArticleItemView();
        }

        /// <summary>
        /// Starts disabled and ORs in each row, so the button is enabled only if at least one count
        /// cell parses to a positive integer; for rows "", "0" and "3" only the third enables it.
        /// </summary>
        private void EnablePrintButton()
        {
            buttonPrint.Enabled = false;
            foreach (DataGridViewRow row in dataGridViewArticleItems.Rows)
            {
                if (!String.IsNullOrEmpty(row.Cells[1].Value?.ToString()))
                {
                    int count;
                    if (Int32.TryParse(row.Cells[1].Value.ToString(), out count))
                    {
                        buttonPrint.Enabled |= count > 0;
                    }
                }
            }
        }

        private void FormQuickShip_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Every close writes the model to the current file, whether or not anything changed.
            SaveFile();
            Properties.Settings.Default.QuickShipLocation = this.Location;
            Properties.Settings.Default.QuickShipSize = this.Size;
            Properties.Settings.Default.Save();
        }
        #region events for feel/look only designed buttons

        private void buttonShipperAdress_Click(object sender, EventArgs e)
        {
            //select adress
            FormObjectList FormAddress = new FormObjectList(typeof(Address), 0, "", "");
            FormAddress.ShowDialog();
            // A selected id above zero means an address was picked; the text is written to the
            // model, not to the text box.
            if (FormAddress.SelectedObjectId > 0)
            {
                model.ShipperText = Address.Get(FormAddress.SelectedObjectId).GetFullShippingAdress();
            }
            FormAddress.Dispose();
        }

        private void buttonConsigneeIsShipper_Click(object sender, EventArgs e)
        {
            // Setting the text box lets the OnPropertyChanged binding carry the value into the
            // model's ConsigneeText.
            textBoxConsigneeText.Text = textBoxShipperText.Text;
        }

        private void buttonSelectConsigneeAdress_Click(object sender, EventArgs e)
        {
            //select adress
            FormObjectList FormAddress = new FormObjectList(typeof(Address), 0, "", "");
            FormAddress.ShowDialog();
            if (FormAddress.SelectedObjectId > 0)
            {
                model.ConsigneeText = Address.Get(FormAddress.SelectedObjectId).GetFullShippingAdress();
            }
            FormAddress.Dispose();
        }
        #endregion events for feel/look only designed buttons
        #endregion initializing

        #region article item functionality
        private void buttonAddArticleItem_Click(object sender, EventArgs e)
        {
            // The new item is added to the model only if its dialog ends with OK; on cancel it is
            // dropped.
            QuickShipArticleItem _articleItem = new QuickShipArticleItem();
            FormQuickShipArticleItem formArticleItem = new FormQuickShipArticleItem(_articleItem);

            if (formArticleItem.ShowDialog() == DialogResult.OK)
            {
                model.QuickShipArticleItems.Add(_articleItem);
                this.SetArticleItemView(); //refresh grid
            }
            formArticleItem.Dispose();
        }

        private void buttonEditArticleItem_Click(object sender, EventArgs e)
        {
            this.EditArticleItem();
        }

        private void dataGridViewArticleItems_CellContentDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            this.EditArticleItem();
        }

        private void dataGridViewArticleItems_CellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            // Only column 1 holds the package count that decides whether printing is possible.
            if(e.ColumnIndex == 1)
            {
                EnablePrintButton();
            }
        }

        private void buttonRemoveArticleItem_Click(object sender, EventArgs e)
        {
            if (dataGridViewArticleItems.SelectedCells.Count > 0)
            {
                if (System.Windows.Forms.MessageBox.Show(Resources.Request_DeleteItem, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == System.Windows.Forms.DialogResult.Yes)
                {
                    // Grid rows are built in list order, so the same row index addresses the model
                    // item; the model is trimmed first while the grid still holds the selected
                    // cell.
                    model.QuickShipArticleItems.RemoveAt(dataGridViewArticleItems.SelectedCells[0].RowIndex);
                    dataGridViewArticleItems.Rows.RemoveAt(dataGridViewArticleItems.SelectedCells[0].RowIndex);
                }                
            }
            else
            {
                TELTATRA.PELSALIA.Base.App.Message.ShowNoObjectSelected();
            }
        }
        #endregion article item functionality

        #region Working Buttons and functionality with file(s)
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void buttonOk_Click(object sender, EventArgs e)
        {
            this.CreateAndPrintShippingPaper();
        }

        private void EditArticleItem()
        {
            if (dataGridViewArticleItems.SelectedCells.Count > 0)
            {
                // The model item at the selected row is handed to the dialog, and the grid is
                // rebuilt only when it returns OK.
                FormQuickShipArticleItem formArticleItem = new FormQuickShipArticleItem(model.QuickShipArticleItems[dataGridViewArticleItems.SelectedCells[0].RowIndex]);

                if (formArticleItem.ShowDialog() == DialogResult.OK)
                {
                    this.SetArticleItemView(); //refresh grid
                }
            }
            else
            {
                TELTATRA.PELSALIA.Base.App.Message.ShowNoObjectSelected();
            }
        }

        private void SetArticleItemView()
        {
            // Full rebuild from the model, so grid rows always match the list order other handlers
            // rely on.
            this.dataGridViewArticleItems.Rows.Clear();

            foreach (QuickShipArticleItem item in model.QuickShipArticleItems)
            {
                String CountString = "";
                // A default of zero or less shows a blank count, which later becomes a count of 0
                // when printing.
                if (item.DefaultCountOfPackages > 0)
                {
                    CountString = item.DefaultCountOfPackages.ToString();
                }
                this.dataGridViewArticleItems.Rows.Add(new Object[] { item.Description, CountString});
            }
            this.EnablePrintButton();
        }

        private void CreateAndPrintShippingPaper()
        {
            PrintDialog _pd = new PrintDialog();

            if (_pd.ShowDialog() == DialogResult.OK)
            {
                Cursor.Current = Cursors.WaitCursor;

                // Each grid count is copied to the item at the same index; TryParse yields 0 for
                // text that does not parse. The cell is then cleared, which raises
                // CellValueChanged and re-runs EnablePrintButton, so the next paper starts with
                // empty counts.
                for (int i = 0; i < dataGridViewArticleItems.RowCount; i++)
                {
                    int _TempVar;
                    int.TryParse(dataGridViewArticleItems.Rows[i].Cells[1].Value.ToString(), out _TempVar);
                    model.QuickShipArticleItems[i].CountOfPackages = _TempVar;
                    dataGridViewArticleItems.Rows[i].Cells[1].Value = "";
                }

                IShippingPaper _CurrentShippingPaper = model.CreateShippingPaper();


                // With the date marked unknown the paper gets an empty date, though the picker's
                // value is still used in the file name below.
                if (checkBoxIsShippingDateUnknown.Checked)
                {
                    _CurrentShippingPaper.ShippingDate = string.Empty;
                }
                else
                {
                    _CurrentShippingPaper.ShippingDate = dateTimePickerShippingDate.Value.ToShortDateString();
                }


                // Yields DataPath\QuickShip\<current year>, created on first use.
                string _AnnualSubPath = String.Format(@"{0}{1}\{2}", Configuration<AppConfiguration>.GetInstance().DataPath, @"\QuickShip", DateTime.Now.Year);
                if (!System.IO.Directory.Exists(_AnnualSubPath))
                {
                    System.IO.Directory.CreateDirectory(_AnnualSubPath);
                }

                // Name is the layout name with spaces as underscores, then the picker date with
                // dots and slashes as hyphens, then an index placeholder.
                string _OutputFile = _AnnualSubPath + @"\" + _CurrentShippingPaper.Layout.Name.CurrentCulture.Replace(" ", "_") + "_" + dateTimePickerShippingDate.Value.ToShortDateString().Replace(".", "-").Replace("/", "-")  + "_{0}.pdf";
                // Advances the index past existing files; with _1 and _2 present the paper is
                // written as _3 and the index is left at 4 by the post-increment.
                if (File.Exists(string.Format(_OutputFile, shippingPaperFileIndex)))
                {
                    while (File.Exists(string.Format(_OutputFile, shippingPaperFileIndex)))
                    {
                        shippingPaperFileIndex++;
                    }
                }

                PdfSilentPrint.Print(_CurrentShippingPaper.SaveAsPdf(string.Format(_OutputFile, shippingPaperFileIndex++), false), _pd.PrinterSettings.PrinterName);

                // The path is set before AddShipment so the shipment is recorded in the same year
                // folder as the PDF.
                AnnualReport.FilePath = _AnnualSubPath;
                AnnualReport.AddShipment(_CurrentShippingPaper);
                dateTimePickerShippingDate.Focus();

                Cursor.Current = Cursors.Default;                
            }
        }

        #region save files and functions
        /// <summary>
        /// Shared by New and SaveAs, told apart by the sender's Name suffix. New saves the current
        /// model to the old path and then loads the fresh empty file; SaveAs writes the current
        /// model into the new file, so the reload shows the same data.
        /// </summary>
        private void ToolStripMenuItemNewAndSaveAs_Click(object sender, EventArgs e)
        {
            if (SaveFileDialog.ShowDialog() == DialogResult.OK)
            {
                ToolStripMenuItem sender_Object = sender as ToolStripMenuItem;

                if ((sender as ToolStripMenuItem).Name.EndsWith("New")) //SaveFile in old path and Save it on the new one
                {
                    SaveFile();
                }

                Properties.Settings.Default.QuickShipFileName = SaveFileDialog.FileName;
                Properties.Settings.Default.Save();
                // File.Create truncates an existing file, and Close releases the handle so
                // SaveToXML and LoadFromXML can open it.
                System.IO.File.Create(SaveFileDialog.FileName).Close();

                if (sender_Object.Name.EndsWith("SaveAs")) //"save" on the new File
                {
                    SaveFile();
                }

                this.LoadFile();
                this.SetDataBinding();

            }
        }

        private void ToolStripMenuItemOpen_Click(object sender, EventArgs e)
        {
            if (OpenFileDialog.ShowDialog() == DialogResult.OK)
            {
                // Saving must happen before the setting changes, because SaveFile writes to
                // whatever path the setting holds.
                SaveFile();
                Properties.Settings.Default.QuickShipFileName = OpenFileDialog.FileName;
                Properties.Settings.Default.Save();

                this.LoadFile();
                this.SetDataBinding();
            }
        }

        private void ToolStripMenuItemSave_Click(object sender, EventArgs e)
        {
            this.SaveFile();
        }
        #endregion save files and functions
        #region selfwritten functions
        private void LoadFile()
        {
            this.model = QuickShip.LoadFromXML(Properties.Settings.Default.QuickShipFileName);
            // Newlines in the file become CRLF so multi-line text boxes show the line breaks.
            model.ShipperText = model.ShipperText.Replace("\n", "\r\n");
            model.ConsigneeText = model.ConsigneeText.Replace("\n", "\r\n");

            // to expand file path in title bar
            if (this.Text.Contains(".xml"))
            {
                this.Text = this.Text.Substring(0, this.Text.LastIndexOf(" "));
            }
            this.Text = this.Text + " (" + Properties.Settings.Default.QuickShipFileName.Remove(0, Properties.Settings.Default.QuickShipFileName.LastIndexOf(@"\") + 1) + ")";
        }

        private void SaveFile()
        {
            this.model.SaveToXML(Properties.Settings.Default.QuickShipFileName);
        }
        #endregion selfwritten functions

        #endregion Working Buttons and functionality with file(s)

        private void checkBoxIsShippingDateUnknown_CheckedChanged(object sender, EventArgs e)
        {
            // The picker is disabled while the date is marked unknown; printing then writes an
            // empty date.
            this.dateTimePickerShippingDate.Enabled = !this.checkBoxIsShippingDateUnknown.Checked;
        }
    }
}
