using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.App
{
    /// <summary>
    /// How a licence is installed: WorkstationEdition (single user, ID 2) or ServerEdition (ID 3),
    /// named as License.InstallationTypes names them.
    /// </summary>
    [Table("OBDALIO_INSTALLATIONTYPE")]
    public class InstallationType : EntityObject<InstallationType>, ICoreEntityObject
    {
        private int iID = 0;

        [Key]
        [Column("INSTALLATIONTYPE_ID")]
        public override int ID
        {
            get { return this.iID; }
            set { if (this.iID == value) return; this.iID = value; NotifyPropertyChanged("ID"); }
        }

        private string sName = string.Empty;
        [Column("INSTALLATIONTYPE_NAME")]
        public string Name
        {
            get { return this.sName; }
            set { if (String.Equals(this.sName, value)) return; this.sName = value; NotifyPropertyChanged("Name"); }
        }
    }
}
