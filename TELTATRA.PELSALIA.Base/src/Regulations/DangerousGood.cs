/*
 * Models one row of a dangerous-goods list. Mapped columns hold the raw regulation data, and
 * derived members turn that data into label objects, localized names, quantity limits and a
 * one-line shipping description. Several setters do more than store a value: ClassID and
 * ExceptedQuantityCodeID load the referenced objects, Labels resolves label objects into
 * LabelList, and SpecialProvision rebuilds SpecialProvisions and then calls the derived
 * SetPropertyStates. IsRadioactive, IsObject and ApplicableQuantityUnit are computed on first read
 * and cached in private fields. Type tests on this against DangerousGoodRoad, DangerousGoodRail
 * and DangerousGoodAir pick mode-specific data, and goods of other modes borrow road data from
 * their road equivalent.
 */
#region Using Directives

using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.Linq;
using System.Xml.Serialization;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Services.Config;
using TELTATRA.PELSALIA.Base.Common;
using System.Globalization;
using QuantityType = TELTATRA.PELSALIA.Base.Common.QuantityType;
using System.ComponentModel.DataAnnotations.Schema;
using TELTATRA.PELSALIA.Base.Properties;

#endregion

namespace TELTATRA.PELSALIA.Base.Regulations
{
    /// <summary>
    /// Generic entity base whose type argument is passed to EntityObject and is also searched by
    /// reflection for the per-language name and description properties.
    /// </summary>
    public abstract class DangerousGood<T> : EntityObject<T> where T : class
    {
        /// <summary>
        /// Exact length a UN number must have before GetViewableEntries runs its query; any other
        /// length returns null.
        /// </summary>
        public const int UNNUMBER_LENGTH = 4;

        public abstract bool IsTechnicalNameRequired
        {
            get;
            set;
        }

        public abstract bool IsNetExplosiveMassRequired
        {
            get;
            set;
        }

        /// <summary>
        /// Called by the SpecialProvision setter after SpecialProvisions is rebuilt, so overrides
        /// can read the current array; the constructor also triggers it, so an override runs before
        /// the derived constructor body has executed.
        /// </summary>
        protected abstract void SetPropertyStates();

        public abstract TransportMode GetTransportMode();

        private int id;

        /// <summary>
        /// Like most setters here, this assigns and raises NotifyPropertyChanged only when the
        /// value differs; string properties compare ordinally, so a change of letter case alone
        /// counts as a change.
        /// </summary>
        [Key]
        [Column("DGLIST_ID")]
        public override int ID
        {
            get { return id; }
            set
            {
                if (id != value)
                {
                    id = value;
                    NotifyPropertyChanged("ID");
                }
            }
        }

        private TransportState transportStatus;

        [Column("DGLIST_ACCEPTANCE")]
        public TransportState TransportStatus
        {
            get { return transportStatus; }
            set
            {
                if (transportStatus != value)
                {
                    transportStatus = value;
                    NotifyPropertyChanged("TransportStatus");
                }
            }
        }

        /// <summary>
        /// Starts as an empty string; the Labels setter compares it against four fixed numbers, so
        /// it must be set before Labels for that substitution to apply.
        /// </summary>
        private string unNumber = string.Empty;

        [Column("DGLIST_UN_NUMBER")]
        public string UnNumber
        {
            get { return unNumber; }
            set
            {
                if (!string.Equals(unNumber, value, StringComparison.Ordinal))
                {
                    unNumber = value;
                    NotifyPropertyChanged("UnNumber");
                }
            }
        }

        /// <summary>
        /// Not stored; each read resolves the name in the current shipping-paper language through
        /// GetProperShippingName.
        /// </summary>
        [NotMapped]
        public string ProperShippingName
        {
            get
            {
                return GetProperShippingName();
            }
        }

        /// <summary>
        /// One of the per-language columns that GetProperShippingName finds through the "German"
        /// suffix when the language code is "de".
        /// </summary>
        private string properShippingNameGerman;

