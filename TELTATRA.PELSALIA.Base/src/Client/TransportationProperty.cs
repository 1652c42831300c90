/*
 * Holds the transport data for one product across four transport modes: road, rail, sea and air.
 * Each mode has a nullable ID and an object reference, and their setters keep the two in step and
 * raise change notifications only when a value really changes. DangerousGoods exposes the four
 * references as a list in road, rail, sea, air order, indexed by the TransportMode value cast to
 * int. SetDangerousGood fills a slot, resets the alternative shipping name, carries over the
 * environmental hazard and technical name, and can repeat this for equivalent goods in the other
 * modes. GetShipmentInfoDangerousGood combines the slot for one mode with the product's own
 * settings into the text for shipping papers.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;
using System.Text;
using System.Xml.Serialization;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Properties;
using TELTATRA.PELSALIA.Base.Regulations;

namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// Entity with change notification from EntityObject; the per-mode object properties are
    /// NotMapped, so only the ID fields and plain values are meant to be persisted.
    /// </summary>
    public class TransportationProperty : EntityObject<TransportationProperty>
    {
        #region Fields
        /// <summary>
        /// Each mode keeps an ID/object pair; writing either property updates the other, so do not
        /// assign these fields directly outside the property setters.
        /// </summary>
        private int? dangerousGoodRoadID;
        private DangerousGoodRoad dangerousGoodRoad;
        private int? dangerousGoodRailID;
        private DangerousGoodRail dangerousGoodRail;
        private int? dangerousGoodSeaID;
        private DangerousGoodSea dangerousGoodSea;
        private int? dangerousGoodAirID;
        private DangerousGoodAir dangerousGoodAir;
        private int _mTechnicalNameId;
        private LanguageStringClient4 _mTechnicalName;
        private bool _mUseAlternativeProperShippingName;
        private int _mAlternativeProperShippingNameId;
        private LanguageStringClient4 _mAlternativeProperShippingName;
        private bool isEnvironmentallyHazardous;
        private bool _mIsLithiumBatteryShipmentModeIB;
        private bool _mHasNoFlashpoint;
        private decimal _mTransportIndex;
        private ChemicalForms _mChemicalForm;
        /// <summary>
        /// Semicolon-separated label codes; writing it through the property rebuilds
        /// _mAdditionalLabelList.
        /// </summary>
        private string _mAdditionalLabels = string.Empty;
        // the _mAdditionalLabelList is not stored in DB Table - and is not Collection from joined objects
        // therefore it's fields is stored as NotMapped with AdditionalLabels
        private List<DangerousGoodLabel> _mAdditionalLabelList = new List<DangerousGoodLabel>();
        /// <summary>
        /// New instances start at StandardTransportTemperature.
        /// </summary>
        private decimal _mTransportTemperature = StandardTransportTemperature;
        private string _mTransportAuthorizationApproval = string.Empty;
        private string _mSegregationGroup = string.Empty;
        private string _mActivity = string.Empty;
        private string _mPackageCategory = string.Empty;

        /// <summary>
        /// Default value for TransportTemperature. It is public static and not readonly, so
        /// changing it affects only instances created afterwards.
        /// </summary>
        public static decimal StandardTransportTemperature = new decimal(20);

        #endregion Fields

        #region Properties

        /// <summary>
        /// Setting a non-null ID loads the matching road object through DangerousGoodRoad.Get. Only
        /// "DangerousGoodRoadID" is notified, not the object or DangerousGoods.
        /// </summary>
        public int? DangerousGoodRoadID
        {
            get { return dangerousGoodRoadID; }
            set
            {
                if (Nullable.Equals(dangerousGoodRoadID, value)) return;
                dangerousGoodRoadID = value;
                NotifyPropertyChanged("DangerousGoodRoadID");
                if (value.HasValue)
                {
                    dangerousGoodRoad = DangerousGoodRoad.Get(value);
                }
            }
        }

        /// <summary>
        /// DoNotCopy and NotMapped keep the loaded object out of copying and mapping;
        /// DangerousGoodRoadID is the stored key.
        /// </summary>
        [DoNotCopy]
        [NotMapped]
        public DangerousGoodRoad DangerousGoodRoad
        {
            get { return dangerousGoodRoad; }
            set
            {
                if (object.Equals(dangerousGoodRoad, value)) return;
                dangerousGoodRoad = value;
                // "DangerousGoods" is raised first because the combined list reads this field. The
                // object's own name is raised only when its ID differs from the stored one, and
                // the ID is then updated to match, or to null when the value is null.
                NotifyPropertyChanged("DangerousGoods");
                if (dangerousGoodRoadID != value?.ID)
                {
                    dangerousGoodRoadID = value?.ID;
                    NotifyPropertyChanged("DangerousGoodRoad");
                }
            }
        }

        /// <summary>
        /// Same ID-to-object loading as DangerousGoodRoadID, using DangerousGoodRail.Get.
        /// </summary>
        public int? DangerousGoodRailID
        {
            get { return dangerousGoodRailID; }
            set
            {
                if (Nullable.Equals(dangerousGoodRailID, value)) return;
                dangerousGoodRailID = value;
                NotifyPropertyChanged("DangerousGoodRailID");
                if (value.HasValue)
                {
                    dangerousGoodRail = DangerousGoodRail.Get(value);
                }
            }
        }

        /// <summary>
        /// Same pairing as DangerousGoodRoad: assigning null also clears DangerousGoodRailID
        /// through value?.ID.
        /// </summary>
        [DoNotCopy]
        [NotMapped]
        public DangerousGoodRail DangerousGoodRail
        {
            get { return dangerousGoodRail; }
            set
            {
                if (object.Equals(dangerousGoodRail, value)) return;
                dangerousGoodRail = value;
                NotifyPropertyChanged("DangerousGoods");
                if (dangerousGoodRailID != value?.ID)
                {
                    dangerousGoodRailID = value?.ID;
                    NotifyPropertyChanged("DangerousGoodRail");
                }
            }
        }

        /// <summary>
        /// Same ID-to-object loading as the road slot, using DangerousGoodSea.Get.
        /// </summary>
        public int? DangerousGoodSeaID
        {
            get { return dangerousGoodSeaID; }
            set
            {
                if (Nullable.Equals(dangerousGoodSeaID, value)) return;
                dangerousGoodSeaID = value;
                NotifyPropertyChanged("DangerousGoodSeaID");
                if (value.HasValue)
                {
                    dangerousGoodSea = DangerousGoodSea.Get(value);
                }
            }
        }

        /// <summary>
        /// The sea object is also read by IsTechnicalNameRequired and by the segregation group text
        /// in GetShipmentInfoDangerousGood.
        /// </summary>
        [DoNotCopy]
        [NotMapped]
        public DangerousGoodSea DangerousGoodSea
        {
            get { return dangerousGoodSea; }
            set
            {
                if (object.Equals(dangerousGoodSea, value)) return;
                dangerousGoodSea = value;
                NotifyPropertyChanged("DangerousGoods");
                if (dangerousGoodSeaID != value?.ID)
                {
                    dangerousGoodSeaID = value?.ID;
                    NotifyPropertyChanged("DangerousGoodSea");
                }
            }
        }

        /// <summary>
        /// Same ID-to-object loading as the road slot, using DangerousGoodAir.Get.
        /// </summary>
        public int? DangerousGoodAirID
        {
            get { return dangerousGoodAirID; }
            set
            {
                if (Nullable.Equals(dangerousGoodAirID, value)) return;
                dangerousGoodAirID = value;
                NotifyPropertyChanged("DangerousGoodAirID");
                if (value.HasValue)
                {
                    dangerousGoodAir = DangerousGoodAir.Get(value);
                }
            }
        }

        /// <summary>
        /// Same pairing as the road slot; the air slot is the fallback answer of
        /// GetPrimaryTransportMode.
        /// </summary>
        [DoNotCopy]
        [NotMapped]
        public DangerousGoodAir DangerousGoodAir
        {
            get { return dangerousGoodAir; }
            set
            {
                if (object.Equals(dangerousGoodAir, value)) return;
                dangerousGoodAir = value;
                NotifyPropertyChanged("DangerousGoods");
                if (dangerousGoodAirID != value?.ID)
                {
                    dangerousGoodAirID = value?.ID;
                    NotifyPropertyChanged("DangerousGoodAir");
                }
            }
        }

        /// <summary>
        /// A new read-only list is built on every read, so it always has exactly four entries, with
        /// null for unset modes. Index 0 is road, 1 rail, 2 sea and 3 air, matching the casts of
        /// TransportMode used by the methods below.
        /// </summary>
        [NotMapped]
        public ReadOnlyCollection<IDangerousGood> DangerousGoods
        {
            get
            {
                return new List<IDangerousGood> { DangerousGoodRoad, DangerousGoodRail, DangerousGoodSea, DangerousGoodAir }.AsReadOnly();
            }
        }

        public int TechnicalNameId
        {
            get { return _mTechnicalNameId; }
            set
            {
                if (_mTechnicalNameId == value) return;
                _mTechnicalNameId = value;
                NotifyPropertyChanged("TechnicalNameId");
            }
        }

        /// <summary>
        /// Holds the technical name in several languages; SetTechnicalName writes the same text
        /// into all of them, so this must be non-null first (GetNew creates it).
        /// </summary>
        public virtual LanguageStringClient4 TechnicalName
        {
            get { return _mTechnicalName; }
            set
            {
                if (object.Equals(_mTechnicalName, value)) return;
                _mTechnicalName = value;
                NotifyPropertyChanged("TechnicalName");
            }
        }

        /// <summary>
        /// When true, GetProperShippingName and GetShipmentInfoDangerousGood prefer
        /// AlternativeProperShippingName over the dangerous good's own name; SetDangerousGood
        /// resets it to false.
        /// </summary>
        public bool UseAlternativeProperShippingName
        {
            get { return _mUseAlternativeProperShippingName; }
            set
            {
                if (_mUseAlternativeProperShippingName == value) return;
                _mUseAlternativeProperShippingName = value;
                NotifyPropertyChanged("UseAlternativeProperShippingName");
            }
        }

        public int AlternativeProperShippingNameId
        {
            get { return _mAlternativeProperShippingNameId; }
            set
            {
                if (_mAlternativeProperShippingNameId == value) return;
                _mAlternativeProperShippingNameId = value;
                NotifyPropertyChanged("AlternativeProperShippingNameId");
            }
        }

        public virtual LanguageStringClient4 AlternativeProperShippingName
        {
            get { return _mAlternativeProperShippingName; }
            set
            {
                if (object.Equals(_mAlternativeProperShippingName, value)) return;
                _mAlternativeProperShippingName = value;
                NotifyPropertyChanged("AlternativeProperShippingName");
            }
        }

        /// <summary>
        /// The string is the persisted form of the labels and the list is rebuilt from it on every
        /// change.
        /// </summary>
        public string AdditionalLabels
        {
            get { return _mAdditionalLabels; }
            set
            {
                if (string.Equals(_mAdditionalLabels, value, StringComparison.Ordinal)) return;
                _mAdditionalLabels = value;
                NotifyPropertyChanged("AdditionalLabels");
                // The existing list instance is cleared in place, so any list previously given to
                // AdditionalLabelList is emptied as well.
                AdditionalLabelList?.Clear();
                if (!string.IsNullOrEmpty(value))
                {
                    // Each part is trimmed before lookup, so "x; y" looks up "x" and "y". Codes
                    // for which DangerousGoodLabel.Get returns null are dropped silently, and an
                    // empty or null string leaves the list empty.
                    foreach (string labelCode in _mAdditionalLabels.Split(';'))
                    {
                        DangerousGoodLabel label = DangerousGoodLabel.Get(labelCode.Trim());
                        if (label != null)
                        {
                            AdditionalLabelList.Add(label);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// XmlIgnore and NotMapped keep the list out of serialization and storage. Assigning a list
        /// here does not update AdditionalLabels, so the string is the value that survives.
        /// </summary>
        [NotMapped]
        [XmlIgnore]
        public List<DangerousGoodLabel> AdditionalLabelList
        {
            get { return _mAdditionalLabelList; }
            set
            {
                if (object.Equals(_mAdditionalLabelList, value)) return;
                _mAdditionalLabelList = value;
                NotifyPropertyChanged("AdditionalLabelList");
            }
        }

        /// <summary>
        /// Turning the flag on is always accepted. Turning it off is refused, without any
        /// notification, while any assigned dangerous good is itself environmentally hazardous.
        /// Example: with a hazardous sea good set, assigning false leaves the flag true.
        /// </summary>
        public bool IsEnvironmentallyHazardous
        {
            get { return isEnvironmentallyHazardous; }
            set
            {
                if (isEnvironmentallyHazardous == value) return;
                // The scan runs only for a false value, and null slots count as not hazardous.
                bool hasHazardousDangerousGood = false;
                if (!value)
                {
                    foreach (IDangerousGood dangerousGood in DangerousGoods)
                    {
                        if (dangerousGood?.IsEnvironmentallyHazardous ?? false)
                        {
                            hasHazardousDangerousGood = true;
                            break;
                        }
                    }
                }
                if (value || !hasHazardousDangerousGood)
                {
                    isEnvironmentallyHazardous = value;
                    NotifyPropertyChanged("IsEnvironmentallyHazardous");
                }
            }
        }

        public bool IsLithiumBatteryShipmentModeIB
        {
            get { return _mIsLithiumBatteryShipmentModeIB; }
            set
            {
                if (_mIsLithiumBatteryShipmentModeIB == value) return;
                _mIsLithiumBatteryShipmentModeIB = value;
                NotifyPropertyChanged("IsLithiumBatteryShipmentModeIB");
            }
        }

        public bool HasNoFlashpoint
        {
            get { return _mHasNoFlashpoint; }
            set
            {
                if (_mHasNoFlashpoint == value) return;
                _mHasNoFlashpoint = value;
                NotifyPropertyChanged("HasNoFlashpoint");
            }
        }

        /// <summary>
        /// The value is compared with decimal.Equals, so 20 and 20.0 count as equal and raise no
        /// notification.
        /// </summary>
        public decimal TransportTemperature
        {
            get { return _mTransportTemperature; }
            set
            {
                if (decimal.Equals(_mTransportTemperature, value)) return;
                _mTransportTemperature = value;
                NotifyPropertyChanged("TransportTemperature");
            }
        }

        public string TransportAuthorizationApproval
        {
            get { return _mTransportAuthorizationApproval; }
            set
            {
                if (string.Equals(_mTransportAuthorizationApproval, value, StringComparison.Ordinal)) return;
                _mTransportAuthorizationApproval = value;
                NotifyPropertyChanged("TransportAuthorizationApproval");
            }
        }

        public string SegregationGroup
        {
            get { return _mSegregationGroup; }
            set
            {
                if (string.Equals(_mSegregationGroup, value, StringComparison.Ordinal)) return;
                _mSegregationGroup = value;
                NotifyPropertyChanged("SegregationGroup");
            }
        }

        public string Activity
        {
            get { return _mActivity; }
            set
            {
                if (string.Equals(_mActivity, value, StringComparison.Ordinal)) return;
                _mActivity = value;
                NotifyPropertyChanged("Activity");
            }
        }

        public string PackageCategory
        {
            get { return _mPackageCategory; }
            set
            {
                if (string.Equals(_mPackageCategory, value, StringComparison.Ordinal)) return;
                _mPackageCategory = value;
                NotifyPropertyChanged("PackageCategory");
            }
        }

        /// <summary>
        /// Also compared with decimal.Equals, so a change only in scale does not notify.
        /// </summary>
        public decimal TransportIndex
        {
            get { return _mTransportIndex; }
            set
            {
                if (decimal.Equals(_mTransportIndex, value)) return;
                _mTransportIndex = value;
                NotifyPropertyChanged("TransportIndex");
            }
        }

        /// <summary>
        /// Defaults to ChemicalForms.undefined (0) for new instances.
        /// </summary>
        public ChemicalForms ChemicalForm
        {
            get { return _mChemicalForm; }
            set
            {
                if (_mChemicalForm == value) return;
                _mChemicalForm = value;
                NotifyPropertyChanged("ChemicalForm");
            }
        }

        #endregion Properties

        #region Constructors

        public TransportationProperty()
        { 
            DangerousGoodRoad = null;
            DangerousGoodRail = null;
            DangerousGoodSea = null;
            DangerousGoodAir = null;
        }

        /// <summary>
        /// Hides the base GetNew so that both language strings exist. SetTechnicalName and
        /// SetDangerousGood call SetAll on them, and those calls need non-null objects.
        /// </summary>
        public static new TransportationProperty GetNew()
        {
            return new TransportationProperty { TechnicalName = LanguageStringClient4.GetNew(), AlternativeProperShippingName = LanguageStringClient4.GetNew() };
        }

        #endregion Constructors

        #region Methods

        /// <summary>
        /// Tests if no dangerous good reference is set and the item can be deleted in the database.
        /// </summary>
        /// <returns></returns>
        public bool AreAllUnset()
        {
            // Returns true only when all four object slots are null; the ID fields are not
            // checked.
            return DangerousGoodRoad == null && DangerousGoodRail == null && DangerousGoodSea == null && DangerousGoodAir == null;
        } 


        /// <summary>
        /// Test if an object is set for the Dangerous Good for a transportation mode.
        /// </summary>
        /// <param name="TransportMode">The TransportationMode to test for an object</param>
        /// <returns>True if IsObject is true. False in all other situations.</returns>
        public bool IsDangerousGoodObject(TransportMode TransportMode)
        {
            // Returns false both for an empty slot and for a good whose IsObject is false.
            return DangerousGoods[(int)TransportMode]?.IsObject ?? false;
        }

        /// <summary>
        /// Get proper shipping name by transport mode.
        /// If the alternative shipping name is used, it is taken in the current culture for road and rail and in english otherwise.
        /// </summary>
        /// <param name="TransportMode"></param>
        /// <returns></returns>
        public string GetProperShippingName(TransportMode TransportMode)
        {
            // The alternative name is taken even when it is empty; only
            // GetShipmentInfoDangerousGood falls back on an empty alternative.
            if (UseAlternativeProperShippingName)
            {
                // The comparison is on enum order, so modes before Sea (road and rail in this
                // list's order) use the current culture and sea and air use English.
                if (TransportMode < TransportMode.Sea)
                {
                    return AlternativeProperShippingName.CurrentCulture;
                }
                else
                {
                    return AlternativeProperShippingName.English;
                }
            }
            else
            {
                // Without the alternative name, an unset slot yields an empty string rather than
                // null.
                var t = DangerousGoods[(int)TransportMode];
                return t?.ProperShippingName ?? string.Empty;
            }
        }

        /// <summary>
        /// Returns the primary transport mode in the order Road, Rail, Sea, Air
        /// </summary>
        /// <returns></returns>
        public TransportMode GetPrimaryTransportMode()
        {
            // Checks road, then rail, then sea. Air is returned when none of these is set,
            // including when no good is set at all.
            return DangerousGoodRoad != null ? TransportMode.Road
                : DangerousGoodRail != null ? TransportMode.Rail
                : DangerousGoodSea != null ? TransportMode.Sea
                : TransportMode.Air;
        }

        /// <summary>
        /// With AllTransportMode, all four slots are cleared and TransportMode is ignored.
        /// Otherwise only the given slot is cleared, road by default. Clearing a slot through its
        /// object setter also nulls the matching ID.
        /// </summary>
        public void RemoveDangerousGood(SetDangerousGoodMode Mode, TransportMode TransportMode = TransportMode.Road)
        {
            if (Mode == SetDangerousGoodMode.AllTransportMode)
            {
                DangerousGoodRoad = null;
                DangerousGoodRail = null;
                DangerousGoodSea = null;
                DangerousGoodAir = null;

                return;
            }

            if (TransportMode == TransportMode.Road) { DangerousGoodRoad = null; }
            else if (TransportMode == TransportMode.Rail) { DangerousGoodRail = null; }
            else if(TransportMode == TransportMode.Sea) { DangerousGoodSea = null; }
            else if(TransportMode == TransportMode.Air) { DangerousGoodAir = null; }
        }

        /// <summary>
        /// Set a road, rail, sea or air dangerous good.
        /// </summary>
        /// <param name="DangerousGood">The dangerous good. Null will be ignored.</param>
        /// <param name="Mode">The set mode. Default is: SingleTransportMode.</param>
        public void SetDangerousGood(IDangerousGood DangerousGood, string TechnicalName = "",
            SetDangerousGoodMode Mode = SetDangerousGoodMode.SingleTransportMode)
        {
            // Also absorbs null results from DangerousGoods.GetEquivalent in the all-modes
            // recursion below.
            if (DangerousGood == null) return;
            // An empty slot compares as ID 0. If the same good is already set, the method returns
            // before anything is reset, and it also skips filling the other modes.
            if (DangerousGood.ID == (DangerousGoods[(int)DangerousGood.GetTransportMode()]?.ID ?? 0)) return;
            
            #region Set Dangerous Good for single transport mode

            // The slot is chosen by the exact runtime type or its direct base type. A type derived
            // two levels down matches no branch, and no slot is assigned, but the steps after this
            // still run.
            Type t = DangerousGood.GetType();
            if(t == typeof(DangerousGoodRoad) || t.BaseType == typeof(DangerousGoodRoad)) { DangerousGoodRoad = DangerousGood as DangerousGoodRoad; }
            else if(t == typeof(DangerousGoodRail) || t.BaseType == typeof(DangerousGoodRail)) { DangerousGoodRail = DangerousGood as DangerousGoodRail; }
            else if(t == typeof(DangerousGoodSea) || t.BaseType == typeof(DangerousGoodSea)) { DangerousGoodSea = DangerousGood as DangerousGoodSea; }
            else if(t == typeof(DangerousGoodAir) || t.BaseType == typeof(DangerousGoodAir)) { DangerousGoodAir = DangerousGood as DangerousGoodAir; }
            // Assigning a new good discards any alternative shipping name in all languages.
            UseAlternativeProperShippingName = false;
            AlternativeProperShippingName.SetAll(string.Empty);
            // Goes through the property setter, so a false value is refused while any assigned
            // good, including the one just set, is hazardous.
            if (IsEnvironmentallyHazardous != DangerousGood.IsEnvironmentallyHazardous)
            {
                IsEnvironmentallyHazardous = DangerousGood.IsEnvironmentallyHazardous;
            }
            // The technical name is overwritten in every language, to an empty string when no name
            // is passed.
            SetTechnicalName(TechnicalName);

            #endregion Set Dangerous Good for single transport mode

            #region Set Dangerous Goods for additional transport modes

            if (Mode == SetDangerousGoodMode.AllTransportMode)
            {
                // Loops over every TransportMode value except the mode of the good just set. Each
                // call uses SingleTransportMode, so the recursion goes only one level deep.
                foreach (var tm in Enum.GetValues(typeof(TransportMode)).Cast<TransportMode>().Where(tm => tm != DangerousGood.GetTransportMode()))
                {
                    // Modes with no equivalent get null here, which the first check ignores.
                    SetDangerousGood(Regulations.DangerousGoods.GetEquivalent(DangerousGood, tm), TechnicalName, SetDangerousGoodMode.SingleTransportMode);
                }
            }

            #endregion Set Dangerous Goods for additional transport modes
        }

        /// <summary>
        /// Sets the equivalent Dangerous Good for a transport mode and source transport mode.
        /// </summary>
        /// <param name="SourceTransportMode">The source transport mode.</param>
        /// <param name="TargetTransportMode">The target transport mode.</param>
        public void SetEquivalentDangerousGood(TransportMode SourceTransportMode, TransportMode TargetTransportMode)
        {
            // An empty source slot leaves the target untouched.
            if (DangerousGoods[(int)SourceTransportMode] == null) { return; }

            // The technical name passed on is read in the source mode's language: the current
            // culture for road and rail, English for sea and air. SetDangerousGood then writes
            // that text into all languages.
            SetDangerousGood(Regulations.DangerousGoods.GetEquivalent(DangerousGoods[(int)SourceTransportMode], TargetTransportMode), SourceTransportMode < TransportMode.Sea ? TechnicalName.CurrentCulture : TechnicalName.English, SetDangerousGoodMode.SingleTransportMode);
        }

        /// <summary>
        /// Sets the Specific Chemical Technical Name for all four languages.
        /// </summary>
        /// <param name="TechnicalName">The technical name.</param>
        public void SetTechnicalName(string TechnicalName)
        {
            // Because every language gets the same text, any earlier per-language technical names
            // are lost.
            this.TechnicalName.SetAll(TechnicalName);
        }

        /// <summary>
        /// Gets a value whether the Specific Chemical Technical Name has to be set.
        /// For sea transport, the Specific Chemical Technical Name has a special treatment:
        /// For a dangerous goods with the environmentally hazard sign KMU the Specific Chemical Technical Name has to be set,
        /// in other cases, the environmentally haard sign KMU does not matter.
        /// </summary>
        /// <returns>True, if marked, false otherwise.</returns>
        public bool IsTechnicalNameRequired()
        {
            // A technical name is required when any assigned good requires it. For sea it is also
            // required when the product is marked environmentally hazardous but the sea good
            // itself is not.
            return (DangerousGoodRoad != null && DangerousGoodRoad.IsTechnicalNameRequired)
                || (DangerousGoodRail != null && DangerousGoodRail.IsTechnicalNameRequired)
                || (DangerousGoodSea != null && DangerousGoodSea.IsTechnicalNameRequired)
                || (DangerousGoodSea != null && IsEnvironmentallyHazardous && DangerousGoodSea.IsEnvironmentallyHazardous == false)
                || (DangerousGoodAir != null && DangerousGoodAir.IsTechnicalNameRequired);
        }

        public bool IsTechnicalNameRequired(TransportMode TransportMode)
        {
            // Per-mode version of the same rule. For an empty sea slot, the comparison with false
            // is not true, so the extra sea rule does not apply.
            return (DangerousGoods[(int)TransportMode]?.IsTechnicalNameRequired ?? false) || (TransportMode == TransportMode.Sea && IsEnvironmentallyHazardous && DangerousGoods[(int)TransportMode]?.IsEnvironmentallyHazardous == false);
        }

        public ShipmentInfoDangerousGood GetShipmentInfoDangerousGood(TransportMode TransportMode)
        {
            // The result type depends on the mode. Later steps read dg without a null check, so a
            // dangerous good must be set for the requested mode.
            var sidg = default(ShipmentInfoDangerousGood);
            var dg = DangerousGoods[(int)TransportMode];
            switch (TransportMode)
            {
                case TransportMode.Road: { sidg = new ShipmentInfoDangerousGoodRoad(); break; }
                case TransportMode.Rail: { sidg = new ShipmentInfoDangerousGoodRail(); break; }
                case TransportMode.Sea: { sidg = new ShipmentInfoDangerousGoodSea(); break; }
                case TransportMode.Air: { sidg = new ShipmentInfoDangerousGoodAir(); break; }
            }
            // The number gets the prefix "ID " when it equals "8000" and "UN " otherwise, for
            // example "UN 1203".
            sidg.UnNumber = dg.UnNumber == "8000" ? "ID " + dg.UnNumber : "UN " + dg.UnNumber;

            StringBuilder pn = new StringBuilder();
            // The German name is searched for the upper-cased resource expressions, but the hot
            // prefix is added only when dg is a sea good.
            if ( // Check if Proper Shipping Name shows Heated or Molten
                dg.ProperShippingNameGerman.Contains(Resources.HeatedExpression.ToUpper()) || dg.ProperShippingNameGerman.Contains(Resources.MoltenExpression.ToUpper()))
            {
                if (dg is DangerousGoodSea) { pn.Append(Resources.ShippingPaperText_IsHot.ToUpper() + " "); }
            }
            // The alternative name is used only when the flag is set and the text for this mode is
            // not empty; otherwise the good's own name is used.
            if (UseAlternativeProperShippingName & !string.IsNullOrEmpty(AlternativeProperShippingName.Get(TransportMode)))
            {
                pn.Append(AlternativeProperShippingName.Get(TransportMode));
            }
            else if(TransportMode >= TransportMode.Sea)
            {
                // Sea and air fall back to the English name of the good; road and rail use
                // ProperShippingName.
                pn.Append(dg.ProperShippingNameEnglish);
            }
            else
            {
                pn.Append(dg.ProperShippingName);
            }
            // Example: a road good that requires a technical name, with "X" in the current
            // culture, gives "NAME (X)".
            if (IsTechnicalNameRequired(TransportMode))
            {
                // The whitespace check also covers the empty case. For road or rail with a blank
                // current-culture name, control falls to the English branch, so the English text
                // is still appended when present.
                if ((dg is DangerousGoodRoad || dg is DangerousGoodRail) 
                    && !string.IsNullOrEmpty(TechnicalName.CurrentCulture)
                    && !string.IsNullOrWhiteSpace(TechnicalName.CurrentCulture))
                {
                    pn.Append(" (" + TechnicalName.CurrentCulture + ")");
                }
                else if (!string.IsNullOrEmpty(TechnicalName.English) && !string.IsNullOrWhiteSpace(TechnicalName.English))
                {
                    pn.Append(" (" + TechnicalName.English + ")");
                }
            }
            sidg.ProperShippingName = pn.ToString();
            // The product's extra labels are passed on, so the label text depends on
            // AdditionalLabels having been parsed.
            sidg.Labels = dg.GetDangerousGoodLabelsShippingExpression(AdditionalLabelList);
            sidg.PackingGroup = dg.PackingGroup;

            // Mode-specific fields are read from the typed fields, which hold the same objects
            // that DangerousGoods returned for dg.
            if (dg is DangerousGoodRoad) 
            {
                (sidg as ShipmentInfoDangerousGoodRoad).TunnelRestrictionCode = dangerousGoodRoad?.TunnelRestrictionCode ?? string.Empty;
                (sidg as ShipmentInfoDangerousGoodRoad).TransportCategory = dangerousGoodRoad?.TransportCategory ?? string.Empty;
            }
            if (dg is DangerousGoodRail) 
            {
                (sidg as ShipmentInfoDangerousGoodRail).HazardNumber = dangerousGoodRail?.HazardNumber ?? string.Empty;
            }
            // A SegregationGroup that parses to a non-zero integer is treated as an ID and looked
            // up. Text such as "4a", or "0", falls back to the sea good's own segregation group
            // text.
            if (dg is DangerousGoodSea) 
            {
                (sidg as ShipmentInfoDangerousGoodSea).EmsCode = dangerousGoodSea?.EmsCode ?? string.Empty;
                (sidg as ShipmentInfoDangerousGoodSea).StowageAndHandling = dangerousGoodSea?.StowageAndHandling ?? string.Empty;
                // Gibt es SegregationGroup als ID eingegeben, kann string baut werden, ansonsten liegt SegregationGroup im Format 4a bzw. 6.2
                int sgID = int.TryParse(SegregationGroup, out int sg) ? sg : 0;
                (sidg as ShipmentInfoDangerousGoodSea).SegregationGroup = sgID != 0 ? Regulations.SegregationGroup.Get(sgID)?.GetShippingPaperText() ?? string.Empty : dangerousGoodSea?.GetSegregationGroup(true) ?? string.Empty;
            }
            // Only the fields belonging to dg's mode are filled; the other subtype fields are left
            // at their defaults.
            return sidg;
        }
        #endregion Methods

        #region Enums
        /// <summary>
        /// Stored as its integer value; 0 (undefined) is the default for new instances.
        /// </summary>
        public enum ChemicalForms
        {
            undefined = 0,
            neutral = 1,
            acid = 2,
            basic = 3,
            unknown = 4

        }
        /// <summary>
        /// SingleTransportMode touches one slot. AllTransportMode clears every slot in
        /// RemoveDangerousGood, and fills equivalents for the other modes in SetDangerousGood.
        /// </summary>
        public enum SetDangerousGoodMode { SingleTransportMode, AllTransportMode };

        #endregion Enums
    }
}
