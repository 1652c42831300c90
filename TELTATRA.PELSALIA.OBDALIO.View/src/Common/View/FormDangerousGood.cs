/*
 * Shows one dangerous-goods object in a read-only dialog. The constructor builds the controls and
 * then assigns the object, which runs SetDataBinding. SetDataBinding binds the general fields,
 * picks the transport-state icon and message, and fills the quantity fields one way for air and
 * another way for the other modes. It hides rows that do not apply by setting their RowStyle
 * height to 0, then calls SetLabels to fill up to five label pictures. Clicking a picture or the
 * packing-instruction button opens a further modal dialog.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.View
{
    /// <summary>
    /// Ermöglicht das Darstellen von Informationen zu einer Gefahrengutnummer.
    /// </summary>
    public partial class FormDangerousGood : Form
    {
        /// <summary>
        /// Gibt die anzuzeigende Gefahrengutnummer an oder ruft diese ab.
        /// </summary>
        public IDangerousGood DangerousGood
        {
            get { return dangerousGood; }
            // The setter is protected, so outside code can set the object only through the
            // constructor.
            protected set
            {
                // IDangerousGood is an interface, so != compares references. Assigning the same
                // object again does nothing. Assigning null while the field is still null also
                // does nothing, so constructing with null leaves every field at its designer value
                // and shows no message box.
                if (dangerousGood != value)
                {
                    dangerousGood = value;
                    // SetDataBinding appends to Text and adds bindings rather than replacing them,
                    // so each change of object adds to whatever an earlier call set up.
                    SetDataBinding();
                }
            }
        }
        private IDangerousGood dangerousGood = null;

        /// <summary>
        /// Initialisiert eine neue Instanz der FormDangerousGood-Klasse.
        /// </summary>
        public FormDangerousGood(IDangerousGood DangerousGood)
        {
            // Must run before the property is assigned, because SetDataBinding writes to the
            // controls created here.
            InitializeComponent();
            this.DangerousGood = DangerousGood;
        }

        /// <summary>
        /// Erstellt die Datenbindung.
        /// </summary>
        private void SetDataBinding()
        {
            if (DangerousGood != null)
            {
                // Appends to the caption taken from the resources, giving "<caption> - UN
                // <UnNumber> <ProperShippingNameGerman>".
                Text += " - UN " + dangerousGood.UnNumber + " " + dangerousGood.ProperShippingNameGerman;

                //Allgemeine Informationen
                textIOUnNumber.DataBindings.Add("Value", DangerousGood, "UnNumber");
                textIOProperShippingName.DataBindings.Add("Value", DangerousGood, "ProperShippingNameGerman");
                checkBoxIsNosRequired.DataBindings.Add("Checked", DangerousGood, "IsTechnicalNameRequired");
                textIODescription.DataBindings.Add("Value", DangerousGood, "AdditionalDescriptionGerman");
                // The binding source is the Class object rather than the dangerous good, so Class
                // must be set when the form opens.
                textIOClass.DataBindings.Add("Value", DangerousGood.Class, "Number");
                // Only road and rail goods get a classification code.
                if (DangerousGood is DangerousGoodRoad || DangerousGood is DangerousGoodRail)
                {
                    textIOClassificationCode.DataBindings.Add("Value", DangerousGood, "ClassificationCode");
                }
                else
                {
                    // Row 6 is where the designer placed the classification code and its label. A
                    // height of 0 hides both, so these row indexes must follow any change to the
                    // designer's rows.
                    tableLayoutPanelFields.RowStyles[6].Height = 0;
                    textIOClassificationCode.Visible = false;
                    textIOClassificationCode.TabStop = false;
                }
                textIOPackingGroup.DataBindings.Add("Value", DangerousGood, "PackingGroup");
                checkBoxIsMarinePollutant.DataBindings.Add("Checked", DangerousGood, "IsEnvironmentallyHazardous");

                //Beförderungszustand
                switch (DangerousGood.TransportStatus)
                {
                    // Each known state sets both the icon and the message.
                    case TransportState.Forbidden:
                        pictureBoxTransportState.Image = Resources.forbidden;
                        labelTransportStateMessage.Text = Resources.Message_ForbiddenToTransport;
                        break;
                    case TransportState.Free:
                        pictureBoxTransportState.Image = Resources.free;
                        labelTransportStateMessage.Text = Resources.Message_NotSubjectOfRegulation;
                        break;
                    case TransportState.Regulated:
                        pictureBoxTransportState.Image = Resources.Tick_18x18;
                        labelTransportStateMessage.Text = Resources.SuccessMessage_TransportIsAccepted;

                        // Only regulated goods fill the shipping-expression field; for the other
                        // states it keeps its designer value. The ArticleItem is built only to
                        // produce this text, with the CrossesBorder and CountsForGrossWeight rules
                        // switched off first.
                        ArticleItem articleItem = ArticleItem.GetNew();
                        articleItem.SetDangerousGood(dangerousGood, "");
                        articleItem.SetUseQuantityRule(QuantityRule.CrossesBorder, false);
                        articleItem.SetUseQuantityRule(QuantityRule.CountsForGrossWeight, false);
                        textIOShippingExpression.Value = articleItem.GetDefaultDangerousGoodExpression(dangerousGood.GetTransportMode());
                        break;
                    // An unknown state sets only the message; pictureBoxTransportState keeps the
                    // image from the resources.
                    default:
                        labelTransportStateMessage.Text = Resources.Text_UnknowStatus;
                        break;
                }

                //mengenspezifische Informationen
                if (DangerousGood is DangerousGoodAir)
                {
                    // For air, the inner-packing field shows the limited-quantity packing
                    // instruction and its label is renamed to match. Replace is case-sensitive, so
                    // only the lower-case "forbidden" becomes "-".
                    DangerousGoodAir dangerousGoodAir = DangerousGood as DangerousGoodAir;
                    textIOLimitedQuantityPerInnerPacking.Value = dangerousGoodAir.LimitedQuantityPackingInstruction.Replace("forbidden", "-");
                    labelLimitedQuantityPerInnerPacking.Text = Resources.Expression_PackingInstruction;
                    textIOLimitedQuantityPerOuterPacking.Value = DangerousGood.GetLimitedQuantityOfOuterPackaging().ToString();
                }
                else
                {
                    // For the other modes, the outer-packing field has no computed limit and shows
                    // "∞".
                    textIOLimitedQuantityPerInnerPacking.Value = DangerousGood.GetLimitedQuantityOfInnerPackaging().ToString();
                    textIOLimitedQuantityPerOuterPacking.Value = "∞";
                }

                textIOLimitedQuantityGrossWeightPerOuterPacking.Value = DangerousGood.GetLimitedQuantityGrossWeightOfOuterPackaging().ToString();

                // With no excepted quantity, both fields show "-". Otherwise IsVolume of the
                // applicable unit selects which inner and outer values are read.
                if (DangerousGood.ExceptedQuantity == null)
                {
                    textIOExceptedQuantityPerInnerPacking.Value = "-";
                    textIOExceptedQuantityPerOuterPacking.Value = "-";
                }
                else
                {
                    textIOExceptedQuantityPerInnerPacking.Value = DangerousGood.ExceptedQuantity.GetInnerValue(DangerousGood.ApplicableQuantityUnit.IsVolume()).ToString();
                    textIOExceptedQuantityPerOuterPacking.Value = DangerousGood.ExceptedQuantity.GetOuterValue(DangerousGood.ApplicableQuantityUnit.IsVolume()).ToString();
                }

                //weitere Eigenschaften
                checkBoxIsHighRisk.Visible = DangerousGood is DangerousGoodRoad;
                // Keeps the check box out of the tab order whenever it is hidden.
                checkBoxIsHighRisk.TabStop = DangerousGood is DangerousGoodRoad;

                // Sets the label and value of row 13 per mode. Air matches none of these branches,
                // and its row 13 is collapsed further down. A type matching none of the four modes
                // keeps the designer's text in row 13.
                if (DangerousGood is DangerousGoodRoad)
                {
                    labelOtherProperty1.Text = Resources.Expression_TunnelRestrictionCode;
                    textIOOtherProperty1.Value = (DangerousGood as DangerousGoodRoad).TunnelRestrictionCode;
                    checkBoxIsHighRisk.Checked = (DangerousGood as DangerousGoodRoad).IsHighRisk;
                }
                else if (DangerousGood is DangerousGoodRail)
                {
                    labelOtherProperty1.Text = Resources.Expression_HazardNumber;
                    textIOOtherProperty1.Value = (DangerousGood as DangerousGoodRail).HazardNumber;
                }
                else if (DangerousGood is DangerousGoodSea)
                {
                    labelOtherProperty1.Text = Resources.Expression_EmsCode;
                    textIOOtherProperty1.Value = (DangerousGood as DangerousGoodSea).EmsCode;
                }

                //für Luftfracht
                if (DangerousGood is DangerousGoodAir)
                {
                    DangerousGoodAir dangerousGoodAir = DangerousGood as DangerousGoodAir;
                    // All four air values get the same "forbidden" to "-" replacement as the
                    // limited-quantity field.
                    textIOPassengerAndCargoAircraftNetQuantityPerPackage.Value = dangerousGoodAir.NetQuantityPerPackage.Replace("forbidden", "-");
                    textIOPassengerAndCargoAircraftPackingInstruction.Value = dangerousGoodAir.PackingInstruction.Replace("forbidden", "-");
                    textIOCargoAircraftOnlyNetQuantity.Value = dangerousGoodAir.NetQuantityPerPackageCargoAircraftOnly.Replace("forbidden", "-");
                    textIOCargoAircraftOnlyPackingInstruction.Value = dangerousGoodAir.PackingInstructionCargoAircraftOnly.Replace("forbidden", "-");
                    tableLayoutPanelFields.RowStyles[13].Height = 0;
                    labelOtherProperty1.Visible = false;
                    textIOOtherProperty1.Visible = false;
                    textIOOtherProperty1.TabStop = false;
                    // The check reads the raw PackingInstruction. "123" (3 chars) enables the
                    // button, while "forbidden" (9 chars) disables it. Because a 3-4 character
                    // string cannot contain "forbidden", the text box then holds the same string
                    // that the click handler looks up.
                    buttonShowPackingInstructionPassengerAndCargoAircraft.Enabled = dangerousGoodAir.PackingInstruction.Length >= 3 && dangerousGoodAir.PackingInstruction.Length <= 4;
                }
                else
                {
                    // Rows 11 and 12 hold the passenger-and-cargo and cargo-only air fields.
                    // Collapsing both hides their labels as well, including those not hidden one
                    // by one.
                    tableLayoutPanelFields.RowStyles[11].Height = 0;
                    labelPassengerAndCargoAircraft.Visible = false;
                    textIOPassengerAndCargoAircraftNetQuantityPerPackage.Visible = false;
                    textIOPassengerAndCargoAircraftNetQuantityPerPackage.TabStop = false;
                    textIOPassengerAndCargoAircraftNetQuantityPerPackage.Visible = false;
                    textIOPassengerAndCargoAircraftPackingInstruction.Visible = false;
                    textIOPassengerAndCargoAircraftPackingInstruction.TabStop = false;
                    buttonShowPackingInstructionPassengerAndCargoAircraft.Visible = false;
                    tableLayoutPanelFields.RowStyles[12].Height = 0;
                    labelCargoAircraftOnly.Visible = false;
                    textIOCargoAircraftOnlyNetQuantity.Visible = false;
                    textIOCargoAircraftOnlyNetQuantity.TabStop = false;
                    labelCargoAircraftOnlyNetQuantity.Visible = false;
                    textIOCargoAircraftOnlyPackingInstruction.Visible = false;
                    textIOCargoAircraftOnlyPackingInstruction.TabStop = false;
                    labelCargoAircraftOnlyPackingInstruction.Visible = false;
                }

                // Runs last, and only for a non-null object, because SetLabels reads LabelList
                // without a null check.
                SetLabels();
            }
            else
            {
                // Reached only when a subclass changes a non-null object back to null, since the
                // constructor path with null never calls this method. The caption is the form's
                // Name.
                MessageBox.Show(Resources.Message_NoObjectGiven, Name, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
            }
        }

        /// <summary>
        /// Erstellt die Etikettenspalte.
        /// </summary>
        private void SetLabels()
        {
            // There are exactly five picture boxes, so labels beyond the fifth are not shown. With
            // a LabelList.Count of 2, boxes 1 and 2 are bound and boxes 3 to 5 are hidden.
            PictureBox[] pictureBoxes = new PictureBox[] { pictureBoxLabel1, pictureBoxLabel2, pictureBoxLabel3, pictureBoxLabel4, pictureBoxLabel5 };
            for (int i = 0; i < pictureBoxes.Length; i++)
            {
                if (i < dangerousGood.LabelList.Count)
                {
                    pictureBoxes[i].DataBindings.Add("Image", dangerousGood.LabelList[i], "Image");
                    // The click handler reads the label back from Tag. Hidden boxes never receive
                    // clicks, so a clicked box always has a Tag.
                    pictureBoxes[i].Tag = dangerousGood.LabelList[i];
                }
                else
                {
                    pictureBoxes[i].Visible = false;
                }
            }
        }

        /// <summary>
        /// Ermöglicht das Anzeigen eines Etiketts.
        /// </summary>
        private void pictureBoxLabel_Click(object sender, EventArgs e)
        {
            if (sender is PictureBox)
            {
                // The dialog is disposed after ShowDialog returns, because closing a modal form
                // does not dispose it.
                FormLabel formLabel = new FormLabel((DangerousGoodLabel)(sender as PictureBox).Tag);
                formLabel.ShowDialog();
                formLabel.Dispose();
            }
        }

        /// <summary>
        /// Ermöglicht das Anfordern neuer Aufkleber/Etiketten.
        /// </summary>
        private void buttonRequestLabel_Click(object sender, EventArgs e)
        {
            // Passes the Homepage of the Distributor for the current culture to Process.Start,
            // which hands it to the shell.
            Process.Start(Distributor.GetFromCurrentCulture().Homepage);
        }

        /// <summary>
        /// Ermöglicht das Abbrechen des Dialogs.
        /// </summary>
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            // Esc also ends the dialog, because the designer makes this button the form's
            // CancelButton with DialogResult.Cancel.
            Close();
        }

        /// <summary>
        /// Zeigt den Verpackungsvorschrift von PAX-Luftfracht an.
        /// </summary>
        private void buttonShowPackingInstructionPassengerAndCargoAircraft_Click(object sender, EventArgs e)
        {
            // Looks up the PackingInstructionAir whose Number equals the shown packing instruction
            // and opens its form by ID. The button is enabled only when that text has 3 or 4
            // characters.
            FormPackingInstructionAir form = new FormPackingInstructionAir(EntityObject<PackingInstructionAir>.Get(new Dictionary<string, object>() { { "Number", textIOPassengerAndCargoAircraftPackingInstruction.Value } }).ID);
            form.ShowDialog();
            form.Dispose();
        }
    }
}
