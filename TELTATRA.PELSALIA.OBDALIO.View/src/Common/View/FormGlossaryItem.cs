/*
 * Shows one glossary item read-only. The constructor stores the item, adds its term to the window
 * caption, and binds the item's Term and Definition to the two display controls.
 */
using TELTATRA.PELSALIA.Base.Regulations;
using System;
using System.Windows.Forms;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.View
{
    public partial class FormGlossaryItem : Form
    {
        #region Fields

        GlossaryItem glossaryItem;

        #endregion
        #region Constructors

        public FormGlossaryItem(GlossaryItem GlossaryItem)
        {
            InitializeComponent();

            // This must be assigned before SetDataBinding, which reads the item's Term, so a null
            // item fails at that point.
            glossaryItem = GlossaryItem;
            SetDataBinding();
        }

        #endregion

        private void SetDataBinding()
        {
            Text += String.Format(" - {0}", glossaryItem.Term);
            textIOTerm.DataBindings.Add("Value", glossaryItem, nameof(glossaryItem.Term));
            textBoxDefinition.DataBindings.Add("Text", glossaryItem, nameof(glossaryItem.Definition));
        }
    }
}
