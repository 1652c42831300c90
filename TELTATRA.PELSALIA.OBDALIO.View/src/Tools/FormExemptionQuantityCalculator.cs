/*
 * Provides a window for working out exemption quantities, with every input and output control
 * data-bound to a single ExemptionQuantityCalculator that holds the values and state. Edits to the
 * UN number, the amount, the selection or the high-risk box go straight into the model on each
 * property change, and the model's sum, limit, unit, tunnel code and state image flow back into
 * the bound labels. The form adds behaviour only in event handlers. Each time the sum label's text
 * changes, the label's colour and the state icon are chosen from the parsed sum and the model's
 * State. The constructor must build the controls, then the model, then the bindings.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Diagnostics;

using TELTATRA.PELSALIA.Base.Regulations;

namespace TELTATRA.PELSALIA.OBDALIO.View.Tools
{
    /// <summary>
    /// Form zum Berechnen der Freimengen.
    /// </summary>
    public partial class FormExemptionQuantityCalculator : System.Windows.Forms.Form
    {
        /// <summary>
        /// Upper bound for the parsed sum, inclusive: a sum of 1000 still counts as valid, while
        /// 1000.5 counts as exceeded.
        /// </summary>
        private static int EXCEMPTION_SUM_LIMIT = 1000;

        /// <summary>
        /// Used to reset the sum and limit labels when the state is neither invalid nor exceeded
        /// and no number can be parsed.
        /// </summary>
        private static System.Drawing.Color DEFAULT_COLOR = Color.White;
        private static System.Drawing.Color VALID_COLOR = Color.PaleGreen;
        private static System.Drawing.Color LIMIT_EXCEEDED_COLOR = Color.Yellow;
        private static System.Drawing.Color INVALID_COLOR = Color.Salmon;

        /// <summary>
        /// The one model behind every binding, so a property change here updates each bound
        /// control.
        /// </summary>
        private ExemptionQuantityCalculator modelExQtyCalc;

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public FormExemptionQuantityCalculator()
        {
            // Must come first, because the text assignment and the bindings below need the
            // controls to exist.
            InitializeComponent();

            modelExQtyCalc = new ExemptionQuantityCalculator();            
            // Sets the starting text to the unchecked wording, which
            // checkBoxIsHighRisk_CheckedChanged would otherwise set only after the first change.
            checkBoxIsHighRisk.Text = Properties.Resources.Text_NotNecessary; ;
            SetDataBindings();
        }

        /// <summary>
        /// Weist den Feldern mit den entsprechenden Properties des View-Models Datenquellen sowie Aktualisierungskriterien zu.
        /// </summary>
        private void SetDataBindings()
        {
            textBoxUnNumber.DataBindings.Add("Text", modelExQtyCalc, "UnNumber",
                false, DataSourceUpdateMode.OnPropertyChanged);

            // The whole item list comes from the model, so when the model replaces DistinctValues,
            // the combo box's items are replaced too.
            comboBoxSelectionCriteria.DataBindings.Add("DataSource", modelExQtyCalc, "DistinctValues",
                false, DataSourceUpdateMode.OnPropertyChanged);

            comboBoxSelectionCriteria.DataBindings.Add("SelectedIndex", modelExQtyCalc,
                "SelectedItemIndex", false, DataSourceUpdateMode.OnPropertyChanged);

            // Only this binding enables formatting, so the numeric QuantityValue is converted to
            // and from the text box string.
            textBoxAmountValue.DataBindings.Add("Text", modelExQtyCalc, "QuantityValue",
                true, DataSourceUpdateMode.OnPropertyChanged);

            labelAmountUnit.DataBindings.Add("Text", modelExQtyCalc, "QuantityUnitSymbol",
                false, DataSourceUpdateMode.OnPropertyChanged);

            // Both unit labels read the same property, so the amount and the limit always show the
            // same unit.
            labelAmountLimitUnit.DataBindings.Add("Text", modelExQtyCalc, "QuantityUnitSymbol",
               false, DataSourceUpdateMode.OnPropertyChanged);

            labelExemptionQuantitySum.DataBindings.Add("Text", modelExQtyCalc, "ExemptionQuantitySum",
                false, DataSourceUpdateMode.OnPropertyChanged);

            // The TextChanged handler also writes Image directly, so the icon shown depends on
            // which of the two updates last.
            pictureBoxStateIcon.DataBindings.Add("Image", modelExQtyCalc, "StateImage",
                false, DataSourceUpdateMode.OnPropertyChanged);
            
            labelAmountLimitValue.DataBindings.Add("Text", modelExQtyCalc, "ExemptionQuantityLimit",
                false, DataSourceUpdateMode.OnPropertyChanged);
            
            labelTunnelRestrictionCode.DataBindings.Add("Text", modelExQtyCalc, "TunnelRestrictionCode",
                false, DataSourceUpdateMode.OnPropertyChanged);

            checkBoxIsHighRisk.DataBindings.Add("Checked", modelExQtyCalc, "IsHighRisk",
                false, DataSourceUpdateMode.OnPropertyChanged);
        }
       
        /// <summary>
        /// Führt die gewünschten Aktionen beim Ändern der ausgewählten Kombobox-Eigenschaft aus.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void comboBoxSelectionCriteria_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Sind mehrere Kriterien vorhanden, wird die Auswahlmöglichkeit aktiviert
            bool isMultipleCriteria = false;

            // With zero or one item there is nothing to choose, so the combo box stays disabled.
            if (comboBoxSelectionCriteria.Items.Count > 1)
                isMultipleCriteria = true;

            comboBoxSelectionCriteria.Enabled = isMultipleCriteria;

        }

        /// <summary>
        /// Aktionen bei Änderung des Wertes der Freimenge.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param> 
        private void labelExcemptionQuantityValue_TextChanged(object sender, EventArgs e)
        {
            float sum = 0;
            // Abfangen, wenn kein Wert vorhanden ist, da ein leerer Text nicht interpretiert werden kann
            if (float.TryParse(labelExemptionQuantitySum.Text, out sum))
            {
                // For example, "850" gives the green label with one of two icons, and "1200" gives
                // the yellow label with the full_adr icon.
                if (Convert.ToSingle(labelExemptionQuantitySum.Text) <= EXCEMPTION_SUM_LIMIT)
                {
                    // Both branches colour the label green, and only the icon differs, depending
                    // on whether the model reports this high-risk state.
                    if (modelExQtyCalc.State == ExemptionQuantityCalculator.ExemptionQuantityState.Quantity_ValidForHighRiskUNs)
                    {
                        labelExemptionQuantitySum.BackColor = VALID_COLOR;
                        pictureBoxStateIcon.Image = Properties.Resources.free;
                    }
                    else
                    {
                        labelExemptionQuantitySum.BackColor = VALID_COLOR;
                        pictureBoxStateIcon.Image = Properties.Resources.ok;
                    }
                }
                else
                {
                    labelExemptionQuantitySum.BackColor = LIMIT_EXCEEDED_COLOR;
                    pictureBoxStateIcon.Image = Properties.Resources.full_adr;
                }
            }
            else
            {
                // Behandlung der Status, falls keine Zahl eingelesen wurde
                if(modelExQtyCalc.State == ExemptionQuantityCalculator.ExemptionQuantityState.Invalid)
                {
                    // Text that is not a number with an Invalid state marks both the limit and the
                    // sum labels.
                    labelAmountLimitValue.BackColor = INVALID_COLOR;
                    labelExemptionQuantitySum.BackColor = INVALID_COLOR;
                    pictureBoxStateIcon.Image = Properties.Resources.forbidden;
                }
                else if (modelExQtyCalc.State == ExemptionQuantityCalculator.ExemptionQuantityState.Quantity_LimitExceeded)
                {
                    // The model can report exceedance even when the label text cannot be parsed,
                    // so the state is checked here too.
                    labelExemptionQuantitySum.BackColor = LIMIT_EXCEEDED_COLOR;
                    pictureBoxStateIcon.Image = Properties.Resources.full_adr;
                }
                else
                {                                      
                    // Any other state with unparsable text, such as an empty label, clears the
                    // colours and removes the icon.
                    labelAmountLimitValue.BackColor = DEFAULT_COLOR;
                    labelExemptionQuantitySum.BackColor = DEFAULT_COLOR;
                    pictureBoxStateIcon.Image = null;
                }
            }
        }

        /// <summary>
        /// Gibt den Inhalt der angezeigten Labels bei geändertem CheckBox-Zustand neu aus.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void checkBoxIsHighRisk_CheckedChanged(object sender, EventArgs e)
        {
            // Runs both on user clicks and when the IsHighRisk binding changes Checked, so the
            // wording always matches the box.
            if (checkBoxIsHighRisk.Checked)
                checkBoxIsHighRisk.Text = Properties.Resources.Text_Required;
            else
                checkBoxIsHighRisk.Text = Properties.Resources.Text_NotNecessary;
        }

        /// <summary>
        /// Öffnet einen Link zur Freimengenberechnung im Browser.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void linkLabelOnlineVersion_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // Hands the address to the shell, which opens it with the system's default handler for
            // web links.
            System.Diagnostics.Process.Start("http://www.quantity-tool.example");
        }
    }
}