        [Column("DGLIST_PROPER_SHIPPING_NAME_DE")]
        public string ProperShippingNameGerman
        {
            get { return properShippingNameGerman; }
            set
            {
                if (!string.Equals(properShippingNameGerman, value, StringComparison.Ordinal))
                {
                    properShippingNameGerman = value;
                    NotifyPropertyChanged("ProperShippingNameGerman");
                }
            }
        }

        /// <summary>
        /// Fallback name whenever the localized property is missing or empty, and the name
        /// GetShortDescription uses for goods that are neither road nor rail.
        /// </summary>
        private string properShippingNameEnglish;

        [Column("DGLIST_PROPER_SHIPPING_NAME_EN")]
        public string ProperShippingNameEnglish
        {
            get { return properShippingNameEnglish; }
            set
            {
                if (!string.Equals(properShippingNameEnglish, value, StringComparison.Ordinal))
                {
                    properShippingNameEnglish = value;
                    NotifyPropertyChanged("ProperShippingNameEnglish");
                }
            }
        }

        /// <summary>
        /// Not stored; resolved on each read through GetAdditionalDescription, with the same
        /// language choice and English fallback as ProperShippingName.
        /// </summary>
        [NotMapped]
        public string AdditionalDescription
        {
            get
            {
                return GetAdditionalDescription();
            }
        }

        private string additionalDescriptionGerman;

        [Column("DGLIST_ADDITIONAL_DESCRIPTION_DE")]
        public string AdditionalDescriptionGerman
        {
            get { return additionalDescriptionGerman; }
            set
            {
                if (!string.Equals(additionalDescriptionGerman, value, StringComparison.Ordinal))
                {
                    additionalDescriptionGerman = value;
                    NotifyPropertyChanged("AdditionalDescriptionGerman");
                }
            }
        }

        private string additionalDescriptionEnglish;

        [Column("DGLIST_ADDITIONAL_DESCRIPTION_EN")]
        public string AdditionalDescriptionEnglish
        {
            get { return additionalDescriptionEnglish; }
            set
            {
                if (!string.Equals(additionalDescriptionEnglish, value, StringComparison.Ordinal))
                {
                    additionalDescriptionEnglish = value;
                    NotifyPropertyChanged("AdditionalDescriptionEnglish");
                }
            }
        }

        private Class dangerousGoodClass;
        
        /// <summary>
        /// Also notifies CanHaveAlternativePackagingType, because that computed property reads
        /// Class.Number; the cached IsRadioactive value is not refreshed here.
        /// </summary>
        [ForeignKey("ClassID")]
        public virtual Class Class
        {
            get { return dangerousGoodClass; }
            set
            {
                if (!Equals(dangerousGoodClass, value))
                {
                    dangerousGoodClass = value;
                    NotifyPropertyChanged("CanHaveAlternativePackagingType");
                    NotifyPropertyChanged("Class");
                }
            }
        }

        private int? classID = null;

        [Column("DGLIST_CLASS_ID")]
        public int? ClassID
        {
            get { return classID; }
            set
            {
                if (!Equals(classID, value))
                {
                    classID = value;
                    NotifyPropertyChanged("ClassID");

                    // A non-null ID loads the matching Class through Class.Get; assigning null
                    // leaves the previously loaded Class in place.
                    if (value != null)
                    {
                        Class = TELTATRA.PELSALIA.Base.Regulations.Class.Get(int.Parse(value.ToString()));
                    }
                }
            }
        }

        private string packingGroup;

        [Column("DGLIST_PACKING_GROUP")]
        public string PackingGroup
        {
            get { return packingGroup; }
            set
            {
                if (!string.Equals(packingGroup, value, StringComparison.Ordinal))
                {
                    packingGroup = value;
                    NotifyPropertyChanged("PackingGroup");
                }
            }
        }

        private string labels;

