/*
 * An entity mapped to the OBDALIO_LICENSEPRODUCT table, holding one price row: the software
 * product, licence type and installation type it belongs to, whether it is the per-user part, the
 * period, and a price in each currency. Every property wraps a private field. Each setter returns
 * at once when the new value equals the stored one; otherwise it stores the value and calls
 * NotifyPropertyChanged with the property's own name. LicenseTypeId and the LicenseType object
 * form a foreign-key pair, and neither setter updates the other.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.App
{
    /// <summary>
    /// What a licence of a software product costs: per licence type and installation type, for a
    /// period in months, in CHF and EUR. Server editions have a basic product and one per user
    /// (IsUserLicense).
    /// </summary>
    [Table("OBDALIO_LICENSEPRODUCT")]
    public class LicenseProduct : EntityObject<LicenseProduct>, ICoreEntityObject
    {
        #region Variables

        private int iID = 0;
        private int iSoftwareProductId = 0;
        private int iLicenseTypeId = 0;
        /// <summary>
        /// Stays null until it is set or loaded. Assigning it does not change iLicenseTypeId, and
        /// setting the ID does not clear it, so the two can disagree in memory.
        /// </summary>
        private LicenseType oLicenseType = null;
        private int iInstallationTypeId = 0;
        private bool bIsUserLicense = false;
        private int iPeriodTimeInMonths = 0;
        private double dPricePerPeriodInChf = 0;
        private double dPricePerPeriodInEur = 0;

        #endregion
        #region Properties

        [Key]
        [Column("LICENSEPRODUCT_ID")]
        public override int ID
        {
            get { return this.iID; }
            // The early return keeps an assignment of the same value from raising a change
            // notification; every setter in this class follows this pattern.
            set { if (this.iID == value) return; this.iID = value; NotifyPropertyChanged("ID"); }
        }

        [Column("LICENSEPRODUCT_SOFTWAREPRODUCT_ID")]
        public int SoftwareProductId
        {
            get { return this.iSoftwareProductId; }
            set { if (this.iSoftwareProductId == value) return; this.iSoftwareProductId = value; NotifyPropertyChanged("SoftwareProductId"); }
        }

        [Column("LICENSEPRODUCT_LICENSETYPE_ID")]
        public int LicenseTypeId
        {
            get { return this.iLicenseTypeId; }
            set { if (this.iLicenseTypeId == value) return; this.iLicenseTypeId = value; NotifyPropertyChanged("LicenseTypeId"); }
        }

        /// <summary>
        /// ForeignKey names LicenseTypeId as the key of this navigation. The static Object.Equals
        /// check treats null and null as equal, so clearing an already empty type raises nothing.
        /// </summary>
        [ForeignKey("LicenseTypeId")]
        public virtual LicenseType LicenseType
        {
            get { return this.oLicenseType; }
            set { if (Object.Equals(this.oLicenseType, value)) return; this.oLicenseType = value; NotifyPropertyChanged("LicenseType"); }
        }

        /// <summary>
        /// 2: single user, 3: server edition
        /// </summary>
        [Column("LICENSEPRODUCT_INSTALLATIONTYPE_ID")]
        public int InstallationTypeId
        {
            // Unlike LicenseTypeId, this ID has no navigation property, so callers work with the
            // bare number.
            get { return this.iInstallationTypeId; }
            set { if (this.iInstallationTypeId == value) return; this.iInstallationTypeId = value; NotifyPropertyChanged("InstallationTypeId"); }
        }

        [Column("LICENSEPRODUCT_IS_USER_LICENSE")]
        public bool IsUserLicense
        {
            get { return this.bIsUserLicense; }
            set { if (this.bIsUserLicense == value) return; this.bIsUserLicense = value; NotifyPropertyChanged("IsUserLicense"); }
        }

        [Column("LICENSEPRODUCT_PERIOD_TIME_IN_MONTHS")]
        public int PeriodTimeInMonths
        {
            get { return this.iPeriodTimeInMonths; }
            set { if (this.iPeriodTimeInMonths == value) return; this.iPeriodTimeInMonths = value; NotifyPropertyChanged("PeriodTimeInMonths"); }
        }

        [Column("LICENSEPRODUCT_PRICE_PER_PERIOD_CHF")]
        public double PricePerPeriodInChf
        {
            get { return this.dPricePerPeriodInChf; }
            // The guard compares doubles with ==, so only an exactly equal price is skipped; 0.1 +
            // 0.2 differs from 0.3 and would notify.
            set { if (this.dPricePerPeriodInChf == value) return; this.dPricePerPeriodInChf = value; NotifyPropertyChanged("PricePerPeriodInChf"); }
        }

        [Column("LICENSEPRODUCT_PRICE_PER_PERIOD_EUR")]
        public double PricePerPeriodInEur
        {
            get { return this.dPricePerPeriodInEur; }
            set { if (this.dPricePerPeriodInEur == value) return; this.dPricePerPeriodInEur = value; NotifyPropertyChanged("PricePerPeriodInEur"); }
        }

        #endregion
    }
}
