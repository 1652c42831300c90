// Stand-in for PELSALIA.ControlsLib (the maker's control library, not served): a labelled text box.
namespace PELSALIA.ControlsLib
{
    using System;
    using System.Drawing;
    using System.Globalization;
    using System.Windows.Forms;

    /// <summary>
    /// A labelled text box. InvalidChar cannot be typed, and a pasted text that holds it is
    /// invalid. ValueNumber is ValueText read as a number (0 when it is none).
    /// </summary>
    public class TextDataIO : DataIO
    {
        private Color defaultColor = SystemColors.Window;
        private char invalidChar;

        public event EventHandler ValueTextChanged;

        public TextDataIO() : base(new TextBox())
        {
            TextBox.KeyPress += TextBox_KeyPress;
            SetBackColor();
        }

        private TextBox TextBox
        {
            get { return (TextBox)ValueControl; }
        }

        public string ValueText
        {
            get { return TextBox.Text; }
            set { TextBox.Text = value ?? ""; }
        }

        public double ValueNumber
        {
            get
            {
                double number;
                if (double.TryParse(ValueText, NumberStyles.Float, CultureInfo.CurrentCulture, out number)
                    || double.TryParse(ValueText, NumberStyles.Float, CultureInfo.InvariantCulture, out number))
                    return number;
                return 0;
            }
            set { ValueText = value.ToString(CultureInfo.CurrentCulture); }
        }

        public char ValuePasswordChar
        {
            get { return TextBox.PasswordChar; }
            set { TextBox.PasswordChar = value; }
        }

        public bool ValueReadOnly
        {
            get { return TextBox.ReadOnly; }
            set { TextBox.ReadOnly = value; SetBackColor(); }
        }

        public Color DefaultColor
        {
            get { return defaultColor; }
            set { defaultColor = value; SetBackColor(); }
        }

        public char InvalidChar
        {
            get { return invalidChar; }
            set { invalidChar = value; SetBackColor(); }
        }

        protected override Color NormalColor
        {
            get { return TextBox.ReadOnly ? SystemColors.Control : defaultColor; }
        }

        protected override bool HasInvalidInput
        {
            get { return (invalidChar != '\0') && (ValueText.IndexOf(invalidChar) >= 0); }
        }

        private void TextBox_KeyPress(object sender, KeyPressEventArgs e)
        {
            if ((invalidChar != '\0') && (e.KeyChar == invalidChar))
                e.Handled = true;
        }

        protected override void ValueControl_TextChanged(object sender, EventArgs e)
        {
            base.ValueControl_TextChanged(sender, e);
            ValueTextChanged?.Invoke(this, EventArgs.Empty);
        }
    }
}
