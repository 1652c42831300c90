/*
 * Wraps an article item model as a flat set of bindable properties covering localized texts,
 * hazardous-substance data, dangerous-good transport settings, the packaging closure and
 * quantities, and raises PropertyChanged for them. Most setters compare with the current value
 * first, then write through to the nested model object and raise the change. The constructor fills
 * the lists and derived flags in a fixed order and subscribes to the model's nested change events
 * last, so edits made elsewhere reach the view under this class's property names.
 * SetDangerousGood, SetQuantityProperties and SetPackagingUnCodes recompute the cached enabled,
 * mandatory and optional flags and code lists after dangerous goods, closure or quantities change.
 * Some flags are fields written only by these methods; others are computed on every read.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.Linq;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;

namespace TELTATRA.PELSALIA.OBDALIO.View.Models
{
    /// <summary>
    /// ViewModel-Klasse für <see cref="ArticleItem"/>
    /// </summary>
    public class ArticleItemViewModel : INotifyPropertyChanged
    {
        /// <summary>
        /// Every property reads and writes through this model; it is assigned once in the
        /// constructor and the class never replaces it, so the subscriptions made in
        /// SetNotifications stay tied to this instance.
        /// </summary>
        public ArticleItem ArticleItemModel { get; protected set; }

        /// <summary>
        /// Setup order matters: the dangerous-good flags and closure defaults must exist before the
        /// UN codes and quantity flags are derived from them. No one can have subscribed to
        /// PropertyChanged yet, so the notifications raised by the setters called here have no
        /// listeners.
        /// </summary>
        public ArticleItemViewModel(ArticleItem ArticleItem)
        {
            this.ArticleItemModel = ArticleItem;
            // Builds the segregation group choices before anything reads SegregationGroups.
            this.SetListProperties();
            this.SetDangerousGoodProperties();
            // A model ID of 0 is treated as a new item and gets the first entry of ClosureTypes as
            // its closure type; the field initializer has already filled that list, and an empty
            // list would throw here.
            if (this.ArticleItemModel.ID == 0)
                this.ClosureType = this.ClosureTypes[0];
            // Called unconditionally because the ClosureType setter only recomputes codes when the
            // value actually changes, and existing items skip the default above.
            this.SetPackagingUnCodes();
            // Quantity flags start out computed for the model's primary transport mode; later
            // calls through SetDangerousGood use the mode passed in instead.
            this.SetQuantityProperties(ArticleItemModel.TransportationProperty.GetPrimaryTransportMode());
            // Subscribed last so the setup steps above do not trigger the forwarding handlers. The
            // handlers are anonymous lambdas, so they cannot be detached later, and the nested
            // model objects keep this view model reachable as long as they live.
            this.SetNotifications();
        }

        private void SetListProperties()
        {
            // The leading empty string gives the user a way to choose no segregation group.
            var items = new List<string> { string.Empty };
            // Entries are turned into strings because the selection is compared with and stored as
            // a plain string in the SegregationGroup property.
            items.AddRange(TELTATRA.PELSALIA.Base.Regulations.SegregationGroup.GetList().Select(item => item.ToString()));
            this.SegregationGroups = items.ToArray();
        }

        private void SetNotifications()
        {
            // Changes to the localized name, whatever their source, are raised under this class's
            // property name so bindings to Name refresh.
            this.ArticleItemModel.Name.PropertyChanged += (sender, args) => this.NotifyPropertyChanged("Name");
            this.ArticleItemModel.Description1.PropertyChanged += (sender, args) => this.NotifyPropertyChanged("Description1");
            this.ArticleItemModel.Description2.PropertyChanged += (sender, args) => this.NotifyPropertyChanged("Description2");
            this.ArticleItemModel.TransportationProperty.PropertyChanged += OnTransportationPropertyChanged;
            this.ArticleItemModel.TransportationProperty.AlternativeProperShippingName.PropertyChanged += (sender, args) => this.NotifyPropertyChanged("AlternativeProperShippingName");
            this.ArticleItemModel.TransportationProperty.TechnicalName.PropertyChanged += (sender, args) => this.NotifyPropertyChanged("TechnicalName");
            // Packaging changes are forwarded under the packaging's own property names, so they
            // only refresh bindings whose names match those names.
            this.ArticleItemModel.Packaging.PropertyChanged += (sender, args) => this.NotifyPropertyChanged(args.PropertyName);
            // Any change on the package type's localized text is raised as ClosureType, the
            // property that exposes it.
            this.ArticleItemModel.Packaging.Type.PropertyChanged += (sender, args) => this.NotifyPropertyChanged("ClosureType");
        }

        /// <summary>
        /// Re-raises transport changes under this class's names, adding the derived
        /// short-description properties that have no setters of their own.
        /// </summary>
        protected void OnTransportationPropertyChanged(object sender, PropertyChangedEventArgs args)
        {
            // A change to the environmental hazard flag recomputes the technical-name and
            // optional-hazard flags, because those depend on the transport data.
            if (args.PropertyName == "IsEnvironmentallyHazardous")
            {
                this.SetDangerousGoodProperties();
            }
            // Prefix match: any property whose name starts with "DangerousGoodRoad", including
            // "DangerousGoodRoad" itself, also refreshes the road short description; the three
            // checks below work the same way for rail, sea and air.
            if (args.PropertyName.StartsWith("DangerousGoodRoad"))
                this.NotifyPropertyChanged("DangerousGoodRoadShortDescription");
            if (args.PropertyName.StartsWith("DangerousGoodRail"))
                this.NotifyPropertyChanged("DangerousGoodRailShortDescription");
            if (args.PropertyName.StartsWith("DangerousGoodSea"))
                this.NotifyPropertyChanged("DangerousGoodSeaShortDescription");
            if (args.PropertyName.StartsWith("DangerousGoodAir"))
                this.NotifyPropertyChanged("DangerousGoodAirShortDescription");
            // The original name is raised last so that properties sharing that name, such as
            // IsEnvironmentallyHazardous, refresh after the derived flags are updated.
            this.NotifyPropertyChanged(args.PropertyName);
        }

        public string ArticleNumber
        {
            get { return this.ArticleItemModel.ArticleNumber; }
            set
            {
                // Ordinal comparison, so a change that only differs in letter case still counts as
                // a change and is written.
                if (!string.Equals(this.ArticleNumber, value, StringComparison.Ordinal))
                {
                    this.ArticleItemModel.ArticleNumber = value;
                    this.NotifyPropertyChanged("ArticleNumber");
                }
            }
        }

        public string Name
        {
            // Reads and writes only the current-culture text of the localized name; texts in other
            // languages are left alone.
            get { return this.ArticleItemModel.Name.CurrentCulture; }
            set
            {
                if (!string.Equals(this.Name, value, StringComparison.Ordinal))
                {
                    // If the localized text raises its own change event, the subscription from
                    // SetNotifications raises Name a second time.
                    this.ArticleItemModel.Name.CurrentCulture = value;
                    this.NotifyPropertyChanged("Name");
                }
            }
        }

        public string Description1
        {
            get { return this.ArticleItemModel.Description1.CurrentCulture; }
            set
            {
                if (!string.Equals(this.Description1, value, StringComparison.Ordinal))
                {
                    this.ArticleItemModel.Description1.CurrentCulture = value;
                    this.NotifyPropertyChanged("Description1");
                }
            }
        }

        public string Description2
        {
            get { return this.ArticleItemModel.Description2.CurrentCulture; }
            set
            {
                if (!string.Equals(this.Description2, value, StringComparison.Ordinal))
                {
                    this.ArticleItemModel.Description2.CurrentCulture = value;
                    this.NotifyPropertyChanged("Description2");
                }
            }
        }

        public int AggregationState
        {
            // Exposed as an int for binding; the setter casts any int back to the enum without a
            // range check.
            get { return (int)this.ArticleItemModel.HazardSubstance.AggregationState; }
            set
            {
                if (this.AggregationState != value)
                {
                    this.ArticleItemModel.HazardSubstance.AggregationState = (AggregationState)value;
                    this.NotifyPropertyChanged("AggregationState");
                }
            }
        }

        public decimal RelativeDensity
        {
            get { return this.ArticleItemModel.HazardSubstance.RelativeDensity; }
            set
            {
                if (!decimal.Equals(this.RelativeDensity, value))
                {
                    this.ArticleItemModel.HazardSubstance.RelativeDensity = value;
                    this.NotifyPropertyChanged("RelativeDensity");
                }
            }
        }

        /// <summary>
        /// Holds the raw text the user typed; it stays null until the first set, and after that the
        /// getter shows this text instead of the model value.
        /// </summary>
        private string phValue;
        public string PhValue
        {
            // Before any input, a model value of -1 means unset and shows as empty text. Otherwise
            // it is formatted invariantly with up to three decimals, for example 7.25 becomes
            // "7.25" and 7 becomes "7".
            get
            {
                if (this.phValue != null)
                    return this.phValue;
                else
                    return this.ArticleItemModel.HazardSubstance.PhValue != -1 ? this.ArticleItemModel.HazardSubstance.PhValue.ToString("0.###", CultureInfo.InvariantCulture) : string.Empty;
            }
            set
            {
                if (string.Equals(this.phValue, value, StringComparison.Ordinal))
                    return;

                // The text is kept and raised even when it cannot be parsed, so the field shows
                // what was typed while the model keeps its previous number.
                this.phValue = value;
                this.NotifyPropertyChanged("PhValue");
                decimal number;
                // Commas become dots so "6,5" parses as 6.5 with the invariant culture;
                // NumberStyles.Float allows a sign, a decimal point and an exponent, but no
                // thousands separators.
                if (decimal.TryParse(value.Replace(',', '.'), NumberStyles.Float, CultureInfo.InvariantCulture, out number))
                {
                    // Numbers outside 0 to 14 are stored as the unset marker -1, for example "15"
                    // gives -1, while the getter still shows the typed "15" from the cached text.
                    if (number < 0 || number > 14)
                        this.ArticleItemModel.HazardSubstance.PhValue = -1;
                    else
                        this.ArticleItemModel.HazardSubstance.PhValue = number;
                }
            }
        }

        /// <summary>
        /// Holds the typed text, like phValue. In the model, -274 marks an unset value and the
        /// getter shows it as empty text.
        /// </summary>
        private string lowerFlashpoint;
        public string LowerFlashpoint
        {
            get
            {
                if (this.lowerFlashpoint != null)
                    return this.lowerFlashpoint;
                else
                    return this.ArticleItemModel.HazardSubstance.LowerFlashpoint != -274 ? this.ArticleItemModel.HazardSubstance.LowerFlashpoint.ToString("0.###", CultureInfo.InvariantCulture) : string.Empty;
            }
            set
            {
                if (string.Equals(this.lowerFlashpoint, value, StringComparison.Ordinal))
                    return;

                this.lowerFlashpoint = value;
                this.NotifyPropertyChanged("LowerFlashpoint");
                decimal number;
                if (decimal.TryParse(value.Replace(',', '.'), NumberStyles.Float, CultureInfo.InvariantCulture, out number))
                {
                    // Values at or below the marker are clamped to it, for example "-300" stores
                    // -274, which the model then treats as unset.
                    if (number <= -274)
                        this.ArticleItemModel.HazardSubstance.LowerFlashpoint = -274;
                    else
                        this.ArticleItemModel.HazardSubstance.LowerFlashpoint = number;
                }
            }
        }

        public string DangerousGoodRoadShortDescription
        {
            get
            {
                // Empty when no road dangerous good is set. OnTransportationPropertyChanged
                // refreshes this property when a transport property starting with
                // "DangerousGoodRoad" changes.
                return
                    this.ArticleItemModel.TransportationProperty.DangerousGoodRoad?.GetShortDescription() ??
                    string.Empty;
            }
        }

        public string DangerousGoodRailShortDescription
        {
            get
            {
                return
                    this.ArticleItemModel.TransportationProperty.DangerousGoodRail?.GetShortDescription() ??
                    string.Empty;
            }
        }

        public string DangerousGoodSeaShortDescription
        {
            get
            {
                return
                    this.ArticleItemModel.TransportationProperty.DangerousGoodSea?.GetShortDescription() ??
                    string.Empty;
            }
        }

        /// <summary>
        /// True when there is no sea dangerous good or its segregation group is null or empty; only
        /// then can the user choose a group.
        /// </summary>
        public bool IsOptionalSegregationGroup
        {
            get { return string.IsNullOrEmpty(this.ArticleItemModel.TransportationProperty.DangerousGoodSea?.GetSegregationGroup(false)); }
        }

        public string SegregationGroup
        {
            get
            {
                // A group fixed by the sea dangerous good takes precedence, and the model's own
                // SegregationGroup field is used only when the group is optional.
                return this.IsOptionalSegregationGroup ? this.ArticleItemModel.TransportationProperty.SegregationGroup : this.ArticleItemModel.TransportationProperty.DangerousGoodSea.GetSegregationGroup(false);
            }
            set
            {
                if (!string.Equals(this.SegregationGroup, value, StringComparison.Ordinal))
                {
                    // When the group is fixed, nothing is written, but the change is still raised
                    // so the binding reads back the fixed group and the user's selection snaps
                    // back.
                    if (this.IsOptionalSegregationGroup)
                        this.ArticleItemModel.TransportationProperty.SegregationGroup = value;
                    this.NotifyPropertyChanged("SegregationGroup");
                }
            }
        }

        /// <summary>
        /// Compared by reference through object.Equals, so assigning a new array with the same
        /// contents still counts as a change and is raised.
        /// </summary>
        private string[] segregationGroups = new string[] { };
        public string[] SegregationGroups
        {
            get { return this.segregationGroups; }
            protected set
            {
                if (!object.Equals(this.segregationGroups, value))
                {
                    this.segregationGroups = value;
                    this.NotifyPropertyChanged("SegregationGroups");
                }
            }
        }

        public string DangerousGoodAirShortDescription
        {
            get
            {
                return
                    this.ArticleItemModel.TransportationProperty.DangerousGoodAir?.GetShortDescription() ??
                    string.Empty;
            }
        }

        public bool UseAlternativeProperShippingName
        {
            get { return this.ArticleItemModel.TransportationProperty.UseAlternativeProperShippingName; }
            set
            {
                if (this.UseAlternativeProperShippingName != value)
                {
                    this.ArticleItemModel.TransportationProperty.UseAlternativeProperShippingName = value;
                    // Defaults are filled whenever the flag is toggled in either direction while
                    // the alternative name's current-culture text is empty.
                    if (string.IsNullOrEmpty(this.AlternativeProperShippingName))
                        this.SetDefaultAlternativeProperShippingName();
                    this.NotifyPropertyChanged("UseAlternativeProperShippingName");
                }
            }
        }

        public string AlternativeProperShippingName
        {
            get { return this.ArticleItemModel.TransportationProperty.AlternativeProperShippingName.CurrentCulture; }
            set
            {
                if (!string.Equals(this.AlternativeProperShippingName, value, StringComparison.Ordinal))
                {
                    this.ArticleItemModel.TransportationProperty.AlternativeProperShippingName.CurrentCulture = value;
                    this.NotifyPropertyChanged("AlternativeProperShippingName");
                }
            }
        }

        /// <summary>
        /// Cached flag written only by SetDangerousGoodProperties from the transport property's own
        /// rule.
        /// </summary>
        private bool isTechnicalNameRequired;
        public bool IsTechnicalNameRequired
        {
            get { return this.isTechnicalNameRequired; }
            protected set
            {
                if (this.isTechnicalNameRequired != value)
                {
                    this.isTechnicalNameRequired = value;
                    this.NotifyPropertyChanged("IsTechnicalNameRequired");
                }
            }
        }

        public string TechnicalName
        {
            get { return this.ArticleItemModel.TransportationProperty.TechnicalName.CurrentCulture; }
            set
            {
                if (!string.Equals(this.TechnicalName, value, StringComparison.Ordinal))
                {
                    this.ArticleItemModel.TransportationProperty.TechnicalName.CurrentCulture = value;
                    this.NotifyPropertyChanged("TechnicalName");
                }
            }
        }

        /// <summary>
        /// Starts as true, so the checkbox is editable. SetDangerousGoodProperties sets it to false
        /// when any road, rail or sea dangerous good is itself environmentally hazardous.
        /// </summary>
        private bool isOptionalEnvironmentallyHazardous = true;
        public bool IsOptionalEnvironmentallyHazardous
        {
            get { return this.isOptionalEnvironmentallyHazardous; }
            protected set
            {
                if (this.isOptionalEnvironmentallyHazardous != value)
                {
                    this.isOptionalEnvironmentallyHazardous = value;
                    // IsEnvironmentallyHazardous is also raised here, because its getter depends
                    // on this flag.
                    this.NotifyPropertyChanged("IsEnvironmentallyHazardous");
                    this.NotifyPropertyChanged("IsOptionalEnvironmentallyHazardous");
                }
            }
        }

        public bool IsEnvironmentallyHazardous
        {
            get
            {
                // Forced to true when not optional. For example, if a road dangerous good is
                // hazardous, this reads true regardless of the model's own flag.
                return !this.IsOptionalEnvironmentallyHazardous || this.ArticleItemModel.TransportationProperty.IsEnvironmentallyHazardous;
            }
            set
            {
                if (this.IsEnvironmentallyHazardous != value)
                {
                    // While forced, the model is not written, and raising the change makes the
                    // checkbox read back true.
                    if (this.IsOptionalEnvironmentallyHazardous)
                        this.ArticleItemModel.TransportationProperty.IsEnvironmentallyHazardous = value;
                    this.NotifyPropertyChanged("IsEnvironmentallyHazardous");
                }
            }
        }

        /// <summary>
        /// Works like the environmental-hazard pair: when this flag is false, IsWaist reads true
        /// and ignores writes.
        /// </summary>
        private bool isOptionalWaist = true;
        public bool IsOptionalWaist
        {
            get { return this.isOptionalWaist; }
            protected set
            {
                if (this.isOptionalWaist != value)
                {
                    this.isOptionalWaist = value;
                    this.NotifyPropertyChanged("IsWaist");
                    this.NotifyPropertyChanged("IsOptionalWaist");
                }
            }
        }

        public bool IsWaist
        {
            get
            {
                return !IsOptionalWaist || this.ArticleItemModel.IsWaist;
            }
            set
            {
                if (IsWaist != value)
                {
                    if (this.IsOptionalWaist)
                        this.ArticleItemModel.IsWaist = value;
                    this.NotifyPropertyChanged("IsWaist");
                }
            }
        }

        public bool UseExceptedQuantitiesRule
        {
            // Reads index UseQuantityRules by the enum's integer value, while writes go through
            // SetUseQuantityRule; the enum value must therefore be a valid index into that
            // collection.
            get { return this.ArticleItemModel.UseQuantityRules[(int)QuantityRule.ExceptedQuantities]; }
            set
            {
                if (this.UseExceptedQuantitiesRule != value)
                {
                    this.ArticleItemModel.SetUseQuantityRule(QuantityRule.ExceptedQuantities, value);
                    this.NotifyPropertyChanged("UseExceptedQuantitiesRule");
                }
            }
        }

        public bool UseLimitedQuantitiesRule
        {
            get { return this.ArticleItemModel.UseQuantityRules[(int)QuantityRule.LimitedQuantities]; }
            set
            {
                if (this.UseLimitedQuantitiesRule != value)
                {
                    this.ArticleItemModel.SetUseQuantityRule(QuantityRule.LimitedQuantities, value);
                    this.NotifyPropertyChanged("UseLimitedQuantitiesRule");
                }
            }
        }

        public bool IsLithiumBattery
        {
            // True only when the air dangerous good's UN number is exactly one of the two listed
            // strings; with no air dangerous good, both comparisons are against null and the
            // result is false.
            get { return this.ArticleItemModel.TransportationProperty.DangerousGoodAir?.UnNumber == "3090" || this.ArticleItemModel.TransportationProperty.DangerousGoodAir?.UnNumber == "3480"; }
        }

        public bool LithiumBatteryShipmentModeIB
        {
            get { return this.ArticleItemModel.TransportationProperty.IsLithiumBatteryShipmentModeIB; }
            set
            {
                if (this.LithiumBatteryShipmentModeIB != value)
                {
                    this.ArticleItemModel.TransportationProperty.IsLithiumBatteryShipmentModeIB = value;
                    this.NotifyPropertyChanged("LithiumBatteryShipmentModeIB");
                }
            }
        }

        public bool UsePassengerAndCargoAircraftRule
        {
            get { return this.ArticleItemModel.UseQuantityRules[(int)QuantityRule.PassengerAndCargoAircraft]; }
            set
            {
                if (this.UsePassengerAndCargoAircraftRule != value)
                {
                    this.ArticleItemModel.SetUseQuantityRule(QuantityRule.PassengerAndCargoAircraft, value);
                    this.NotifyPropertyChanged("UsePassengerAndCargoAircraftRule");
                }
            }
        }

        public bool HasApprovedClosure
        {
            // The inverse of the packaging's UseAlternativeType flag, so an approved closure and
            // an alternative closure are mutually exclusive.
            get { return !this.ArticleItemModel.Packaging.UseAlternativeType; }
            set
            {
                if (this.HasApprovedClosure != value)
                {
                    this.ArticleItemModel.Packaging.UseAlternativeType = !value;
                    // HasClosureUnCode is raised as well, because it depends on this flag.
                    this.NotifyPropertyChanged("HasClosureUnCode");
                    this.NotifyPropertyChanged("HasApprovedClosure");
                }
            }
        }

        public bool UseAlternativeClosure
        {
            get { return this.ArticleItemModel.Packaging.UseAlternativeType; }
        }

        public string ClosureType
        {
            get { return this.ArticleItemModel.Packaging.Type.CurrentCulture; }
            set
            {
                if (!string.Equals(this.ClosureType, value, StringComparison.Ordinal))
                {
                    // With an approved closure, the value is looked up as a package type and its
                    // singular name is stored through Set. An alternative closure is stored as
                    // free text in the current culture only.
                    if (this.HasApprovedClosure)
                        this.ArticleItemModel.Packaging.Type.Set(PackageType.Get(value).NameSingular);
                    else
                        this.ArticleItemModel.Packaging.Type.CurrentCulture = value;
                    // UN codes are recomputed after every type change, because the available codes
                    // depend on the closure type.
                    this.SetPackagingUnCodes();
                    this.NotifyPropertyChanged("ClosureType");
                }
            }
        }

        /// <summary>
        /// The initial choices come from a road package type list. The constructor selects element
        /// 0 of this list for new items.
        /// </summary>
        private string[] closureTypes = PackageType.GetPackageTypes(TransportMode.Road, false, false, true);
        public string[] ClosureTypes
        {
            get { return this.closureTypes; }
            protected set
            {
                if (!object.Equals(this.closureTypes, value))
                {
                    this.closureTypes = value;
                    this.NotifyPropertyChanged("ClosureTypes");
                }
            }
        }

        /// <summary>
        /// True only for an approved closure whose type has at least one UN code; both inputs raise
        /// this name when they change.
        /// </summary>
        public bool HasClosureUnCode { get { return this.HasApprovedClosure && this.ClosureUnCodes.Length != 0; } }

        public string ClosureUnCode
        {
            get { return ArticleItemModel.Packaging.UnCode; }
            set
            {
                if (!string.Equals(this.ClosureUnCode, value, StringComparison.Ordinal))
                {
                    ArticleItemModel.Packaging.UnCode = value;
                    this.NotifyPropertyChanged("ClosureUnCode");
                }
            }
        }

        private string[] closureUnCodes = new string[] { };
        public string[] ClosureUnCodes
        {
            get { return this.closureUnCodes; }
            protected set
            {
                if (!object.Equals(this.closureUnCodes, value))
                {
                    this.closureUnCodes = value;
                    this.NotifyPropertyChanged("HasClosureUnCode");
                    this.NotifyPropertyChanged("ClosureUnCodes");
                }
            }
        }

        public bool IsEmptyClosure
        {
            get { return ArticleItemModel.Packaging.IsEmpty; }
            // Toggling the empty closure resets all quantities and recomputes which fields apply.
            // The enabled flags have no setters of their own and are raised here, as are the
            // reset values.
            set
            {
                if (this.IsEmptyClosure != value)
                {
                    ArticleItemModel.Packaging.IsEmpty = value;
                    // Quantities are reset before the flags are recomputed, so
                    // SetQuantityProperties works on the reset quantities rather than the old
                    // ones.
                    this.ArticleItemModel.HazardSubstance.Quantities.Reset();
                    this.SetQuantityProperties(this.ArticleItemModel.TransportationProperty.GetPrimaryTransportMode());
                    this.NotifyPropertyChanged("IsNetWeightEnabled");
                    this.NotifyPropertyChanged("IsGrossWeightEnabled");
                    this.NotifyPropertyChanged("NetWeightValue");
                    this.NotifyPropertyChanged("NetVolumeValue");
                    this.NotifyPropertyChanged("GrossWeightValue");
                    this.NotifyPropertyChanged("NetExplosiveMassValue");
                    this.NotifyPropertyChanged("IsEmptyClosure");
                }
            }
        }

        #region NetWeight

        /// <summary>
        /// Computed from IsEmptyClosure without a backing field, so only the IsEmptyClosure setter
        /// raises its change.
        /// </summary>
        public bool IsNetWeightEnabled
        {
            get { return !this.IsEmptyClosure; }
        }

        /// <summary>
        /// Written only by SetQuantityProperties; true when the dangerous good needs a net weight
        /// and the closure is not empty.
        /// </summary>
        private bool isNetWeightMandatory;
        public bool IsNetWeightMandatory
        {
            get { return this.isNetWeightMandatory; }
            protected set
            {
                if (this.isNetWeightMandatory != value)
                {
                    this.isNetWeightMandatory = value;
                    this.NotifyPropertyChanged("IsNetWeightMandatory");
                }
            }
        }

        public decimal NetWeightValue
        {
            get { return this.ArticleItemModel.HazardSubstance.Quantities.NetWeight.Number; }
            set
            {
                if (!decimal.Equals(this.NetWeightValue, value))
                {
                    this.ArticleItemModel.HazardSubstance.Quantities.NetWeight.Number = value;
                    this.NotifyPropertyChanged("NetWeightValue");
                }
            }
        }

        public string[] NetWeightUnitSymbols
        {
            // A new list of mass unit symbols is requested on every read.
            get { return Unit.GetSymbolList("mass"); }
        }

        public string NetWeightUnitSymbol
        {
            get { return this.ArticleItemModel.HazardSubstance.Quantities.NetWeight.Unit.Symbol; }
            set
            {
                if (!string.Equals(this.NetWeightUnitSymbol, value, StringComparison.Ordinal))
                {
                    // The unit is changed by its symbol string through the quantity's own
                    // ChangeUnit.
                    this.ArticleItemModel.HazardSubstance.Quantities.NetWeight.ChangeUnit(value);
                    this.NotifyPropertyChanged("NetWeightUnitSymbol");
                }
            }
        }
        #endregion

        #region NetVolume

        /// <summary>
        /// Written only by SetQuantityProperties; net volume can be entered only when volume is the
        /// required quantity or no transport property is set, and never for an empty closure.
        /// </summary>
        private bool isNetVolumeEnabled;
        public bool IsNetVolumeEnabled
        {
            get { return this.isNetVolumeEnabled; }
            protected set
            {
                if (this.isNetVolumeEnabled != value)
                {
                    this.isNetVolumeEnabled = value;
                    this.NotifyPropertyChanged("IsNetVolumeEnabled");
                }
            }
        }

        private bool isNetVolumeMandatory;
        public bool IsNetVolumeMandatory
        {
            get { return this.isNetVolumeMandatory; }
            protected set
            {
                if (this.isNetVolumeMandatory != value)
                {
                    this.isNetVolumeMandatory = value;
                    this.NotifyPropertyChanged("IsNetVolumeMandatory");
                }
            }
        }

        public decimal NetVolumeValue
        {
            get { return this.ArticleItemModel.HazardSubstance.Quantities.NetVolume.Number; }
            set
            {
                if (!decimal.Equals(this.NetVolumeValue, value))
                {
                    this.ArticleItemModel.HazardSubstance.Quantities.NetVolume.Number = value;
                    this.NotifyPropertyChanged("NetVolumeValue");
                }
            }
        }

        public string[] NetVolumeUnitSymbols
        {
            // A new list of volume unit symbols is requested on every read.
            get { return Unit.GetSymbolList("volume"); }
        }

        public string NetVolumeUnitSymbol
        {
            get { return this.ArticleItemModel.HazardSubstance.Quantities.NetVolume.Unit.Symbol; }
            set
            {
                if (!string.Equals(this.NetVolumeUnitSymbol, value, StringComparison.Ordinal))
                {
                    this.ArticleItemModel.HazardSubstance.Quantities.NetVolume.ChangeUnit(value);
                    this.NotifyPropertyChanged("NetVolumeUnitSymbol");
                }
            }
        }
        #endregion

        #region GrossWeight

        public bool IsGrossWeightEnabled
        {
            get { return !this.IsEmptyClosure; }
        }

        /// <summary>
        /// Written only by SetQuantityProperties; also true for a limited-quantity state, even when
        /// gross weight is not the required quantity type.
        /// </summary>
        private bool isGrossWeightMandatory;
        public bool IsGrossWeightMandatory
        {
            get { return this.isGrossWeightMandatory; }
            protected set
            {
                if (this.isGrossWeightMandatory != value)
                {
                    this.isGrossWeightMandatory = value;
                    this.NotifyPropertyChanged("IsGrossWeightMandatory");
                }
            }
        }

        public decimal GrossWeightValue
        {
            get { return this.ArticleItemModel.HazardSubstance.Quantities.GrossWeight.Number; }
            set
            {
                if (!decimal.Equals(this.GrossWeightValue, value))
                {
                    this.ArticleItemModel.HazardSubstance.Quantities.GrossWeight.Number = value;
                    this.NotifyPropertyChanged("GrossWeightValue");
                }
            }
        }

        public string[] GrossWeightUnitSymbols
        {
            get { return Unit.GetSymbolList("mass"); }
        }

        public string GrossWeightUnitSymbol
        {
            get { return this.ArticleItemModel.HazardSubstance.Quantities.GrossWeight.Unit.Symbol; }
            set
            {
                if (!string.Equals(this.GrossWeightUnitSymbol, value, StringComparison.Ordinal))
                {
                    this.ArticleItemModel.HazardSubstance.Quantities.GrossWeight.ChangeUnit(value);
                    this.NotifyPropertyChanged("GrossWeightUnitSymbol");
                }
            }
        }
        #endregion

        #region NetExplosiveMass
        /// <summary>
        /// Enabled and mandatory are derived from the same expression in SetQuantityProperties, so
        /// after each recompute the two flags are equal.
        /// </summary>
        private bool isNetExplosiveMassEnabled;
        public bool IsNetExplosiveMassEnabled
        {
            get { return this.isNetExplosiveMassEnabled; }
            protected set
            {
                if (this.isNetExplosiveMassEnabled != value)
                {
                    this.isNetExplosiveMassEnabled = value;
                    this.NotifyPropertyChanged("IsNetExplosiveMassEnabled");
                }
            }
        }
        private bool isNetExplosiveMassMandatory;
        public bool IsNetExplosiveMassMandatory
        {
            get { return this.isNetExplosiveMassMandatory; }
            protected set
            {
                if (this.isNetExplosiveMassMandatory != value)
                {
                    this.isNetExplosiveMassMandatory = value;
                    this.NotifyPropertyChanged("IsNetExplosiveMassMandatory");
                }
            }
        }

        public decimal NetExplosiveMassValue
        {
            get { return ArticleItemModel.HazardSubstance.Quantities.NetExplosiveMass.Number; }
            set
            {
                // Compared with decimal.Equals, so values with different scale such as 1.0 and
                // 1.00 count as equal and are not written again.
                if (!decimal.Equals(NetExplosiveMassValue, value))
                {
                    this.ArticleItemModel.HazardSubstance.Quantities.NetExplosiveMass.Number = value;
                    this.NotifyPropertyChanged("NetExplosiveMassValue");
                }
            }
        }

        public string[] NetExplosiveMassUnitSymbols
        {
            get { return Unit.GetSymbolList("mass"); }
        }

        public string NetExplosiveMassUnitSymbol
        {
            get { return this.ArticleItemModel.HazardSubstance.Quantities.NetExplosiveMass.Unit.Symbol; }
            set
            {
                if (!string.Equals(this.NetExplosiveMassUnitSymbol, value, StringComparison.Ordinal))
                {
                    this.ArticleItemModel.HazardSubstance.Quantities.NetExplosiveMass.ChangeUnit(value);
                    this.NotifyPropertyChanged("NetExplosiveMassUnitSymbol");
                }
            }
        }

        #endregion

        #region Notifcations

        public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// The null-conditional invoke makes this a no-op with no subscribers, which is why the
        /// constructor's setter calls raise nothing.
        /// </summary>
        protected void NotifyPropertyChanged(string PropertyName)
        {
            this.PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(PropertyName));
        }

        protected void SetDangerousGoodProperties()
        {
            // The required flag comes from the transport property. When it is false, an existing
            // technical name is cleared through the TechnicalName setter, which writes the
            // current-culture text and raises the change.
            this.IsTechnicalNameRequired = this.ArticleItemModel.TransportationProperty.IsTechnicalNameRequired();
            if (!this.IsTechnicalNameRequired && !string.IsNullOrEmpty(this.TechnicalName))
                this.TechnicalName = string.Empty;
            // Comparing with "!= true" treats a missing dangerous good as not hazardous. The air
            // dangerous good is not part of this check, so an air dangerous good alone never makes
            // the flag non-optional.
            this.IsOptionalEnvironmentallyHazardous =
                this.ArticleItemModel.TransportationProperty.DangerousGoodRoad?.IsEnvironmentallyHazardous != true &&
                this.ArticleItemModel.TransportationProperty.DangerousGoodRail?.IsEnvironmentallyHazardous != true &&
                this.ArticleItemModel.TransportationProperty.DangerousGoodSea?.IsEnvironmentallyHazardous != true;
        }

        /// <summary>
        /// An ID of 0 means removal. For example, (0, Sea) removes only the sea dangerous good,
        /// while (0, any mode, true) removes all. A nonzero ID with all modes looks the good up for
        /// the given mode and applies it to every mode.
        /// </summary>
        public void SetDangerousGood(int DangerousGoodID, TransportMode TransportMode, bool SetAllTransportModes = false)
        {
            if (DangerousGoodID == 0)
            {
                if (SetAllTransportModes)
                    this.ArticleItemModel.RemoveAllDangerousGood();
                else
                    this.ArticleItemModel.RemoveDangerousGood(TransportMode);
            }
            else
            {
                if (SetAllTransportModes)
                    this.ArticleItemModel.SetDangerousGoodAllTransportModes(DangerousGoods.Get(DangerousGoodID, TransportMode), string.Empty);
                else
                    this.ArticleItemModel.SetDangerousGood(TransportMode, DangerousGoodID, string.Empty);
            }
            // Dependent flags are recomputed after the model changes. Quantity flags follow the
            // mode passed in, not the primary mode that the constructor uses.
            this.SetDangerousGoodProperties();
            this.SetQuantityProperties(TransportMode);
        }

        /// <summary>
        /// Fills empty alternative names from the assigned dangerous goods. The current culture
        /// takes road first, then rail, through the setter; English takes sea, then air; French
        /// takes road, then rail. For example, with only an air good, English is filled and the
        /// current culture and French stay as they were.
        /// </summary>
        public void SetDefaultAlternativeProperShippingName()
        {
            if (this.ArticleItemModel.TransportationProperty.DangerousGoodRoad != null)
                this.AlternativeProperShippingName = this.ArticleItemModel.TransportationProperty.DangerousGoodRoad.ProperShippingName;
            else if (this.ArticleItemModel.TransportationProperty.DangerousGoodRail != null)
                this.AlternativeProperShippingName = this.ArticleItemModel.TransportationProperty.DangerousGoodRail.ProperShippingName;
            // English and French are filled only when empty, so texts that already exist,
            // including any written by the current-culture step above, are kept.
            if (string.IsNullOrEmpty(this.ArticleItemModel.TransportationProperty.AlternativeProperShippingName.English))
            {
                if (this.ArticleItemModel.TransportationProperty.DangerousGoodSea != null)
                    this.ArticleItemModel.TransportationProperty.AlternativeProperShippingName.English = this.ArticleItemModel.TransportationProperty.DangerousGoodSea.ProperShippingNameEnglish;
                else if (this.ArticleItemModel.TransportationProperty.DangerousGoodAir != null)
                    this.ArticleItemModel.TransportationProperty.AlternativeProperShippingName.English = this.ArticleItemModel.TransportationProperty.DangerousGoodAir.ProperShippingNameEnglish;
            }
            if (string.IsNullOrEmpty(this.ArticleItemModel.TransportationProperty.AlternativeProperShippingName.French))
            {
                if (this.ArticleItemModel.TransportationProperty.DangerousGoodRoad != null)
                    this.ArticleItemModel.TransportationProperty.AlternativeProperShippingName.French = this.ArticleItemModel.TransportationProperty.DangerousGoodRoad.ProperShippingNameFrench;
                else if (this.ArticleItemModel.TransportationProperty.DangerousGoodRail != null)
                    this.ArticleItemModel.TransportationProperty.AlternativeProperShippingName.French = this.ArticleItemModel.TransportationProperty.DangerousGoodRail.ProperShippingNameFrench;
            }
        }

        /// <summary>
        /// Derives the enabled and mandatory flags from the quantity type the dangerous good
        /// requires for this mode and from the quantity state. An empty closure switches all of
        /// them off.
        /// </summary>
        protected void SetQuantityProperties(TransportMode TransportMode)
        {
            // The required quantity type and the quantity state both come from the model for the
            // given transport mode, and every flag below is derived from them.
            QuantityType quantityRequirement = this.ArticleItemModel.GetApplicableDangerousGoodQuantityType(TransportMode);
            QuantityState quantityState = this.ArticleItemModel.GetQuantityState(TransportMode);

            this.IsNetWeightMandatory = quantityRequirement == QuantityType.NetWeight && !this.ArticleItemModel.Packaging.IsEmpty;
            // Net volume stays editable when no transport property is set at all, even though it
            // is mandatory only when volume is the required type.
            this.IsNetVolumeEnabled = (quantityRequirement == QuantityType.NetVolume || this.ArticleItemModel.TransportationProperty.AreAllUnset()) && !this.ArticleItemModel.Packaging.IsEmpty;
            this.IsNetVolumeMandatory = quantityRequirement == QuantityType.NetVolume && !this.ArticleItemModel.Packaging.IsEmpty;
            this.IsGrossWeightMandatory = (quantityRequirement == QuantityType.GrossWeight || quantityState == QuantityState.LimitedQuantity) && !this.ArticleItemModel.Packaging.IsEmpty;
            this.IsNetExplosiveMassEnabled = this.ArticleItemModel.IsNetExplosiveMassRequired(TransportMode) && !this.ArticleItemModel.Packaging.IsEmpty;
            // A disabled net explosive mass is reset to 0, so the value does not remain hidden in
            // the model.
            if (!this.IsNetExplosiveMassEnabled)
                this.NetExplosiveMassValue = 0;
            this.IsNetExplosiveMassMandatory = this.ArticleItemModel.IsNetExplosiveMassRequired(TransportMode) && !this.ArticleItemModel.Packaging.IsEmpty;

            // A net volume that is no longer mandatory is moved out. For example, with volume 5,
            // weight 0 and net weight mandatory, weight becomes 5 (only the number is copied, not
            // the unit) and volume becomes 0. The volume is cleared even when it is still enabled.
            if (!this.IsNetVolumeMandatory && this.NetVolumeValue > 0)
            {
                if (this.IsNetWeightMandatory && this.NetWeightValue == 0)
                    this.NetWeightValue = this.NetVolumeValue;
                this.NetVolumeValue = 0;
            }
        }

        /// <summary>
        /// Alternative closures get no code list, and an approved closure gets the codes for its
        /// type.
        /// </summary>
        protected void SetPackagingUnCodes()
        {
            this.ClosureUnCodes = this.HasApprovedClosure ? PackageCode.GetCodes(this.ClosureType, false, true) : new string[] { };
            // The current code is kept if some list entry starts with it. Otherwise it becomes the
            // text before the first space of the first entry, for example "A1 text" gives "A1", or
            // empty text when the list is empty.
            if (string.IsNullOrEmpty(this.ClosureUnCode) || (!string.IsNullOrEmpty(this.ClosureUnCode) && this.ClosureUnCodes.Where(item => item.StartsWith(this.ClosureUnCode)).Count() == 0))
            {
                this.ClosureUnCode = this.ClosureUnCodes.Length >= 1 ? this.ClosureUnCodes[0].Split(' ')[0] : string.Empty;
            }
        }
        #endregion
    }
}
