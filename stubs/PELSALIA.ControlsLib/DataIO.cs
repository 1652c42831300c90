// Stand-in for PELSALIA.ControlsLib (the maker's control library, not served): the common part of
// TextDataIO and ComboDataIO, a caption label beside a value control.
namespace PELSALIA.ControlsLib
{
    using System;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// A caption label (LabelText) and a value control in one row. LabelRatio is the label
    /// column's width in pixels (SizeType.Absolute) or percent (SizeType.Percent); with
    /// SizeType.AutoSize the label takes its text's width. A mandatory field has MandatoryColor;
    /// a value that fails validation (a mandatory field left empty, or an invalid input) has
    /// InvalidColor until it is changed.
    /// </summary>
    public abstract class DataIO : UserControl
    {
        private readonly TableLayoutPanel tableLayoutPanel;
        private readonly Label label;
        private float labelRatio = 30F;
        private SizeType labelRatioSizeType = SizeType.Percent;
        private bool mandatoryField;
        private Color mandatoryColor = Color.FromArgb(255, 255, 192);
        private Color invalidColor = Color.DarkSalmon;
        private bool failedValidation;

        protected DataIO(Control valueControl)
        {
            ValueControl = valueControl;
            label = new Label { AutoSize = true, Anchor = AnchorStyles.Left, TextAlign = ContentAlignment.MiddleLeft };
            valueControl.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            valueControl.TextChanged += ValueControl_TextChanged;
            valueControl.Validating += ValueControl_Validating;
            tableLayoutPanel = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = 2, RowCount = 1 };
            tableLayoutPanel.RowStyles.Add(new RowStyle(SizeType.Percent, 100F));
            tableLayoutPanel.Controls.Add(label, 0, 0);
            tableLayoutPanel.Controls.Add(valueControl, 1, 0);
            Controls.Add(tableLayoutPanel);
            Size = new Size(300, 27);
            SetColumnStyles();
        }

        protected Control ValueControl { get; }

        public string LabelText
        {
            get { return label.Text; }
            set { label.Text = value; }
        }

        public float LabelRatio
        {
            get { return labelRatio; }
            set { labelRatio = value; SetColumnStyles(); }
        }

        public SizeType LabelRatioSizeType
        {
            get { return labelRatioSizeType; }
            set { labelRatioSizeType = value; SetColumnStyles(); }
        }

        public bool MandatoryField
        {
            get { return mandatoryField; }
            set { mandatoryField = value; failedValidation = false; SetBackColor(); }
        }

        public Color MandatoryColor
        {
            get { return mandatoryColor; }
            set { mandatoryColor = value; SetBackColor(); }
        }

        public Color InvalidColor
        {
            get { return invalidColor; }
            set { invalidColor = value; SetBackColor(); }
        }

        /// <summary>The background of a field that is neither mandatory nor invalid.</summary>
        protected abstract Color NormalColor { get; }

        /// <summary>True while the value holds something that is not allowed.</summary>
        protected virtual bool HasInvalidInput
        {
            get { return false; }
        }

        protected void SetBackColor()
        {
            if (failedValidation || HasInvalidInput)
                ValueControl.BackColor = invalidColor;
            else if (mandatoryField)
                ValueControl.BackColor = mandatoryColor;
            else
                ValueControl.BackColor = NormalColor;
        }

        private void SetColumnStyles()
        {
            tableLayoutPanel.ColumnStyles.Clear();
            if (labelRatioSizeType == SizeType.Percent)
            {
                tableLayoutPanel.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, labelRatio));
                tableLayoutPanel.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, Math.Max(0F, 100F - labelRatio)));
            }
            else
            {
                tableLayoutPanel.ColumnStyles.Add(new ColumnStyle(labelRatioSizeType, labelRatio));
                tableLayoutPanel.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F));
            }
        }

        protected virtual void ValueControl_TextChanged(object sender, EventArgs e)
        {
            failedValidation = false;
            SetBackColor();
        }

        private void ValueControl_Validating(object sender, CancelEventArgs e)
        {
            if (!Enabled || IsClosingValidation() || IsDisabledFocusChangeValidation())
                return;
            failedValidation = HasInvalidInput || (mandatoryField && string.IsNullOrWhiteSpace(ValueControl.Text));
            SetBackColor();
            e.Cancel = failedValidation;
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

        protected override void OnGotFocus(EventArgs e)
        {
            base.OnGotFocus(e);
            ValueControl.Focus();
        }
    }
}
