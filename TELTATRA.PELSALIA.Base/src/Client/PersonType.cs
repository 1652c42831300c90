using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// The kind of a contact person, with its name in PersonTypeString.
    /// </summary>
    [Table("OBDALIO_CLT_PERSONTYPE")]
    public class PersonType : EntityObject<PersonType>, ICoreEntityObject
    {
        #region Variables

        private int iID = 0;
        private int iNameId = 0;
        private PersonTypeString oName = null;

        #endregion
        #region Properties

        [Column("PERSONTYPE_ID")]
        [Key]
        public override int ID
        {
            get { return this.iID; }
            set { if (this.iID == value) return; this.iID = value; NotifyPropertyChanged("ID"); }
        }

        [Column("PERSONTYPE_NAME_STRING_ID")]
        public int NameId
        {
            get { return this.iNameId; }
            set { if (this.iNameId == value) return; this.iNameId = value; NotifyPropertyChanged("NameId"); }
        }

        [ForeignKey("NameId")]
        public virtual PersonTypeString Name
        {
            get { return this.oName; }
            set { if (Object.Equals(this.oName, value)) return; this.oName = value; NotifyPropertyChanged("Name"); }
        }

        #endregion
        #region Methods

        /// <summary>
        /// The first type whose current-culture name matches exactly; a new type when none does.
        /// </summary>
        public static PersonType Get(string Name)
        {
            return GetList().FirstOrDefault(personType => personType.Name.CurrentCulture == Name) ?? GetNew();
        }

        /// <summary>
        /// The names in the current culture, by ID.
        /// </summary>
        public static string[] GetNameList()
        {
            return GetList().OrderBy(personType => personType.ID).Select(personType => personType.Name.CurrentCulture).ToArray();
        }

        #endregion
    }
}
