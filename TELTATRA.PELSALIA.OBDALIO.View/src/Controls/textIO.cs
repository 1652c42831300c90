namespace TELTATRA.PELSALIA.OBDALIO.View.Controls
{
    using System;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.Globalization;
    using System.Windows.Forms;

    /// <summary>
    /// Text input with validation. Value is the text, Number the same text read as a decimal.
    /// A mandatory field has a light yellow background; an invalid input (InvalidInput, a number
    /// outside MinValue..MaxValue, a text that is no number in a numeric field, or a mandatory
    /// field left empty on validation) is shown in salmon and fails ValidateChildren.
    /// HelpText is shown as the tool tip.
    /// </summary>
    public class textIO : UserControl
    {
        private static readonly Color MandatoryColor = Color.FromArgb(255, 255, 192);
        private static readonly Color InvalidColor = Color.DarkSalmon;

        private readonly TextBox textBoxValue;
        private readonly ToolTip toolTip;
        private string helpText = "";
        private bool invalidInput;
        private bool isMandatoryField;
        private bool missingInput;
        private decimal minValue = decimal.MinValue;
        private decimal maxValue = decimal.MaxValue;

        public event EventHandler ValueChanged;
        public event EventHandler NumberChanged;

        public textIO()
        {
            textBoxValue = new TextBox { Dock = DockStyle.Fill };
            textBoxValue.TextChanged += TextBoxValue_TextChanged;
            textBoxValue.Validating += TextBoxValue_Validating;
            toolTip = new ToolTip();
            Controls.Add(textBoxValue);
            Size = new Size(150, textBoxValue.PreferredHeight);
            SetBackColor();
        }

        /// <summary>
        /// The text. Setting it raises ValueChanged (and NumberChanged when it reads as a number),
        /// so bound data sources are updated.
        /// </summary>
        public string Value
        {
            get { return textBoxValue.Text; }
            set { textBoxValue.Text = value ?? ""; }
        }

        public override string Text
        {
            get { return Value; }
            set { Value = value; }
        }

        /// <summary>
        /// The text read as a decimal, in the current culture or invariant; an empty text or no
        /// number reads as 0. Setting a number that the text already holds leaves the text as typed.
        /// </summary>
        public decimal Number
        {
            get
            {
                decimal number;
                return TryParse(Value, out number) ? number : decimal.Zero;
            }
            set
            {
                decimal number;
                if (TryParse(Value, out number) && (number == value))
                    return;
                Value = value.ToString("0.############################", CultureInfo.CurrentCulture);
            }
        }

        public decimal MinValue
        {
            get { return minValue; }
            set { if (minValue == value) return; minValue = value; CheckInput(); }
        }

        public decimal MaxValue
        {
            get { return maxValue; }
            set { if (maxValue == value) return; maxValue = value; CheckInput(); }
        }

        public bool IsMandatoryField
        {
            get { return isMandatoryField; }
            set { isMandatoryField = value; missingInput = false; SetBackColor(); }
        }

        /// <summary>
        /// True while the input is invalid. The control sets it on each change of the text; the
        /// owner or a binding may set it as well, until the text changes again.
        /// </summary>
        public bool InvalidInput
        {
            get { return invalidInput; }
            set { invalidInput = value; SetBackColor(); }
        }

        public string HelpText
        {
            get { return helpText; }
            set
            {
                helpText = value ?? "";
                toolTip.SetToolTip(textBoxValue, helpText);
                toolTip.SetToolTip(this, helpText);
            }
        }

        public CharacterCasing CharacterCasing
        {
            get { return textBoxValue.CharacterCasing; }
            set { textBoxValue.CharacterCasing = value; }
        }

        public int MaxLength
        {
            get { return textBoxValue.MaxLength; }
            set { textBoxValue.MaxLength = value; }
        }

        public bool Multiline
        {
            get { return textBoxValue.Multiline; }
            set { textBoxValue.Multiline = value; textBoxValue.ScrollBars = value ? ScrollBars.Vertical : ScrollBars.None; }
        }

        public char PasswordChar
        {
            get { return textBoxValue.PasswordChar; }
            set { textBoxValue.PasswordChar = value; }
        }

        public bool ReadOnly
        {
            get { return textBoxValue.ReadOnly; }
            set { textBoxValue.ReadOnly = value; SetBackColor(); }
        }

        public HorizontalAlignment TextAlign
        {
            get { return textBoxValue.TextAlign; }
            set { textBoxValue.TextAlign = value; }
        }

        /// <summary>
        /// A field is numeric when its range is narrowed or its Number is data bound.
        /// </summary>
        private bool IsNumeric
        {
            get { return (minValue != decimal.MinValue) || (maxValue != decimal.MaxValue) || (DataBindings["Number"] != null); }
        }

        private static bool TryParse(string text, out decimal number)
        {
            number = decimal.Zero;
            if (string.IsNullOrWhiteSpace(text))
                return true;
            return decimal.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, out number)
                || decimal.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, out number);
        }

        private void CheckInput()
        {
            decimal number;
            if (string.IsNullOrWhiteSpace(Value))
                InvalidInput = false;
            else if (TryParse(Value, out number))
                InvalidInput = (number < minValue) || (number > maxValue);
            else
                InvalidInput = IsNumeric;
        }

        private void SetBackColor()
        {
            if (invalidInput || missingInput)
                textBoxValue.BackColor = InvalidColor;
            else if (isMandatoryField)
                textBoxValue.BackColor = MandatoryColor;
            else
                textBoxValue.BackColor = textBoxValue.ReadOnly ? SystemColors.Control : SystemColors.Window;
        }

        private void TextBoxValue_TextChanged(object sender, EventArgs e)
        {
            missingInput = false;
            CheckInput();
            OnValueChanged(EventArgs.Empty);
            decimal number;
            if (TryParse(Value, out number))
                OnNumberChanged(EventArgs.Empty);
        }

        private void TextBoxValue_Validating(object sender, CancelEventArgs e)
        {
            if (!Enabled || IsClosingValidation() || IsDisabledFocusChangeValidation())
                return;
            missingInput = isMandatoryField && string.IsNullOrWhiteSpace(Value);
            SetBackColor();
            e.Cancel = invalidInput || missingInput;
        }

        /// <summary>
        /// Mono also validates on a focus change in a form whose AutoValidate is Disable, and keeps
        /// the focus in a field that fails; .NET does not validate then. That validation is let
        /// pass too.
        /// </summary>
        private bool IsDisabledFocusChangeValidation()
        {
            if (FindForm()?.AutoValidate != AutoValidate.Disable)
                return false;
            foreach (StackFrame frame in new StackTrace().GetFrames())
            {
                if (frame.GetMethod().Name == "set_ActiveControl")
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Mono validates every child when a form closes (Form.WmClose calls ValidateChildren) and
        /// keeps the form open if one fails; .NET does not validate on closing a dialog. That
        /// validation is let pass; a ValidateChildren called by a FormClosing handler is not.
        /// </summary>
        private static bool IsClosingValidation()
        {
            StackFrame[] frames = new StackTrace().GetFrames();
            for (int i = frames.Length - 1; i > 0; i--)
            {
                if ((frames[i].GetMethod().Name == "WmClose") && (frames[i - 1].GetMethod().Name == "ValidateChildren"))
                    return true;
            }
            return false;
        }

        protected virtual void OnValueChanged(EventArgs e)
        {
            ValueChanged?.Invoke(this, e);
        }

        protected virtual void OnNumberChanged(EventArgs e)
        {
            NumberChanged?.Invoke(this, e);
        }

        protected override void OnGotFocus(EventArgs e)
        {
            base.OnGotFocus(e);
            textBoxValue.Focus();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                toolTip.Dispose();
            base.Dispose(disposing);
        }
    }
}
