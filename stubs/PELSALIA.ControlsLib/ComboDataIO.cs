// Stand-in for PELSALIA.ControlsLib (the maker's control library, not served): a labelled combo box.
namespace PELSALIA.ControlsLib
{
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// A labelled combo box; ListOfElements holds its entries.
    /// </summary>
    public class ComboDataIO : DataIO
    {
        public ComboDataIO() : base(new ComboBox())
        {
            SetBackColor();
        }

        private ComboBox ComboBox
        {
            get { return (ComboBox)ValueControl; }
        }

        public ComboBox.ObjectCollection ListOfElements
        {
            get { return ComboBox.Items; }
        }

        public ComboBoxStyle DropDownStyle
        {
            get { return ComboBox.DropDownStyle; }
            set { ComboBox.DropDownStyle = value; }
        }

        public int SelectedIndex
        {
            get { return ComboBox.SelectedIndex; }
            set { ComboBox.SelectedIndex = value; }
        }

        /// <summary>
        /// The shown text. Setting it selects the entry of that text; in a DropDownList a text
        /// that is no entry clears the selection.
        /// </summary>
        public string ValueText
        {
            get { return ComboBox.Text; }
            set
            {
                int index = ComboBox.FindStringExact(value ?? "");
                if ((index >= 0) || (ComboBox.DropDownStyle == ComboBoxStyle.DropDownList))
                    ComboBox.SelectedIndex = index;
                else
                    ComboBox.Text = value ?? "";
            }
        }

        protected override Color NormalColor
        {
            get { return SystemColors.Window; }
        }
    }
}
