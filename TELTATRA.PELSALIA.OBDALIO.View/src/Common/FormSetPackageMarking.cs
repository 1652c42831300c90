/*
 * Lets the user pick a page size and orientation for the package marking with four radio buttons,
 * and can keep that pick as the default. On load, the radio button whose TabIndex equals the
 * stored index is checked and bolded, and its handler writes the DinPageSize and PageOrientation
 * pair the caller reads afterwards. OK closes the dialog through its DialogResult and, with the
 * apply box checked, stores the checked button's TabIndex for the next load.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base.Templates;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
    public partial class FormSetPackageMarking : Form
    {
        public FormSetPackageMarking()
        {
            InitializeComponent();
        }
        #region properties
        /// <summary>
        /// A5 and landscape stay in place until a handler runs, for example when the stored index
        /// matches no radio button.
        /// </summary>
        private DinPageSize dinPageSize = DinPageSize.A5;
        /// <summary>
        /// Defines the DIN-size of the package marking
        /// default value = DinA5
        /// </summary>
        public DinPageSize DinPageSize 
        {
            get
            {
                return this.dinPageSize;
            }
            protected set
            {
                if (value != this.dinPageSize)
                {
                    this.dinPageSize = value;
                }
            }
        }

        private PageOrientation pageOrientation = PageOrientation.Landscape;
        /// <summary>
        /// Defines the orientation of the printed page
        /// </summary>
        public PageOrientation PageOrientation 
        {
            get
            {
                return this.pageOrientation;
            }
            protected set
            {
                if (value != this.pageOrientation)
                {
                    this.pageOrientation = value;
                }
            }
        }
        #endregion properties

        #region form
        private void FormSetPackageMarking_Load(object sender, EventArgs e)
        {
            SetSelectionIndex(Settings.Default.DefaultPackageMarkingSelection);
        }
        #endregion form

        #region OK - Cancel
        /// <summary>
        /// Also runs for the Enter key, as ButtonOk is the AcceptButton; Cancel has no handler and
        /// never touches the stored selection.
        /// </summary>
        private void ButtonOk_Click(object sender, EventArgs e)
        {
            if(ApplySelectionForNextTime())
            {
                Settings.Default.DefaultPackageMarkingSelection = this.GetSelectionIndex();
                Settings.Default.Save();
            }
        }
        private bool ApplySelectionForNextTime()
        {
            return CheckBoxApplyForNextTime.Checked;
        }
        #endregion OK - Cancel

        #region selection radiobuttons
        /// <summary>
        /// Returns the TabIndex of the first checked radio button in the table, or 0 when none is
        /// checked; this is the number SetSelectionIndex looks for on the next load.
        /// </summary>
        public int GetSelectionIndex()
        {
            int i = 0;

            foreach (Control control in this.TableLayoutPanelMain.Controls)
            {
                if (control is RadioButton)
                {
                    RadioButton radioButton = control as RadioButton;
                    if (radioButton.Checked)
                    {
                        i = radioButton.TabIndex;
                        break;
                    }
                }
            }
            return i;
        }
        /// <summary>
        /// Only RadioButton controls are compared, which skips the OK panel and the check box; the
        /// first TabIndex equal to Index wins, and an index with no match leaves every button
        /// unchecked.
        /// </summary>
        private void SetSelectionIndex(int Index)
        {
            foreach (Control control in this.TableLayoutPanelMain.Controls)
            {
                if (control is RadioButton)
                {
                    RadioButton radioButton = control as RadioButton;
                    if (radioButton.TabIndex == Index)
                    {
                        radioButton.Checked = true;
                        // set semi strong font 
                        radioButton.Font = new Font(radioButton.Font.FontFamily, radioButton.Font.Size, FontStyle.Bold);
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// This handler reacts to Click, not CheckedChanged, so checking A5 landscape from
        /// SetSelectionIndex does not run it; the fields' A5 and landscape defaults then give the
        /// same pair.
        /// </summary>
        private void RadioButtonDinA5Landscape_Click(object sender, EventArgs e)
        {
            this.DinPageSize = DinPageSize.A5;
            this.PageOrientation = PageOrientation.Landscape;
        }
        private void RadioButtonDinA5Portrait_CheckedChanged(object sender, EventArgs e)
        {
            this.DinPageSize = DinPageSize.A5;
            this.PageOrientation = PageOrientation.Portrait;
        }
        private void RadioButtonDinA4Landscape_CheckedChanged(object sender, EventArgs e)
        {
            this.DinPageSize = DinPageSize.A4;
            this.PageOrientation = PageOrientation.Landscape;
        }
        private void RadioButtonDinA4Portrait_CheckedChanged(object sender, EventArgs e)
        {
            this.DinPageSize = DinPageSize.A4;
            this.PageOrientation = PageOrientation.Portrait;
        }
        #endregion selection radiobuttons
    }
}
