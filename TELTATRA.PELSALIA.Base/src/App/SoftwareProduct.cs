/*
 * Maps a software product to a row with an integer key, a name and a shortcut, using
 * EntityObject<SoftwareProduct> for data access. Both strings start empty, so a new instance reads
 * them as empty text rather than null.
 */
using TELTATRA.PELSALIA.Base.App;
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Windows.Forms;

namespace TELTATRA.PELSALIA.Base.App
{
    /// <summary>
    /// Maps to OBDALIO_SOFTWAREPRODUCT. Each setter returns early on an equal value, so PropertyChanged
    /// fires only on a real change.
    /// </summary>
    [Table("OBDALIO_SOFTWAREPRODUCT")]
    public class SoftwareProduct : EntityObject<SoftwareProduct>, ICoreEntityObject
    {
        #region Variables

        private int iID = 0;

        /// <summary>
        /// Overrides the base ID so that the Key and Column attributes can map it to
        /// SOFTWAREPRODUCT_ID; a new instance starts at 0.
        /// </summary>
        [Key]
        [Column("SOFTWAREPRODUCT_ID")]
        public override int ID
        {
            get { return this.iID; }
            set { if (this.iID == value) return; this.iID = value; NotifyPropertyChanged("ID"); }
        }

        #endregion

        
        private string sName = string.Empty;
        [Column("SOFTWAREPRODUCT_NAME")]
        public string Name
        {
            get { return this.sName; }
            set { if (String.Equals(this.sName, value)) return; this.sName = value; NotifyPropertyChanged("Name"); }
        }

        /// <summary>
        /// Static String.Equals compares ordinally and is case-sensitive, so changing only the
        /// letter case still raises PropertyChanged.
        /// </summary>
        private string sShortcut = string.Empty;
        [Column("SOFTWAREPRODUCT_SHORTCUT")]
        public string Shortcut
        {
            get { return this.sShortcut; }
            set { if (String.Equals(this.sShortcut, value)) return; this.sShortcut = value; NotifyPropertyChanged("Shortcut"); }
        }
    }
}
