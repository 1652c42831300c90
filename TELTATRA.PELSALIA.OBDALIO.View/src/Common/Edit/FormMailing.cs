/*
 * Lets the user edit a subject and message for either an import or a tour, then send or save it
 * through ucMailing. Each constructor fills ucMailing with one source and null for the other, and
 * preloads subject, body, title and icon. Sending and saving both require ValidateChildren to
 * pass.
 */
using System;
using System.Data.Objects;
using System.Drawing;
using System.Drawing.Printing;
using System.Net.Mail;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using TELTATRA.PELSALIA.OBDALIOControllerFactory;
using Message = TELTATRA.PELSALIA.Base.App.Message;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    partial class FormMailing : Form
    {
        #region Constructors

        public FormMailing(OBDALIO_Import obdalioImport, string title, string subject, string message, Image icon)
        {
            InitializeComponent();
            ucMailing.Fill(obdalioImport, null);
            TextBoxSubject.Text = subject;
            // The message is written to two controls, but only RichTextBoxMessage's text is passed
            // to sending and saving.
            RichTextBoxMessage.Text = message; textIOMessage.Text = message;
            Text = title;
            PictureBoxIcon.Image = icon;
        }

        public FormMailing(Tour tour, string title, string subject, string message, Image icon)
        {
            InitializeComponent();
            ucMailing.Fill(null, tour);
            TextBoxSubject.Text = subject;
            RichTextBoxMessage.Text = message; textIOMessage.Text = message;
            Text = title;
            PictureBoxIcon.Image = icon;
        }

        #endregion

        #region Methods

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            Close(); FocusForm();
        }

        private void buttonOk_Click(object sender, EventArgs e)
        {
            if (ValidateChildren())
            {
                // When SendMails returns false the form stays open, so the user can correct the
                // input and try again.
                if (ucMailing.SendMails(TextBoxSubject.Text, RichTextBoxMessage.Text)) { Close(); FocusForm(); }
            }
            else
                Message.ShowMissingMandatoryInput();
        }

        private void buttonSave_Click(object sender, EventArgs e)
        {
            // Unlike sending, saving closes the form as soon as validation passes, whatever Save
            // does.
            if (ValidateChildren()) { ucMailing.Save(TextBoxSubject.Text, RichTextBoxMessage.Text); Close(); FocusForm(); }
            else
                Message.ShowMissingMandatoryInput();
        }

        #endregion
    }
}