        [Column("DGLIST_LABELS")]
        public string Labels
        {
            get { return labels; }
            set
            {
                if (!string.Equals(labels, value, StringComparison.Ordinal))
                {
                    labels = value;
                    NotifyPropertyChanged("Labels");

                    // Label resolution runs only for a non-empty value: each semicolon-separated,
                    // trimmed code is looked up and appended to LabelList, which must already
                    // exist.
                    if (!string.IsNullOrEmpty(value))
                    {
                        string[] ls = labels.Split(new Char[] { ';' });
                        for (int i = 0; i < ls.Length; i++)
                        {
                            string item = ls[i].Trim();
                            // For ClassID 1, the first code is replaced by the road classification
                            // code, or failing that the rail one, when it is set. For example,
                            // "1.1D;6.1" on a road entry with classification code "1.4S" looks up
                            // "1.4S" and then "6.1".
                            if (i == 0 && ClassID == 1)
                            {
                                if (!String.IsNullOrEmpty(((this as DangerousGoodRoad)?.ClassificationCode ?? string.Empty)))
                                {
                                    item = (this as DangerousGoodRoad).ClassificationCode;
                                }
                                else if (!String.IsNullOrEmpty(((this as DangerousGoodRail)?.ClassificationCode ?? string.Empty)))
                                {
                                    item = (this as DangerousGoodRail).ClassificationCode;
                                }
                            }

                            // For ClassID 11, every code is looked up as "7D", not only the first
                            // one.
                            if (ClassID == 11)
                            {
                                item = "7D";
                            }

                            // This rule runs after the ClassID 11 rule, so for these four UN
                            // numbers every code becomes "9A" whatever the class. ClassID and
                            // UnNumber are read here, so they must be set before Labels for these
                            // rules to take effect.
                            if ((UnNumber == "3090") || (UnNumber == "3091") || (UnNumber == "3480") || (UnNumber == "3481"))
                            {
                                item = "9A";
                            }

                            DangerousGoodLabel label = DangerousGoodLabel.Get(item);
                            // Codes that DangerousGoodLabel.Get does not resolve are skipped;
                            // entries already in LabelList stay, so assigning Labels again adds to
                            // the list.
                            if (label != null)
                            {
                                LabelList.Add(label);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Holds labels typed as object; SetIsRadioactive and
        /// GetDangerousGoodLabelsShippingExpression treat every entry as a DangerousGoodLabel. It
        /// is neither mapped nor serialized to XML.
        /// </summary>
        private List<object> labelList;

        [NotMapped]
        [XmlIgnore]
        public List<object> LabelList
        {
            get { return labelList; }
            private set
            {
                if (!Equals(labelList, value))
                {
                    labelList = value;
                    NotifyPropertyChanged("LabelList");
                }
            }
        }

        private bool isEnvironmentallyHazardous;

        [Column("DGLIST_MARINE_POLLUTANT")]
        public bool IsEnvironmentallyHazardous
        {
            get { return isEnvironmentallyHazardous; }
            set
            {
                if (isEnvironmentallyHazardous != value)
                {
                    isEnvironmentallyHazardous = value;
                    NotifyPropertyChanged("IsEnvironmentallyHazardous");

                    // Only the change to true touches LabelList, by appending the "EHS" label;
                    // switching back to false leaves that label in the list.
                    if (isEnvironmentallyHazardous)
                    {
                        LabelList.Add(DangerousGoodLabel.Get("EHS"));
                    }
                }
            }
        }

        private ExceptedQuantity exceptedQuantity;

        [NotMapped]
        public ExceptedQuantity ExceptedQuantity
        {
            get { return exceptedQuantity; }
            set
            {
                if (!Equals(exceptedQuantity, value))
                {
                    exceptedQuantity = value;
                    NotifyPropertyChanged("ExceptedQuantity");
                }
            }
        }

        private int? exceptedQuantityCodeID = null;

        [Column("DGLIST_EXCEPTEDQUANTITY_ID")]
        public int? ExceptedQuantityCodeID
        {
            get { return exceptedQuantityCodeID; }
            set
            {
                if (!Equals(exceptedQuantityCodeID, value))
                {
                    exceptedQuantityCodeID = value;
                    NotifyPropertyChanged("ExceptedQuantityCodeID");

                    // A non-null code loads ExceptedQuantity through ExceptedQuantity.Get; null
                    // keeps the current ExceptedQuantity.
                    if (value != null)
                    {
                        ExceptedQuantity = Regulations.ExceptedQuantity.Get(int.Parse(value.ToString()));
                    }
                }
            }
        }

        /// <summary>
        /// Free text read by the limited-quantity getters: either a number, a space and a unit
        /// symbol, or words such as "individual" and "forbidden".
        /// </summary>
        private string limitedQuantity;

        [Column("DGLIST_LIMITED_QUANTITY")]
        public string LimitedQuantity
        {
            get { return limitedQuantity; }
            set
            {
                if (!string.Equals(limitedQuantity, value, StringComparison.Ordinal))
                {
                    limitedQuantity = value;
                    NotifyPropertyChanged("LimitedQuantity");
                }
            }
        }

        private string specialProvision;

        [Column("DGLIST_SPECIAL_PROVISIONS")]
        public string SpecialProvision
        {
            get
            {
                return specialProvision;
            }

            set
            {
                if (!string.Equals(specialProvision, value, StringComparison.Ordinal))
                {
                    // A null value is stored as an empty string. SpecialProvisions becomes an
                    // empty array for null, but a one-element array holding "" for an empty
                    // string.
                    specialProvision = value ?? string.Empty;

                    NotifyPropertyChanged("SpecialProvision");

                    // Example: "188; 230" becomes the array "188", "230" after splitting on
                    // semicolons and trimming.
                    SpecialProvisions = (value != null) ? (from item in value.Split(new Char[] { ';' }) select item.Trim()).ToArray() : new string[0];

                    // Runs last, so derived state is computed from both the stored string and the
                    // rebuilt array.
                    SetPropertyStates();
                }
            }
        }

        private string[] specialProvisions;

        /// <summary>
        /// Derived from SpecialProvision; assigning this directly does not update the stored
        /// string.
        /// </summary>
        [NotMapped]
        public string[] SpecialProvisions
        {
            get { return specialProvisions; }
            set
            {
                if (!Equals(specialProvisions, value))
                {
                    specialProvisions = value;
                    NotifyPropertyChanged("SpecialProvisions");
                }
            }
        }

        private DateTime? removed = null;

        [Column("DGLIST_REMOVED")]
        public DateTime? Removed
        {
            get { return removed; }
            set
            {
                if (!Equals(removed, value))
                {
                    removed = value;
                    NotifyPropertyChanged("Removed");
                }
            }
        }

        [NotMapped]
        [XmlIgnore]
        public bool IsStabilized
        {
            get
            {
                // Case-insensitive substring test against the localized name, so the result
                // follows the current shipping-paper language.
                return this.ProperShippingName.ToUpper().Contains(Resources.StabilizedExpression.ToUpper());
            }            
        }

        private bool? isRadioactive = null;

        [XmlIgnore]
        [NotMapped]
        public bool IsRadioactive
        {
            get
            {
                // Computed once on first read; later changes to Class or LabelList do not clear
                // the cached value within this class.
                if (isRadioactive == null)
                {
                    SetIsRadioactive();
                }

                return Convert.ToBoolean(isRadioactive);
            }
            private set
            {
                isRadioactive = value;
                NotifyPropertyChanged("IsRadioactive");
            }
        }

        private bool? isObject = null;

        [XmlIgnore]
        [NotMapped]
        public bool IsObject
        {
            get
            {
                // Computed once on first read from road data and cached like IsRadioactive.
                if (isObject == null)
                {
                    SetIsObject();
                }

                return Convert.ToBoolean(isObject);
            }
            private set
            {
                isObject = value;
                // Notifies the dependent CanHaveAlternativePackagingType before IsObject itself.
                NotifyPropertyChanged("CanHaveAlternativePackagingType");
                NotifyPropertyChanged("IsObject");
            }
        }

        [XmlIgnore]
        [NotMapped]
        public bool CanHaveAlternativePackagingType
        {
            get
            {
                // True only for goods treated as objects whose class number is "9"; a null Class
                // gives false.
                if (IsObject)
                {
                    return (Class?.Number == "9");
                }

                return false;
            }
        }

        private Unit applicableQuantityUnit;

        [XmlIgnore]
        [NotMapped]
        public Unit ApplicableQuantityUnit
        {
            get
            {
                // Computed on demand while the field is null, which may evaluate the
                // limited-quantity and air quantity getters.
                if (applicableQuantityUnit == null)
                {
                    SetApplicableQuantityUnit();
                }

                return applicableQuantityUnit;
            }
            private set
            {
                if (applicableQuantityUnit != value)
                {
                    applicableQuantityUnit = value;
                    NotifyPropertyChanged("ApplicableQuantityUnit");
                }
            }
        }

        /// <summary>
        /// Labels is assigned while LabelList is still null, which works only because an empty
        /// value skips label resolution. LabelList is then created before
        /// IsEnvironmentallyHazardous, whose true branch would append to it. SpecialProvision here
        /// also calls the derived SetPropertyStates.
        /// </summary>
        public DangerousGood()
        {
            TransportStatus = TransportState.NotSubjectOfRegulation;

            UnNumber = string.Empty;
            ProperShippingNameGerman = string.Empty;
            AdditionalDescriptionGerman = string.Empty;
            ProperShippingNameEnglish = string.Empty;
            AdditionalDescriptionEnglish = string.Empty;
            Class = null;
            PackingGroup = string.Empty;
            Labels = string.Empty;
            LabelList = new List<object>();
            IsEnvironmentallyHazardous = false;
            ExceptedQuantity = null;
            LimitedQuantity = string.Empty;
            SpecialProvision = string.Empty;
            Removed = null;
        }

        /// <summary>
        /// Builds one comma-separated line: "UN", the number and name, then the label expression,
        /// packing group and road tunnel code, each only when non-empty. For example: "UN 1234
        /// NAME, 3 (8), II, D/E". Class must be set, because the label expression reads
        /// Class.Number.
        /// </summary>
        public string GetShortDescription()
        {
            var sb = new System.Text.StringBuilder();
            if (this is DangerousGoodRoad || this is DangerousGoodRail)
            {
                sb.Append("UN " + UnNumber + " " + ProperShippingName);
            }
            else
            {
                sb.Append("UN " + UnNumber + " " + ProperShippingNameEnglish);
            }

            string labelsShippingExpression = GetDangerousGoodLabelsShippingExpression();
            if (!string.IsNullOrEmpty(labelsShippingExpression))
            {
                sb.Append(", " + labelsShippingExpression);
            }

            if (!string.IsNullOrEmpty(PackingGroup))
            {
                sb.Append(", " + PackingGroup);
            }

            if (!String.IsNullOrEmpty((this as DangerousGoodRoad)?.TunnelRestrictionCode ?? string.Empty))
            {
                sb.Append(", " + (this as DangerousGoodRoad).TunnelRestrictionCode);
            }

            return sb.ToString();
        }

        /// <summary>
        /// Takes ShippingPaperLayout.CustomTwoLetterLanguageCode, or the app configuration's code
        /// when that is empty, turns it into the culture's English name, and reads the property
        /// with that suffix by reflection. For example, "de" gives "German" and therefore
        /// ProperShippingNameGerman. A missing property or an empty value falls back to
        /// ProperShippingNameEnglish.
        /// </summary>
        private string GetProperShippingName()
        {
            System.Reflection.PropertyInfo property =
                typeof(T).GetProperty("ProperShippingName" +
                new CultureInfo(String.IsNullOrEmpty(ShippingPaperLayout.CustomTwoLetterLanguageCode) ?
                Configuration<AppConfiguration>.GetInstance().TwoLetterLanguageCode :
                ShippingPaperLayout.CustomTwoLetterLanguageCode).EnglishName);
            if (!string.IsNullOrEmpty((property != null) ? property.GetValue(this, null)?.ToString() : null))
            {
                return property.GetValue(this, null)?.ToString();
            }
            else
            {
                return ProperShippingNameEnglish;
            }
        }
        
        /// <summary>
        /// Uses the same language resolution as GetProperShippingName, reading
        /// AdditionalDescription plus the culture's English name and falling back to
        /// AdditionalDescriptionEnglish.
        /// </summary>
        public string GetAdditionalDescription()
        {
            // Here the custom code is used whenever it is not empty.
            System.Reflection.PropertyInfo property =
                typeof(T).GetProperty("AdditionalDescription" +
                new CultureInfo(String.IsNullOrEmpty(ShippingPaperLayout.CustomTwoLetterLanguageCode) ?
                Configuration<AppConfiguration>.GetInstance().TwoLetterLanguageCode :
                ShippingPaperLayout.CustomTwoLetterLanguageCode).EnglishName);

            if (!string.IsNullOrEmpty((property != null) ? property.GetValue(this, null)?.ToString() : null))
            {
                return property.GetValue(this, null)?.ToString();
            }
            else
            {
                return AdditionalDescriptionEnglish;
            }
        }

        /// <summary>
        /// Class must be set, because Class.Number is read without a null check.
        /// </summary>
        public string GetDangerousGoodLabelsShippingExpression(List<DangerousGoodLabel> AdditionalLabels = null)
        {
            // For class "1", every label found is kept; for other classes, labels with layout "13"
            // are dropped.
            List<DangerousGoodLabel> labels = Class.Number == "1" ?
                DangerousGoodLabel.FindDangerousGoodLabels(LabelList, true) :
                System.Linq.Enumerable.ToList(DangerousGoodLabel.FindDangerousGoodLabels(LabelList, true).Where(label => label.Layout != "13"));

            // Each extra label is appended only when no label with the same layout is already
            // present.
            if ((AdditionalLabels?.Count ?? 0) > 0)
            {
                foreach (DangerousGoodLabel additionalLabel in AdditionalLabels)
                {
                    if (labels.Find(label => label.Layout == additionalLabel.Layout) == null)
                    {
                        labels.Add(additionalLabel);
                    }
                }
            }

            // Class "7" returns the bare class number and ignores all labels, including the added
            // ones.
            if (Class.Number == "7")
            {
                return Class.Number;
            }

            // The first layout is the main entry, with "9A" shown as "9", and the rest follow in
            // parentheses. For example, layouts "9A", "8", "6.1" give "9 (8, 6.1)"; a single label
            // gives just its layout, and no labels give an empty string.
            return
                (labels.Count > 0 ? labels[0].Layout.Replace("9A", "9") : string.Empty) +
                (labels.Count > 1 ? " (" + string.Join(", ", (from label in labels.GetRange(1, labels.Count - 1) select label.Layout).ToArray()) + ")" : string.Empty);
        }

        /// <summary>
        /// Returns an empty Quantity without an excepted quantity. Otherwise it returns the inner
        /// amount in a unit built from ApplicableQuantityUnit's type and the excepted quantity's
        /// UnitDecade, which computes ApplicableQuantityUnit first if it is not cached.
        /// </summary>
        public Quantity GetExceptedQuantityOfInnerPackaging()
        {
            Quantity exceptedQuantityOfInnerPackaging = new Quantity();

            if (ExceptedQuantity != null)
            {
                exceptedQuantityOfInnerPackaging = new Quantity
                {
                    Number = (decimal)ExceptedQuantity.InnerQuantity,
                    Unit = Unit.Get(ApplicableQuantityUnit.Type, ExceptedQuantity.UnitDecade)
                };
            }

            return exceptedQuantityOfInnerPackaging;
        }

        public Quantity GetExceptedQuantityOfOuterPackaging()
        {
            // Unlike the inner version, the empty result here is created as a net-weight quantity.
            Quantity exceptedQuantityOfOuterPackaging = new Quantity(QuantityType.NetWeight);

            if (ExceptedQuantity != null)
            {
                exceptedQuantityOfOuterPackaging = new Quantity
                {
                    Number = (decimal)ExceptedQuantity.OuterQuantity,
                    Unit = Unit.Get(ApplicableQuantityUnit.Type, ExceptedQuantity.UnitDecade)
                };
            }

            return exceptedQuantityOfOuterPackaging;
        }
                
        /// <summary>
        /// The first space-separated token is the number, with a comma read as the decimal point,
        /// and the second token is the unit symbol. For example, "1,5 L" gives 1.5 with the unit
        /// found for "L". Empty text, "0" or a non-numeric first token yield the empty net-weight
        /// quantity.
        /// </summary>
        public Quantity GetLimitedQuantityOfInnerPackaging()
        {
            Quantity limitedQuantityOfInnerPackaging = new Quantity(QuantityType.NetWeight);

            if (!String.IsNullOrEmpty(LimitedQuantity) && LimitedQuantity != "0")
            {
                string[] tokens = LimitedQuantity.Split(new Char[] { ' ' });

                decimal number;
                if (decimal.TryParse(tokens[0].Replace(',', '.'), NumberStyles.Float, CultureInfo.InvariantCulture, out number))
                {
                    limitedQuantityOfInnerPackaging.Number = number;

                    Unit unit = Unit.Get(tokens[1]);
                    // The looked-up unit is kept only when it has a name in the current culture;
                    // otherwise the parsed number stays with the unit the quantity was created
                    // with.
                    if (!string.IsNullOrEmpty(unit.FullName.CurrentCulture))
                    {
                        limitedQuantityOfInnerPackaging.Unit = unit;
                    }
                }
            }

            return limitedQuantityOfInnerPackaging;
        }

        public Quantity GetLimitedQuantityOfOuterPackaging()
        {
            Quantity limitedQuantityOfOuterPackaging = GetLimitedQuantityOfInnerPackaging();
            // For goods that are not air goods, a positive inner limit becomes decimal.MaxValue
            // with the inner unit kept. Air goods keep the inner number, and empty limits stay
            // empty.
            if (limitedQuantityOfOuterPackaging.Number > 0 && !(this is DangerousGoodAir))
            {
                limitedQuantityOfOuterPackaging.Number = decimal.MaxValue;
            }

            return limitedQuantityOfOuterPackaging;
        }

        public Quantity GetLimitedQuantityGrossWeightOfOuterPackaging()
        {
            Quantity limitedQuantityGrossWeightOfOuterPackaging = new Quantity(QuantityType.GrossWeight);

            // The gross weight is set to 30 whenever LimitedQuantity has any text other than
            // "individual" or "forbidden", including "0"; otherwise the result stays empty.
            if (!String.IsNullOrEmpty(LimitedQuantity) && LimitedQuantity != "individual" && LimitedQuantity != "forbidden")
            {
                limitedQuantityGrossWeightOfOuterPackaging.Number = 30;
            }

            return limitedQuantityGrossWeightOfOuterPackaging;
        }
        
        /// <summary>
        /// Compares case-insensitively and ignores surrounding spaces, so " 188 " matches "188"; it
        /// relies on SpecialProvisions being non-null, as it is after construction.
        /// </summary>
        public bool HasSpecialProvision(string SpecialProvision)
        {
            return (from item in SpecialProvisions
                    where item.ToLower().Trim() == SpecialProvision.ToLower().Trim()
                    select item).Count() > 0;
        }

        /// <summary>
        /// The flag is reset to false, then set when Class is radioactive or when any label in
        /// LabelList belongs to a radioactive class; each step notifies through the private setter.
        /// </summary>
        private void SetIsRadioactive()
        {
            IsRadioactive = false;
            if (Class?.IsRadioctive ?? false)
            {
                IsRadioactive = true;
                return;
            }

            foreach (object labelObject in LabelList)
            {
                if ((labelObject as DangerousGoodLabel).Class?.IsRadioctive ?? false)
                {
                    IsRadioactive = true;
                }
            }
        }

        /// <summary>
        /// Road goods use their own IsDefinedAsObject; other modes look up the road equivalent
        /// through DangerousGoods.GetEquivalent and get false when there is none.
        /// </summary>
        private void SetIsObject()
        {
            if (this is DangerousGoodRoad)
            {
                IsObject = (this as DangerousGoodRoad)?.IsDefinedAsObject ?? false;
            }
            else
            {
                IsObject = (DangerousGoods.GetEquivalent(this as IDangerousGood, TransportMode.Road) as DangerousGoodRoad)?.IsDefinedAsObject ?? false;
            }
        }

        private void SetApplicableQuantityUnit()
        {
            // Air goods take the unit of the first non-zero quantity among net quantity per
            // package, its cargo-aircraft-only counterpart and the inner limited quantity, else
            // Unit.GetWeight(0).
            if (this is DangerousGoodAir)
            {
                DangerousGoodAir dangerousGoodAir = this as DangerousGoodAir;

                Quantity limitedQuantityOfInnerPackaging = GetLimitedQuantityOfInnerPackaging();
                Quantity netQuantityPerPackage = dangerousGoodAir.GetNetQuantityPerPackage();
                Quantity netQuantityPerPackageCargoAircraftOnly = dangerousGoodAir.GetNetQuantityPerPackageCargoAircraftOnly(false);

                if (netQuantityPerPackage.Number != decimal.Zero)
                {
                    ApplicableQuantityUnit = netQuantityPerPackage.Unit;
                }
                else if (netQuantityPerPackageCargoAircraftOnly.Number != decimal.Zero)
                {
                    ApplicableQuantityUnit = netQuantityPerPackageCargoAircraftOnly.Unit;
                }
                else if (limitedQuantityOfInnerPackaging.Number != decimal.Zero)
                {
                    ApplicableQuantityUnit = limitedQuantityOfInnerPackaging.Unit;
                }
                else
                {
                    ApplicableQuantityUnit = Unit.GetWeight(0);
                }
            }
            else if (this is DangerousGoodRoad)
            {
                // Road goods use the first symbol of ExemptionQuantityUnitSymbol; for example,
                // "kg;L" gives "kg".
                ApplicableQuantityUnit = Unit.Get((this as DangerousGoodRoad).ExemptionQuantityUnitSymbol.Split(new Char[] { ';' })[0]);
            }
            else
            {
                // Other modes need a road equivalent, because its exemption unit symbol is read
                // without a null check.
                ApplicableQuantityUnit = Unit.Get((DangerousGoods.GetEquivalent(this as IDangerousGood, TransportMode.Road) as DangerousGoodRoad).ExemptionQuantityUnitSymbol.Split(new Char[] { ';' })[0]);
            }
        }

        /// <summary>
        /// Joins the German-language fields with semicolons; a null Class or ExceptedQuantity
        /// leaves its segment empty.
        /// </summary>
        public override string ToString()
        {
            return string.Concat(
                UnNumber, "; ",
                ProperShippingNameGerman, "; ",
                AdditionalDescriptionGerman, "; ",
                Class?.ToString(), "; ",
                PackingGroup, "; ",
                ExceptedQuantity?.ToString(), "; ",
                LimitedQuantity);
        }

        /// <summary>
        /// The parameter shadows the UnNumber property, so only the argument filters the query.
        /// Only exactly four characters trigger GetList; any other length, including the empty
        /// default, returns null rather than an empty list. Reading IsRadioactive on each row
        /// computes and caches it there.
        /// </summary>
        public static List<DangerousGoodListEntry<T>> GetViewableEntries(string UnNumber = "")
        {
            if (UnNumber.Length == UNNUMBER_LENGTH)
            {
                return
                    (from dangerousGood in GetList(new Dictionary<string, object> { { "UnNumber", UnNumber } })
                     select new DangerousGoodListEntry<T>()
                     {
                         ID = (dangerousGood as IDangerousGood).ID,
                         ShortDescription = (dangerousGood as IDangerousGood).GetShortDescription(),
                         AdditionalDescription = (dangerousGood as IDangerousGood).GetAdditionalDescription(),
                         LabelList = (dangerousGood as IDangerousGood).LabelList,
                         IsRadioactive = (dangerousGood as IDangerousGood).IsRadioactive
                     }).ToList();
            }

            return null;
        }
    }

    /// <summary>
    /// Flat display row filled by GetViewableEntries; its strings default to empty and LabelList to
    /// a new list, so an entry built without data still has non-null members.
    /// </summary>
    public class DangerousGoodListEntry<T> where T : class
    {
        public int ID
        {
            get;
            set;
        }

        public string ShortDescription
        {
            get;
            set;
        } = "";

        public string AdditionalDescription
        {
            get;
            set;
        } = "";

        public List<object> LabelList
        {
            get;
            set;
        } = new List<object>();

        public bool IsRadioactive
        {
            get;
            set;
        }
    }
}
