/*
 * Maps a distributor to a row of OBDALIO_DISTRIBUTOR. Its text fields start empty and its culture
 * starts as the current culture's name. Each setter returns early on an equal value, so
 * NotifyPropertyChanged runs only on a real change. The static members choose a distributor:
 * GetFromCurrentCulture looks one up by the current culture and falls back to GetDefault, which
 * loads the row whose ID is DefaultDistributorId.
 */
#region ########### USINGS ##################################
using System;
using System.Collections.Generic;
using System.Globalization;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
#endregion

namespace TELTATRA.PELSALIA.Base.App
{
    [Table("OBDALIO_DISTRIBUTOR")]
    public class Distributor : EntityObject<Distributor>, ICoreEntityObject
    {
        #region Constructors

        /// <summary>
        /// Sets the same starting values as the field initializers, so a new instance holds no null
        /// strings before any setter runs.
        /// </summary>
        public Distributor()
        {
            sShortcut = String.Empty;
            sFullName = String.Empty;
            sHomepage = String.Empty;
            sMail = String.Empty;
            // CultureInfo.ToString gives the culture name, e.g. de-DE, which is the same form
            // GetFromCurrentCulture searches for.
            sCulture = CultureInfo.CurrentCulture.ToString();
        }
        #endregion
        #region Variables

        private int iID = 0;
        private string sShortcut = String.Empty;
        private string sFullName = String.Empty;
        private string sHomepage = String.Empty;
        private string sMail = String.Empty;
        private string sCulture = CultureInfo.CurrentCulture.ToString();

        #endregion
        #region Properties

        [Column("DISTRIBUTOR_ID")]
        [Key]
        public override int ID
        {
            get
            {
                return this.iID;
            }
            set
            {
                if (this.iID == value) return;

                this.iID = value;
                NotifyPropertyChanged("ID");
            }
        }

        /// <summary>
        /// E.g. OBDALIO or INV
        /// </summary>
        [Column("DISTRIBUTOR_SHORTCUT")]
        public string Shortcut
        {
            get { return this.sShortcut; }
            set { if (String.Equals(this.sShortcut, value)) return; this.sShortcut = value; NotifyPropertyChanged("Shortcut"); }
        }

        /// <summary>
        /// E.g. DG Manager
        /// </summary>
        [Column("DISTRIBUTOR_FULLNAME")]
        public string FullName
        {
            get { return this.sFullName; }
            set { if (String.Equals(this.sFullName, value)) return; this.sFullName = value; NotifyPropertyChanged("FullName"); }
        }

        /// <summary>
        /// Webadress of product/company
        /// </summary>
        [Column("DISTRIBUTOR_HOMEPAGE")]
        public string Homepage
        {
            get { return this.sHomepage; }
            set { if (String.Equals(this.sHomepage, value)) return; this.sHomepage = value; NotifyPropertyChanged("Homepage"); }
        }

        /// <summary>
        /// Email-/Support address
        /// </summary>
        [Column("DISTRIBUTOR_EMAIL")]
        public string Mail
        {
            get { return this.sMail; }
            set { if (String.Equals(this.sMail, value)) return; this.sMail = value; NotifyPropertyChanged("Mail"); }
        }

        /// <summary>
        /// E.g. de-DE
        /// </summary>
        [Column("DISTRIBUTOR_CULTURE")]
        public string Culture
        {
            get { return this.sCulture; }
            set { if (String.Equals(this.sCulture, value)) return; this.sCulture = value; NotifyPropertyChanged("Culture"); }
        }

        /// <summary>
        /// NotMapped keeps this computed flag out of the table. It is true only when ID equals
        /// DefaultDistributorId, e.g. ID 1 with the starting value of 1.
        /// </summary>
        [NotMapped]
        public bool IsDefault
        {
            get
            {
                return this.ID == DefaultDistributorId;
            }
        }

        #endregion
        #region Default Distributor
        /// <summary>
        /// This is a public static field, not a constant, so changing it changes IsDefault and
        /// GetDefault for every instance at once.
        /// </summary>
        public static int DefaultDistributorId = 1;

        /// <summary>
        /// Returns whatever Get gives for DefaultDistributorId; what happens when that row is
        /// absent is decided by Get.
        /// </summary>
        public static Distributor GetDefault()
        {
            return Distributor.Get(Distributor.DefaultDistributorId);
        }

        public static Distributor GetFromCurrentCulture()
        {
            // The key names the Culture property and the value is the current culture name, e.g.
            // de-DE.
            Dictionary<string, object> propertyValueDictionary = new Dictionary<string, object>();
            propertyValueDictionary.Add("Culture", CultureInfo.CurrentCulture.ToString());

            List<Distributor> distributorList = Distributor.GetList(propertyValueDictionary);
            // With no row for the current culture, e.g. fr-FR when only de-DE exists, the default
            // distributor is returned instead.
            if (distributorList.Count == 0)
            {
                return GetDefault();
            }
            else
            {
                // When several rows share the culture, the first one in list order is taken.
                return distributorList[0];
            }
        }

        #endregion
    }
}
