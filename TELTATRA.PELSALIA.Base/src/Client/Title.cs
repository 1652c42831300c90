using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// A title of an address or person, e.g. Herr. Name is the title as it stands before a name,
    /// Letter the form used in the address of a letter (Herrn). Company titles such as Firma are
    /// not person titles.
    /// </summary>
    [Table("OBDALIO_CLT_TITLE")]
    public class Title : EntityObject<Title>, ICoreEntityObject
    {
        #region Variables

        private int iID = 0;
        private int iNameId = 0;
        private TitleString oName = null;
        private int iLetterId = 0;
        private TitleString oLetter = null;
        private bool bIsPersonTitle = true;

        #endregion
        #region Properties

        [Column("TITLE_ID")]
        [Key]
        public override int ID
        {
            get { return this.iID; }
            set { if (this.iID == value) return; this.iID = value; NotifyPropertyChanged("ID"); }
        }

        [Column("TITLE_NAME_STRING_ID")]
        public int NameId
        {
            get { return this.iNameId; }
            set { if (this.iNameId == value) return; this.iNameId = value; NotifyPropertyChanged("NameId"); }
        }

        [ForeignKey("NameId")]
        public virtual TitleString Name
        {
            get { return this.oName; }
            set { if (Object.Equals(this.oName, value)) return; this.oName = value; NotifyPropertyChanged("Name"); }
        }

        [Column("TITLE_LETTER_STRING_ID")]
        public int LetterId
        {
            get { return this.iLetterId; }
            set { if (this.iLetterId == value) return; this.iLetterId = value; NotifyPropertyChanged("LetterId"); }
        }

        [ForeignKey("LetterId")]
        public virtual TitleString Letter
        {
            get { return this.oLetter; }
            set { if (Object.Equals(this.oLetter, value)) return; this.oLetter = value; NotifyPropertyChanged("Letter"); }
        }

        [Column("TITLE_IS_PERSON_TITLE")]
        public bool IsPersonTitle
        {
            get { return this.bIsPersonTitle; }
            set { if (this.bIsPersonTitle == value) return; this.bIsPersonTitle = value; NotifyPropertyChanged("IsPersonTitle"); }
        }

        #endregion
        #region Methods

        /// <summary>
        /// The names in the current culture, by ID. With PersonTitlesOnly, company titles are left
        /// out.
        /// </summary>
        public static string[] GetNameList(bool PersonTitlesOnly)
        {
            return GetList().Where(title => title.IsPersonTitle || !PersonTitlesOnly).OrderBy(title => title.ID).Select(title => title.Name.CurrentCulture).ToArray();
        }

        #endregion
    }
}
