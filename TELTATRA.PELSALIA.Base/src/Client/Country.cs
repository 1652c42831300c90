using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Globalization;
using System.Linq;
using TELTATRA.PELSALIA.Base.App;

namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// A country with its ISO 3166 two-letter code and English name. A country with a distributor
    /// counts as supported; its distributor serves the cultures of that country.
    /// </summary>
    [Table("OBDALIO_CLT_COUNTRY")]
    public class Country : EntityObject<Country>, ICoreEntityObject
    {
        #region Variables

        private int iID = 0;
        private string sTwoLetterCode = String.Empty;
        private string sEnglishName = String.Empty;
        private int? iDistributorId = null;
        private Distributor oDistributor = null;

        #endregion
        #region Properties

        [Column("COUNTRY_ID")]
        [Key]
        public override int ID
        {
            get { return this.iID; }
            set { if (this.iID == value) return; this.iID = value; NotifyPropertyChanged("ID"); }
        }

        /// <summary>
        /// E.g. CH
        /// </summary>
        [Column("COUNTRY_TWOLETTERCODE")]
        public string TwoLetterCode
        {
            get { return this.sTwoLetterCode; }
            set { if (String.Equals(this.sTwoLetterCode, value)) return; this.sTwoLetterCode = value; NotifyPropertyChanged("TwoLetterCode"); }
        }

        /// <summary>
        /// E.g. Switzerland
        /// </summary>
        [Column("COUNTRY_ENGLISHNAME")]
        public string EnglishName
        {
            get { return this.sEnglishName; }
            set { if (String.Equals(this.sEnglishName, value)) return; this.sEnglishName = value; NotifyPropertyChanged("EnglishName"); }
        }

        [Column("COUNTRY_DISTRIBUTOR_ID")]
        public int? DistributorId
        {
            get { return this.iDistributorId; }
            set { if (this.iDistributorId == value) return; this.iDistributorId = value; NotifyPropertyChanged("DistributorId"); }
        }

        [ForeignKey("DistributorId")]
        public virtual Distributor Distributor
        {
            get { return this.oDistributor; }
            set { if (Object.Equals(this.oDistributor, value)) return; this.oDistributor = value; NotifyPropertyChanged("Distributor"); }
        }

        #endregion
        #region Methods

        /// <summary>
        /// Never returns null: an unknown code gives a new country with an empty name.
        /// </summary>
        public static Country Get(string TwoLetterCode)
        {
            return Get(nameof(TwoLetterCode), TwoLetterCode.ToUpperInvariant());
        }

        /// <summary>
        /// The country of the culture's region; a neutral culture stands for its specific culture
        /// (de gives de-DE). Returns null for the invariant culture or an unlisted region.
        /// </summary>
        public static Country Get(CultureInfo Culture)
        {
            if (Culture == null || String.IsNullOrEmpty(Culture.Name))
            {
                return null;
            }
            string regionCode = new RegionInfo(CultureInfo.CreateSpecificCulture(Culture.Name).Name).TwoLetterISORegionName;
            return GetList(new Dictionary<string, object>() { { nameof(TwoLetterCode), regionCode } }).FirstOrDefault();
        }

        /// <summary>
        /// Never returns null: without a country for the current culture a new, empty country
        /// comes back.
        /// </summary>
        public static Country GetFromCurrentCulture()
        {
            return Get(CultureInfo.CurrentCulture) ?? GetNew();
        }

        /// <summary>
        /// The distributor of the culture's country, or the default distributor when the country
        /// is unknown or has none.
        /// </summary>
        public static Distributor GetApplicableDistributor(CultureInfo Culture)
        {
            return Get(Culture ?? CultureInfo.CurrentCulture)?.Distributor ?? Distributor.GetDefault();
        }

        /// <summary>
        /// Countries with a distributor, sorted by English name.
        /// </summary>
        public static List<Country> GetSupportedCountries()
        {
            return GetList().Where(country => country.DistributorId != null).OrderBy(country => country.EnglishName).ToList();
        }

        /// <summary>
        /// The English names of all countries, sorted.
        /// </summary>
        public static string[] GetEnglishNameList()
        {
            return GetList().Select(country => country.EnglishName).OrderBy(name => name).ToArray();
        }

        #endregion
    }
}
