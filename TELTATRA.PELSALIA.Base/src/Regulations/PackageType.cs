namespace TELTATRA.PELSALIA.Base.Regulations
{
    using System.Collections.Generic;
    using System.ComponentModel.DataAnnotations;
    using System.ComponentModel.DataAnnotations.Schema;
    using System.Linq;
    using System.Linq.Dynamic;

    using TELTATRA.PELSALIA.Base.Client;
    using TELTATRA.PELSALIA.Base.Common;

    /// <summary>
    /// Represents a type of container for goods (E. g., Canister, Barrel, Gas cylinder).
    /// </summary>
    [Table("OBDALIO_REG_PACKAGETYPE")]
    public class PackageType : EntityObject<PackageType>, ICoreEntityObject, IPreloadEntities
    {
        private int id;

        private int nameSingularId;

        private PackageTypeString nameSingular;

        private int namePluralId;

        private PackageTypeString namePlural;

        private int emptyExpressionId;

        private PackageTypeString emptyExpression;

        private bool isTank;

        /// <summary>
        /// New package types apply to all four transport modes (ADR, RID, IMDG, IATA) until a flag
        /// is cleared.
        /// </summary>
        private bool adr = true;

        private bool rid = true;

        private bool imdg = true;

        private bool iata = true;

        /// <summary>
        /// Gets or sets the Package type identifier. Primary key.
        /// </summary>
        [Key]
        [Column("PACKAGETYPE_ID")]
        public override int ID
        {
            get
            {
                return this.id;
            }

            set
            {
                // Notification is raised only on an actual change, so assigning the same value
                // again stays silent; the other setters follow the same rule.
                if (value != this.id)
                {
                    this.id = value;
                    this.NotifyPropertyChanged("ID");
                }
            }
        }

        /// <summary>
        /// Gets or sets the id of the string with the name of this package type in english, french and german in singular.
        /// </summary>
        [Column("PACKAGETYPE_SINGULAR_STRING_ID")]
        public int NameSingularId
        {
            get
            {
                return this.nameSingularId;
            }

            set
            {
                if (value != this.nameSingularId)
                {
                    this.nameSingularId = value;
                    this.NotifyPropertyChanged("NameSingularId");
                }
            }
        }

        /// <summary>
        /// Gets or sets the string containing the name of this package type in english, french and german in singular.
        /// </summary>
        [ForeignKey("NameSingularId")]
        public virtual PackageTypeString NameSingular
        {
            get { return this.nameSingular; }
            set
            {
                // The static Equals also covers null on either side, so clearing a navigation that
                // is already null raises nothing.
                if (Equals(this.nameSingular, value))
                {
                    return;
                }

                this.nameSingular = value;
                this.NotifyPropertyChanged("NameSingular");
            }
        }

        /// <summary>
        /// Gets or sets the id of the string with the name of this package type in english, french and german in plural.
        /// </summary>
        [Column("PACKAGETYPE_PLURAL_STRING_ID")]
        public int NamePluralId
        {
            get
            {
                return this.namePluralId;
            }

            set
            {
                if (value != this.namePluralId)
                {
                    this.namePluralId = value;
                    this.NotifyPropertyChanged("NamePluralId");
                }
            }
        }

        /// <summary>
        /// Gets or sets the string containing the name of this package type in english, french and german in plural.
        /// </summary>
        [ForeignKey("NamePluralId")]
        public virtual PackageTypeString NamePlural
        {
            get { return this.namePlural; }
            set
            {
                if (Equals(this.namePlural, value))
                {
                    return;
                }

                this.namePlural = value;
                this.NotifyPropertyChanged("NamePlural");
            }
        }

        /// <summary>
        /// Gets or sets the id of the string with the word for the package type when it is classified as 'empty'.
        /// </summary>
        [Column("PACKAGETYPE_EMPTY_EXPRESSION_STRING_ID")]
        public int EmptyExpressionId
        {
            get
            {
                return this.emptyExpressionId;
            }

            set
            {
                if (value != this.emptyExpressionId)
                {
                    this.emptyExpressionId = value;
                    this.NotifyPropertyChanged("EmptyExpressionId");
                }
            }
        }

        /// <summary>
        /// Gets or sets the string containing the expression for the package type when it is classified as 'empty'.
        /// </summary>
        [ForeignKey("EmptyExpressionId")]
        public virtual PackageTypeString EmptyExpression
        {
            get { return this.emptyExpression; }
            set
            {
                if (Equals(this.emptyExpression, value))
                {
                    return;
                }

                this.emptyExpression = value;
                this.NotifyPropertyChanged("EmptyExpression");
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether the respective package type is a tank.
        /// </summary>
        [Column("PACKAGETYPE_IS_TANK")]
        public bool IsTank
        {
            get
            {
                return this.isTank;
            }

            set
            {
                if (value != this.isTank)
                {
                    this.isTank = value;
                    this.NotifyPropertyChanged("IsTank");
                }
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether the package type is used in road transportation (ADR).
        /// </summary>
        [Column("PACKAGETYPE_ADR")]
        public bool ADR
        {
            get
            {
                return this.adr;
            }

            set
            {
                if (value != this.adr)
                {
                    this.adr = value;
                    this.NotifyPropertyChanged("ADR");
                }
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether the package type is used in rail transportation (RID).
        /// </summary>
        [Column("PACKAGETYPE_RID")]
        public bool RID
        {
            get
            {
                return this.rid;
            }

            set
            {
                if (value != this.rid)
                {
                    this.rid = value;
                    this.NotifyPropertyChanged("RID");
                }
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether the package type is used in sea transportation (IMDG).
        /// </summary>
        [Column("PACKAGETYPE_IMDG")]
        public bool IMDG
        {
            get
            {
                return this.imdg;
            }

            set
            {
                if (value != this.imdg)
                {
                    this.imdg = value;
                    this.NotifyPropertyChanged("IMDG");
                }
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether the package type is used in air transportation (IATA).
        /// </summary>
        [Column("PACKAGETYPE_IATA")]
        public bool IATA
        {
            get
            {
                return this.iata;
            }

            set
            {
                if (value != this.iata)
                {
                    this.iata = value;
                    this.NotifyPropertyChanged("IATA");
                }
            }
        }

        /// <summary>
        /// Returns the package type with the given name.
        /// </summary>
        /// <param name="Name">
        /// The name of the package type in singular or plural and current culture.
        /// If it is null or empty, a new PackageType entity is returned.
        /// </param>
        /// <returns>
        /// The package type with the given name or a new PackageType entity if no item could be found.
        /// </returns>
        public static PackageType Get(string Name)
        {
            // AsQueryable is needed because the string-based Where from System.Linq.Dynamic
            // extends IQueryable only. The column name comes from the current culture, so only
            // that language's text is matched. With no matching string, stringId is null and the
            // ids below are compared with 0.
            int? stringId = PackageTypeString.Entities.AsQueryable().Where(LanguageStringCore3<PackageTypeString>.GetCultureSpecificProperty(null).Name + " = @0", Name).FirstOrDefault()?.ID;
            // An anonymous method converts only to a delegate, never to an expression tree, so
            // this FirstOrDefault runs in memory over Entities. The first type whose singular or
            // plural id matches wins, and a new entity comes back if none does.
            return PackageType.Entities.FirstOrDefault(delegate(PackageType item)
            {
                return
                (
                    item.NameSingularId == stringId.GetValueOrDefault() ||
                    item.NamePluralId == stringId.GetValueOrDefault()
                );
            }) ?? PackageType.GetNew();
        }

        /// <summary>
        /// Returns the package type with the given name.
        /// </summary>
        /// <param name="Name">
        /// The name of the package type in singular or plural in english, french and depending on the current culture also in German.
        /// If it is null or empty, a new PackageType entity is returned.
        /// </param>
        /// <returns>
        /// The package type with the given name or a new PackageType entity if no item could be found.
        /// </returns>
        public static PackageType Get(LanguageStringClient4 Name)
        {
            // Name is dereferenced for every string compared. A match in any one of the three
            // languages is enough, and the first matching string is used.
            if (Name == null)
            {
                return PackageType.GetNew();
            }

            int? stringId = PackageTypeString.Entities.AsQueryable().Where(item => item.English == Name.English || item.French == Name.French || item.German == Name.German).FirstOrDefault()?.ID;
            return PackageType.Entities.FirstOrDefault(delegate(PackageType item)
            {
                return
                (
                    item.NameSingularId == stringId.GetValueOrDefault() ||
                    item.NamePluralId == stringId.GetValueOrDefault()
                );
            }) ?? PackageType.GetNew();
        }

        /// <summary>
        /// Returns the names (names are either in English, French or German) of all package types sorted by ID.
        /// </summary>
        /// <param name="TransportMode">The package types for the respective transport mode (Road, Rail, Sea or Air).</param>
        /// <param name="Plural">true if the results should be the names in plural, otherwise the names in singular.</param>
        /// <param name="HideTanks">true if the results should exclude package types which are tanks, otherwise false.</param>
        /// <param name="IsContructionSiteTankEnabled">true if the construction site tank should be kept for road transport, otherwise false.</param>
        /// <returns>The names of the package types (language depends on current culture).</returns>
        public static string[] GetPackageTypes(TransportMode TransportMode, bool Plural = false, bool HideTanks = false, bool IsContructionSiteTankEnabled = false)
        {
            // GetList always returns a new list, so the filtering and RemoveAt below never change
            // Entities.
            List<PackageType> packageTypes = GetList(TransportMode);

            if (HideTanks)
            {
                packageTypes = packageTypes.Where(item => !item.IsTank).ToList();
            }

            // The entry with ID 14 is dropped for road transport unless it is enabled or tanks are
            // already hidden. For None, GetList returns an empty list, so nothing is removed here.
            if (((TransportMode < TransportMode.Road) || (TransportMode == TransportMode.Road)) && !IsContructionSiteTankEnabled && !HideTanks)
            {
                if (packageTypes.FindIndex(item => item.ID == 14) > 0)
                {
                    packageTypes.RemoveAt(packageTypes.FindIndex(item => item.ID == 14));
                }
            }

            if (Plural)
            {
                // Each listed type needs its NamePlural loaded, otherwise reading CurrentCulture
                // throws; the singular branch needs NameSingular in the same way.
                return packageTypes.Select(item => item.NamePlural.CurrentCulture).ToArray();
            }
            else
            {
                return packageTypes.Select(item => item.NameSingular.CurrentCulture).ToArray();
            }
        }

        /// <summary>
        /// Gets a list of package type entities for a specific transport mode.
        /// </summary>
        /// <param name="TransportMode">The transport mode.</param>
        private static List<PackageType> GetList(TransportMode TransportMode)
        {
            // Filters by the flag of the given mode. TransportMode.None and any other value give
            // an empty list rather than all types.
            if (TransportMode == TransportMode.Road)
            {
                return PackageType.Entities.Where(item => item.ADR).ToList();
            }

            if (TransportMode == TransportMode.Rail)
            {
                return PackageType.Entities.Where(item => item.RID).ToList();
            }

            if (TransportMode == TransportMode.Sea)
            {
                return PackageType.Entities.Where(item => item.IMDG).ToList();
            }

            if (TransportMode == TransportMode.Air)
            {
                return PackageType.Entities.Where(item => item.IATA).ToList();
            }

            return new List<PackageType>();
        }
    }
}
