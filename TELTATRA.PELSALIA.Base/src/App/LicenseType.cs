using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.App
{
    /// <summary>
    /// A licence type such as DEMO, TRIAL, LIGHT, PREMIUM or ULTIMATE. The name is the one a
    /// licence carries.
    /// </summary>
    [Table("OBDALIO_LICENSETYPE")]
    public class LicenseType : EntityObject<LicenseType>, ICoreEntityObject
    {
        private int iID = 0;

        [Key]
        [Column("LICENSETYPE_ID")]
        public override int ID
        {
            get { return this.iID; }
            set { if (this.iID == value) return; this.iID = value; NotifyPropertyChanged("ID"); }
        }

        private string sName = string.Empty;
        [Column("LICENSETYPE_NAME")]
        public string Name
        {
            get { return this.sName; }
            set { if (String.Equals(this.sName, value)) return; this.sName = value; NotifyPropertyChanged("Name"); }
        }
    }
}
