using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// The function of a contact person in the company, with its name in PersonFunctionString.
    /// </summary>
    [Table("OBDALIO_CLT_PERSONFUNCTION")]
    public class PersonFunction : EntityObject<PersonFunction>, ICoreEntityObject
    {
        #region Variables

        private int iID = 0;
        private int iNameId = 0;
        private PersonFunctionString oName = null;

        #endregion
        #region Properties

        [Column("PERSONFUNCTION_ID")]
        [Key]
        public override int ID
        {
            get { return this.iID; }
            set { if (this.iID == value) return; this.iID = value; NotifyPropertyChanged("ID"); }
        }

        [Column("PERSONFUNCTION_NAME_STRING_ID")]
        public int NameId
        {
            get { return this.iNameId; }
            set { if (this.iNameId == value) return; this.iNameId = value; NotifyPropertyChanged("NameId"); }
        }

        [ForeignKey("NameId")]
        public virtual PersonFunctionString Name
        {
            get { return this.oName; }
            set { if (Object.Equals(this.oName, value)) return; this.oName = value; NotifyPropertyChanged("Name"); }
        }

        #endregion
        #region Methods

        /// <summary>
        /// The first function whose current-culture name matches exactly; a new function when none does.
        /// </summary>
        public static PersonFunction Get(string Name)
        {
            return GetList().FirstOrDefault(personFunction => personFunction.Name.CurrentCulture == Name) ?? GetNew();
        }

        /// <summary>
        /// The names in the current culture, by ID.
        /// </summary>
        public static string[] GetNameList()
        {
            return GetList().OrderBy(personFunction => personFunction.ID).Select(personFunction => personFunction.Name.CurrentCulture).ToArray();
        }

        #endregion
    }
}
