/*
 * Edits the English, French and German variants of an ILanguageString3, then keeps or reverts them
 * when the form closes. The three text fields are bound two-way to the object, so typing writes
 * into it at once. The FormClosing handler calls Save when DialogResult is OK and Reload for any
 * other result.
 */
using System;
using System.Windows.Forms;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using TELTATRA.PELSALIA.OBDALIOControllerFactory;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.App;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    public partial class FormMultilingualText : Form
    {
        #region Fields

        private ILanguageString3 languageDependingString;

        #endregion

        #region Constructors & Destructors

        public FormMultilingualText(ILanguageString3 LanguageDependingString)
        {
            InitializeComponent();
            this.languageDependingString = LanguageDependingString;
            SetDataBinding();
        }
        #endregion

        #region Control Behaviour


        #region Methods

        private void SetDataBinding()
        {
            // OnPropertyChanged pushes each edit into the object immediately, before OK is
            // pressed; that is why a close without OK must call Reload.
            textIOEnglish.DataBindings.Add("Value", this.languageDependingString, "English", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOFrench.DataBindings.Add("Value", this.languageDependingString, "French", false, DataSourceUpdateMode.OnPropertyChanged);
            textIOGerman.DataBindings.Add("Value", this.languageDependingString, "German", false, DataSourceUpdateMode.OnPropertyChanged);
        }
               
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel; 
            Close();
        }

        private void buttonOk_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Runs for every way of closing: closing from the title bar leaves DialogResult at Cancel
        /// or None, which also ends in Reload.
        /// </summary>
        private void FormFormMultilingualText_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (this.DialogResult == DialogResult.OK)
            {
                this.languageDependingString.Save();
            }
            else
            {
                this.languageDependingString.Reload(); 
            }
        }

        #endregion

        #endregion
    }
}
