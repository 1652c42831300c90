/*
 * Maps a user message to a row of OBDALIO_MESSAGE: a reference key, an icon number, and two
 * MessageString links for text and caption, each found through its foreign-key ID. Callers look up
 * a message by reference with Get and show it in a WinForms MessageBox, using the CurrentCulture
 * text of the linked strings. The static Show overloads, ShowError and the two fixed-reference
 * helpers all go through Get, so each needs a matching row with Text and Caption present.
 */
using TELTATRA.PELSALIA.Base.App;
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.SqlClient;
using System.Linq;
using System.Windows.Forms;

namespace TELTATRA.PELSALIA.Base.App
{
    [Table("OBDALIO_MESSAGE")]
    public class Message : EntityObject<Message>, ICoreEntityObject
    {

        #region Constructors
        public Message() { }

        #endregion

        #region Variables

        private int iID = 0;
        [Column("MESSAGE_ID")]
        [Key]
        public override int ID
        {
            get { return this.iID; }
            set { if (this.iID == value) return; this.iID = value; NotifyPropertyChanged("ID"); }
        }

        private string sReference = String.Empty;
        [Column("MESSAGE_REFERENCE")]
        public string Reference { get { return this.sReference; } set { if (String.Equals(this.sReference, value)) return; this.sReference = value; NotifyPropertyChanged("Reference"); } }

        private int iIcon = 0;
        [Column("MESSAGE_ICON")]
        public int Icon { get { return this.iIcon; } set { if (this.iIcon == value) return; this.iIcon = value; NotifyPropertyChanged("Icon"); } }

        private int iTextId = 0;
        [Column("MESSAGE_TEXT_STRING_ID")]
        public int TextId { get { return this.iTextId; } set { if (this.iTextId == value) return; this.iTextId = value; NotifyPropertyChanged("TextId"); } }

        private MessageString oText = null;
        /// <summary>
        /// ForeignKey ties this navigation to TextId, so the MessageString row with that ID fills
        /// Text.
        /// </summary>
        [ForeignKey("TextId")]
        public virtual MessageString Text { get { return this.oText; } set { if (Object.Equals(this.oText, value)) return; this.oText = value; NotifyPropertyChanged("Text"); } }

        private int iCaptionId = 0;
        [Column("MESSAGE_CAPTION_STRING_ID")]
        public int CaptionId { get { return this.iCaptionId; } set { if (this.iCaptionId == value) return; this.iCaptionId = value; NotifyPropertyChanged("CaptionId"); } }

        private MessageString oCaption = null;
        [ForeignKey("CaptionId")]
        public virtual MessageString Caption { get { return this.oCaption; } set { if (Object.Equals(this.oCaption, value)) return; this.oCaption = value; NotifyPropertyChanged("Caption"); } }





        #endregion


        public static Message Get(string Reference)
        {
            // Both sides are lowered before comparing, so e.g. customerror finds CustomError.
            // FirstOrDefault gives null when no reference matches.
            return CoreDataContext.GetInstance().Messages.Where(messages => messages.Reference.ToLower() == Reference.ToLower()).FirstOrDefault();
        }

        public void Show()
        {
            // The Icon number is cast straight to MessageBoxIcon, so the stored value must be one
            // of that enum's values, e.g. 16 for Error.
            MessageBox.Show(this.Text.CurrentCulture, this.Caption.CurrentCulture, MessageBoxButtons.OK, (MessageBoxIcon)this.Icon);
        }

        public static void Show(string Reference)
        {
            Message.Get(Reference).Show();
        }

        /// <summary>
        /// Unlike the instance Show, this overload formats the text before display, so Arguments
        /// must cover every placeholder index in the text, or String.Format throws.
        /// </summary>
        public static void Show(string Reference, object[] Arguments)
        {
            Message message = Message.Get(Reference);
            // Placeholders such as {0} are filled from Arguments, e.g. "File {0} missing" with
            // "a.pdf" becomes "File a.pdf missing". The result is shown without changing the
            // loaded text.
            MessageBox.Show(String.Format(message.Text.CurrentCulture, Arguments), message.Caption.CurrentCulture, MessageBoxButtons.OK, (MessageBoxIcon)message.Icon);
        }

        /// <summary>
        /// Passes Text as the only argument, so it appears where the CustomError text has its {0}
        /// placeholder.
        /// </summary>
        public static void ShowError(string Text)
        {
            Message.Show("CustomError", new string[] { Text });
        }

        /// <summary>
        /// Ignores the stored Icon and shows a question icon with Yes and No buttons; the caller
        /// reads DialogResult.Yes or DialogResult.No.
        /// </summary>
        public DialogResult ShowAsYesNoQuestion()
        {
            return MessageBox.Show(this.Text.CurrentCulture, this.Caption.CurrentCulture, MessageBoxButtons.YesNo, MessageBoxIcon.Question);
        }

        public static void ShowMissingMandatoryInput()
        {
            Message.Get("MissingMandatoryInput").Show();
        }

        public static void ShowNoObjectSelected()
        {
            Message.Get("NoObjectSelected").Show();
        }
    }
}
