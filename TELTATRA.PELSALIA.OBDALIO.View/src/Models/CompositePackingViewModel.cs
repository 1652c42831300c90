/*
 * Presents one outer package and the inner articles packed in it for editing. It exposes the
 * wrapped item's packaging type, UN code, gross weight, exemption quantity and per-package limit
 * state as bindable properties, and which of them are available depends on the transport mode and
 * the item's quantity rule flags. SetArticleItem fills every derived value and only then
 * subscribes to the item, its quantity and unit objects, its packaging and each child. From then
 * on OnArticleItemPropertyChanged and OnChildArticleItemPropertyChanged recompute the affected
 * values and forward notifications. The all-packed-in-one value is always recomputed before the
 * per-package limit check, because that check reads it.
 */
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Xml.Serialization;

namespace TELTATRA.PELSALIA.OBDALIO.View.Models
{
    /// <summary>
    /// MVVM ViewModel
    /// </summary>
    public class CompositePackingViewModel : INotifyPropertyChanged
    {
        #region properties

        /// <summary>
        /// Raised by NotifyPropertyChanged for this view model's own properties. It is also raised
        /// for property names that OnArticleItemPropertyChanged forwards from the wrapped item and
        /// its sub-objects.
        /// </summary>
        public event PropertyChangedEventHandler PropertyChanged;
        /// <summary>
        /// Raised with null event data whenever the set of inner articles, or one of their relevant
        /// values, changes. It takes the place of a property notification named ChildArticleItems.
        /// </summary>
        public event EventHandler InnerPackingListChanged;

        /// <summary>
        /// Stoffdaten
        /// </summary>
        public ArticleItem ArticleItem { get; protected set; }

        /// <summary>
        /// Transportart
        /// </summary>
        TransportMode m_TransportMode;

        /// <summary>
        /// Transportart
        /// </summary>
        public TransportMode TransportMode
        {
            get
            {
                return m_TransportMode;
            }
            // Several read-only flags are computed from the transport mode, so each is
            // re-announced after the field changes. The early return avoids a burst of
            // notifications when the same mode is assigned again. The setter never touches
            // ArticleItem, which lets the constructor assign the mode before any item exists.
            protected set
            {
                if (m_TransportMode == value) return;
                m_TransportMode = value;
                NotifyPropertyChanged("HasOuterPackagingUnType");
                NotifyPropertyChanged("IsOuterPackagingUnCodeOptional");
                NotifyPropertyChanged("HasExemptionQuantity");
                NotifyPropertyChanged("HasCargoAircraftOnly");
                NotifyPropertyChanged("UseCargoAircraftOnlyRule");
                NotifyPropertyChanged("HasAllPackedInOneQuantityValue");
                NotifyPropertyChanged("IsAddInnerPackagingEnabled");
                NotifyPropertyChanged("TransportMode");
            }
        }

        /// <summary>
        /// Verpackung Totalwerte
        /// </summary>
        public bool IsTotalQuantity { get { return ArticleItem.IsTotalQuantity; } set { if (ArticleItem.IsTotalQuantity != value) ArticleItem.IsTotalQuantity = value; NotifyPropertyChanged("GrossWeightValue"); NotifyPropertyChanged("GrossWeightUnitSymbol"); NotifyPropertyChanged("IsTotalQuantity"); } }

        /// <summary>
        /// Bruttogewicht Pflicht?
        /// </summary>
        bool m_IsGrossWeightMandatory;
        /// <summary>
        /// Bruttogewicht Pflicht?
        /// </summary>
        public bool IsGrossWeightMandatory { get { return m_IsGrossWeightMandatory; } protected set { if (m_IsGrossWeightMandatory == value) return; m_IsGrossWeightMandatory = value; NotifyPropertyChanged("IsGrossWeightMandatory"); } }

        /// <summary>
        /// Bruttogewicht
        /// </summary>
        public decimal GrossWeightValue { get { return IsTotalQuantity ? ArticleItem.TotalQuantities.GrossWeight.Number : ArticleItem.HazardSubstance.Quantities.GrossWeight.Number; } set { if (decimal.Equals(GrossWeightValue, value)) return; if (IsTotalQuantity) { ArticleItem.TotalQuantities.GrossWeight.Number = value; } else { ArticleItem.HazardSubstance.Quantities.GrossWeight.Number = value; } NotifyPropertyChanged("GrossWeightValue"); } }

        /// <summary>
        /// Bruttogewicht Symbol
        /// </summary>
        public string GrossWeightUnitSymbol { get { return IsTotalQuantity ? ArticleItem.TotalQuantities.GrossWeight.Unit.Symbol : ArticleItem.HazardSubstance.Quantities.GrossWeight.Unit.Symbol; } set { if (string.Equals(GrossWeightUnitSymbol, value, StringComparison.Ordinal)) return; if (IsTotalQuantity) { ArticleItem.TotalQuantities.GrossWeight.ChangeUnit(value); } else { ArticleItem.HazardSubstance.Quantities.GrossWeight.ChangeUnit(value); } NotifyPropertyChanged("GrossWeightUnitSymbol"); } }

        /// <summary>
        /// Grenze Bruttogewicht
        /// </summary>
        decimal m_GrossWeightLimit = decimal.MaxValue;
        /// <summary>
        /// Grenze Bruttogewicht
        /// </summary>
        public decimal GrossWeightLimitValue { get { return m_GrossWeightLimit; } protected set { if (decimal.Equals(m_GrossWeightLimit, value)) return; m_GrossWeightLimit = value; NotifyPropertyChanged("GrossWeightLimitValue"); } }

        /// <summary>
        /// Grenzwerte pro Versandstueck nicht ueberschritten
        /// </summary>
        bool m_LimitsPerPackageNotExceeded = true;
        /// <summary>
        /// MaxGrossWeightPerPackage nicht ueberschritten
        /// </summary>
        public bool LimitsPerPackageNotExceeded { get { return m_LimitsPerPackageNotExceeded; } protected set { if (m_LimitsPerPackageNotExceeded == value) return; m_LimitsPerPackageNotExceeded = value; NotifyPropertyChanged("IsAddInnerPackagingEnabled"); NotifyPropertyChanged("LimitsPerPackageNotExceeded"); } }

        /// <summary>
        /// Anzahl der Versandstuecke
        /// </summary>
        public int CountOfPackages { get { return ArticleItem.CountOfArticles; } set { if (CountOfPackages == value) return; ArticleItem.CountOfArticles = value; NotifyPropertyChanged("CountOfPackages"); } }

        /// <summary>
        /// Enabled?
        /// Merke: Ein Klassenstoff wird immer als UN-Gutsatz verpackt (ADR/RID und IATA). In ADR oder RID ist keine Masse als Grenzwert vorgesehen. In IATA immer explizit. acVPG1, acVPG2, acVPG3 werden mit VPGI1, VPGI2, VPGI3 (oder Code) gleichgesetzt.
        /// </summary>
        public bool HasOuterPackagingUnType
        {
            // True for sea transport, for any mode when neither the freight-aircraft limit nor the
            // packaging-instruction-955 rule is set, and for air when only the 955 rule is set.
            // Example: road with only the 955 rule set fails all three terms and yields false, so
            // SetOuterPackagingUnCodes offers no codes.
            get
            {
                return TransportMode == TransportMode.Sea || (!ArticleItem.UseQuantityRules[(int)QuantityRule.FreightAircraftLimit] && !ArticleItem.UseQuantityRules[(int)QuantityRule.PackagingInstruction955Limit]) || (TransportMode == TransportMode.Air && !ArticleItem.UseQuantityRules[(int)QuantityRule.FreightAircraftLimit] && ArticleItem.UseQuantityRules[(int)QuantityRule.PackagingInstruction955Limit]);
            }
        }

        /// <summary>
        /// Alternative Versandstueck-Art (FA, RE, or XX values of UNRecommendationsOnTransport Section 6.1 or user defined)
        /// </summary>
        public bool UseAlternativePackagingType
        {
            get
            {
                return ArticleItem.Packaging.UseAlternativeType;
            }
            // Switching between a free-form and a catalogue packaging type changes whether UN
            // codes apply, so the code list is rebuilt after the flag is stored.
            set
            {
                if (UseAlternativePackagingType == value) return;
                ArticleItem.Packaging.UseAlternativeType = value;
                SetOuterPackagingUnCodes();
                NotifyPropertyChanged("UseAlternativePackagingType");
            }
        }

        /// <summary>
        /// Versandstueck-Art
        /// </summary>
        public string OuterPackingType
        {
            get
            {
                return ArticleItem.Packaging.Type.CurrentCulture;
            }
            // An alternative type stores the given text for every culture as it is. A catalogue
            // type is instead looked up by the given value and stored by its singular name. Either
            // way the UN code list is refreshed, because the codes are chosen by this type.
            set
            {
                if (string.Equals(OuterPackingType, value, StringComparison.Ordinal)) return;
                if (UseAlternativePackagingType)
                {
                    ArticleItem.Packaging.Type.SetAll(value);
                }
                else
                {
                    ArticleItem.Packaging.Type.Set(PackageType.Get(value).NameSingular);
                }
                SetOuterPackagingUnCodes();
                NotifyPropertyChanged("OuterPackingType");
            }
        }

        /// <summary>
        /// Active UN Packaging Types
        /// </summary>
        string[] m_OuterPackagingTypes;
        /// <summary>
        /// Active UN Packaging Types
        /// </summary>
        public string[] OuterPackagingTypes { get { return m_OuterPackagingTypes; } protected set { if (object.Equals(m_OuterPackagingTypes, value)) return; m_OuterPackagingTypes = value; NotifyPropertyChanged("OuterPackagingTypes"); } }

        /// <summary>
        /// Bestimmungscode für diese Verpackung aktiv
        /// </summary>
        bool m_IsOuterPackaggingUnCode;
        /// <summary>
        /// Bestimmungscode für diese Verpackung aktiv
        /// </summary>
        public bool HasOuterPackagingUnCode { get { return m_IsOuterPackaggingUnCode; } protected set { if (m_IsOuterPackaggingUnCode == value) return; m_IsOuterPackaggingUnCode = value; NotifyPropertyChanged("HasOuterPackagingUnCode"); } }

        /// <summary>
        /// Bestimmungscode Pflicht?
        /// </summary>
        public bool IsOuterPackagingUnCodeOptional
        {
            // Only sea transport with the freight-aircraft limit or the 955 rule set makes the
            // code optional. The flag is passed on to PackageCode.GetCodes when the code list is
            // built.
            get
            {
                return TransportMode == TransportMode.Sea && (ArticleItem.UseQuantityRules[(int)QuantityRule.FreightAircraftLimit] || ArticleItem.UseQuantityRules[(int)QuantityRule.PackagingInstruction955Limit]);
            }
        }

        /// <summary>
        /// Bestimmungscode für diese Verpackung
        /// </summary>
        public string OuterPackingUnCode
        {
            get
            {
                return ArticleItem.Packaging.UnCode;
            }
            set
            {
                if (string.Equals(OuterPackingUnCode, value, StringComparison.Ordinal)) return;
                ArticleItem.Packaging.UnCode = value;
                NotifyPropertyChanged("OuterPackingUnCode");
            }
        }

        /// <summary>
        /// Active UN Codes for current Versandstueck-Art
        /// </summary>
        string[] m_OuterPackagingUnCodes;
        /// <summary>
        /// Active UN Codes for current Versandstueck-Art
        /// </summary>
        public string[] OuterPackagingUnCodes { get { return m_OuterPackagingUnCodes; } protected set { if (object.Equals(m_OuterPackagingUnCodes, value)) return; m_OuterPackagingUnCodes = value; NotifyPropertyChanged("OuterPackagingUnCodes"); } }

        /// <summary>
        /// Freigestellte Mengen sichtbar erlaubt?
        /// </summary>
        public bool HasExemptionQuantity { get { return TransportMode == TransportMode.Road && (!ArticleItem.UseQuantityRules[(int)QuantityRule.FreightAircraftLimit] && !ArticleItem.UseQuantityRules[(int)QuantityRule.PackagingInstruction955Limit]); } }

        /// <summary>
        /// Mengenbestimmung
        /// </summary>
        string engeb;
        /// <summary>
        /// Mengenbestimmung
        /// </summary>
        public string TransportCategory { get { return engeb; } protected set { if (string.Equals(engeb, value, StringComparison.Ordinal)) return; engeb = value; NotifyPropertyChanged("TransportCategory"); } }

        /// <summary>
        /// Freigestellte Menge
        /// </summary>
        public string ExemptionQuantitySum
        {
            get
            {
                // The exemption value for one unit is multiplied by the article count. A negative
                // product is shown as an infinity sign; otherwise up to three decimals are
                // printed. So 3 articles of 0.25 give "0.75", and 4 articles of 0.3333 give
                // "1.333".
                var quantityValue = (ArticleItem.CountOfArticles * ArticleItem.GetTotalExemptionQuantityValue(1));
                return quantityValue < 0M ? "∞" : quantityValue.ToString("0.###");
            }
        }

        /// <summary>
        /// Freigestellte Mengen deklariert?
        /// </summary>
        bool m_IsExemptionQuantity;
        /// <summary>
        /// Freigestellte Mengen deklariert?
        /// </summary>
        public bool IsExemptionQuantity { get { return m_IsExemptionQuantity; } private set { if (m_IsExemptionQuantity == value) return; m_IsExemptionQuantity = value; NotifyPropertyChanged("IsExemptionQuantity"); } }

        /// <summary>
        /// Sichtbar wenn IATA Cargo Only
        /// </summary>
        public bool HasCargoAircraftOnly { get { return TransportMode == TransportMode.Air && (!ArticleItem.UseQuantityRules[(int)QuantityRule.FreightAircraftLimit] && !ArticleItem.UseQuantityRules[(int)QuantityRule.PackagingInstruction955Limit]); } }

        /// <summary>
        /// Als Luftfracht deklariert?
        /// </summary>
        public bool UseCargoAircraftOnlyRule { get { return !ArticleItem.UseQuantityRules[(int)QuantityRule.CargoAircraftOnly] && HasCargoAircraftOnly; } set { if (UseCargoAircraftOnlyRule == value) return; ArticleItem.SetUseQuantityRule(QuantityRule.CargoAircraftOnly, !value); NotifyPropertyChanged("UseCargoAircraftOnlyRule"); } }

        /// <summary>
        /// Weitere Verpackung erstellen aktiv?
        /// </summary>
        public bool IsAddInnerPackagingEnabled { get { return LimitsPerPackageNotExceeded || (HasAllPackedInOneQuantityValue && allPackedInOneQuantityValue < 1.0M); } }

        /// <summary>
        /// UN 3480 Übergreifende Verpackung erlaubt?
        /// </summary>
        public bool HasAllPackedInOneQuantityValue { get { return TransportMode == TransportMode.Air && !ArticleItem.UseQuantityRules[(int)QuantityRule.FreightAircraftLimit]; } }

        /// <summary>
        /// UN 3480 Mengenberechnung
        /// </summary>
        decimal allPackedInOneQuantityValue;
        /// <summary>
        /// UN 3480 Mengenberechnung
        /// </summary>
        public string AllPackedInOneQuantityValue { get { return allPackedInOneQuantityValue > 1.0M ? "> 1" : allPackedInOneQuantityValue.ToString(); } }

        /// <summary>
        /// Limited Quantity deklariert?
        /// </summary>
        public bool IsLimitedQuantity { get { return !ArticleItem.UseQuantityRules[(int)QuantityRule.FreightAircraftLimit] && ArticleItem.UseQuantityRules[(int)QuantityRule.PackagingInstruction955Limit]; } }

        /// <summary>
        /// Set of DangerousGoodLabel by UseQuantityRule
        /// </summary>
        IList<DangerousGoodLabel> _DangerousGoodLabelImageList;
        /// <summary>
        /// Set of DangerousGoodLabel by UseQuantityRule
        /// </summary>
        public IList<DangerousGoodLabel> DangerousGoodLabelImageList { get { return _DangerousGoodLabelImageList; } protected set { if (object.Equals(_DangerousGoodLabelImageList, value)) return; _DangerousGoodLabelImageList = value; NotifyPropertyChanged("DangerousGoodLabelImageList"); } }

        /// <summary>
        /// Callers pass both this class's property names and names that exist only on the wrapped
        /// item, which OnArticleItemPropertyChanged forwards unchanged.
        /// </summary>
        protected void NotifyPropertyChanged(string PropertyName)
        {
            if(PropertyChanged != null) 
                PropertyChanged(this, new PropertyChangedEventArgs(PropertyName));
        }

        /// <summary>
        /// The event carries no data, so listeners must re-read the inner article list themselves.
        /// </summary>
        protected void NotifyInnerPackingListChanged()
        {
            if(InnerPackingListChanged != null) 
                InnerPackingListChanged(this, null);
        }

        #endregion

        #region construction

        /// <summary>
        /// The transport mode is assigned first because the steps in SetArticleItem read it, from
        /// the package type list to the quantity state. No listener can be attached yet, so the
        /// notifications raised by the mode setter reach nobody.
        /// </summary>
        public CompositePackingViewModel(ArticleItem ArticleItem, TransportMode TransportMode)
        {
            this.TransportMode = TransportMode;
            SetArticleItem(ArticleItem);
        }
        
        #endregion

        #region methods

        /// <summary>
        /// One handler serves the item and all its quantity, unit and packaging objects, and it
        /// does not check the sender. It therefore dispatches purely on the property name, so a
        /// name such as Number or Decade may come from any of them. The blocks run in this order so
        /// that the all-packed-in-one value is recomputed before SetLimitsPerPackageExceeded reads
        /// it.
        /// </summary>
        protected void OnArticleItemPropertyChanged(object sender, PropertyChangedEventArgs args)
        {
            // The quantity source has switched, so the old source's gross weight is copied into
            // the new one before anything reads it.
            if (args.PropertyName == "IsTotalQuantity")
            {
                ChangeQuantitySource();
            }

            // The label list depends on the children and on the rule flags, so only those two
            // names refresh it.
            if (args.PropertyName == "ChildArticleItems" || args.PropertyName == "UseQuantityRules") {
                SetDangerousGoodLabelList();
            }
            
            // Quantity values, the total/per-substance switch, the rule flags and the child list
            // all feed the all-packed-in-one calculation.
            if (args.PropertyName == "ChildArticleItems" || args.PropertyName == "Number" || args.PropertyName == "Decade" || args.PropertyName == "IsTotalQuantity" || args.PropertyName == "UseQuantityRules")
            {
                SetAllPackedInOneQuantityValue();
            }

            // CountOfArticles is included here because the gross weight limit scales with the
            // package count when totals are entered.
            if (args.PropertyName == "ChildArticleItems" || args.PropertyName == "Number" || args.PropertyName == "Decade" || args.PropertyName == "IsTotalQuantity" || args.PropertyName == "CountOfArticles" || args.PropertyName == "UseQuantityRules")
            {
                SetGrossWeightProperties();
                SetLimitsPerPackageExceeded();
            }
            
            // The exemption sum depends on the article count and on quantities. Child changes
            // reach it through the child handler or InnerPackingChanged instead.
            if(args.PropertyName == "Number" || args.PropertyName == "Decade" || args.PropertyName == "IsTotalQuantity" || args.PropertyName == "CountOfArticles" || args.PropertyName == "UseQuantityRules")
            {
                NotifyPropertyChanged("ExemptionQuantitySum");
            }

            // An emptied item has its active gross weight zeroed through the view model setter,
            // which also raises GrossWeightValue.
            if (args.PropertyName == "IsEmpty")
            {
                ResetQuantityValues();
            }

            // A change of the child list is reported once through InnerPackingListChanged rather
            // than as a property. Every other name is forwarded so that bindings on same-named
            // properties refresh. A null name is sent as an empty string, which by the
            // INotifyPropertyChanged convention means all properties may have changed.
            if (args.PropertyName == "ChildArticleItems")
            {
                NotifyInnerPackingListChanged();
            } else NotifyPropertyChanged(args.PropertyName ?? "");
        }

        /// <summary>
        /// Children share one handler as well. Only quantity, article count, per-mode
        /// dangerous-good and lithium-battery changes trigger a refresh. That refresh repeats the
        /// InnerPackingChanged steps except the item-level recomputation, and then raises
        /// InnerPackingListChanged.
        /// </summary>
        protected void OnChildArticleItemPropertyChanged(object sender, PropertyChangedEventArgs args)
        {
            if (args.PropertyName == "Number" || args.PropertyName == "Decade" || args.PropertyName == "CountOfArticles" || args.PropertyName == "DangerousGoodRoad" || args.PropertyName == "DangerousGoodRail" || args.PropertyName == "DangerousGoodSea" || args.PropertyName == "DangerousGoodAir" || args.PropertyName == "IsLithiumBatteryShipmentModeIB")
            {
                SetDangerousGoodLabelList();
                // Must precede SetLimitsPerPackageExceeded, which folds the freshly computed
                // all-packed-in-one value into its result.
                SetAllPackedInOneQuantityValue();
                SetLimitsPerPackageExceeded();
                NotifyPropertyChanged("ExemptionQuantitySum");
                NotifyInnerPackingListChanged();
            }
        }

        /// <summary>
        /// GrossWeightValue and GrossWeightUnitSymbol read and write whichever of the total or
        /// per-substance quantities IsTotalQuantity selects. Copying number and unit into the newly
        /// active source keeps the shown weight unchanged across the switch. For example, 5 entered
        /// per substance still reads 5 after switching to totals.
        /// </summary>
        protected void ChangeQuantitySource()
        {
            if (ArticleItem.IsTotalQuantity)
            {
                ArticleItem.TotalQuantities.GrossWeight.Number = ArticleItem.HazardSubstance.Quantities.GrossWeight.Number;
                ArticleItem.TotalQuantities.GrossWeight.Unit = ArticleItem.HazardSubstance.Quantities.GrossWeight.Unit;
            }
            else
            {
                ArticleItem.HazardSubstance.Quantities.GrossWeight.Number = ArticleItem.TotalQuantities.GrossWeight.Number;
                ArticleItem.HazardSubstance.Quantities.GrossWeight.Unit = ArticleItem.TotalQuantities.GrossWeight.Unit;
            }
        }

        /// <summary>
        /// Only the active gross weight is cleared; net weights, volumes and explosive masses are
        /// left as they are.
        /// </summary>
        protected void ResetQuantityValues()
        {
            GrossWeightValue = 0.0M;
        }

        /// <summary>
        /// Updates the ViewModel from a new ArticleItem
        /// </summary>
        /// <param name="ArticleItem"></param>
        public void SetArticleItem(ArticleItem ArticleItem)
        {
            // Handlers are detached while ArticleItem still refers to the previous item; on the
            // first call that is null and the detach is skipped. Attaching comes last, so the new
            // item's events reach this instance only once every derived value is in place.
            UnsetEventHandler();
            this.ArticleItem = ArticleItem;
            // The type list is built before the UN codes, because the codes are chosen from the
            // current packaging type.
            SetOuterPackagingTypes();
            SetOuterPackagingUnCodes();
            SetGrossWeightProperties();
            SetDangerousGoodLabelList();
            NotifyPropertyChanged("ExemptionQuantitySum");
            // Must run before SetLimitsPerPackageExceeded below, which reads the value computed
            // here.
            SetAllPackedInOneQuantityValue();
            SetLimitsPerPackageExceeded();
            SetEventHandler();
        }

        protected void SetOuterPackagingTypes()
        {
            // The list is built from the transport mode alone; the item's own data does not affect
            // it.
            OuterPackagingTypes = PackageType.GetPackageTypes(TransportMode, false, true, false);
        }

        protected void SetOuterPackagingUnCodes()
        {
            // No codes are offered when the mode and rules allow no UN type, or when a free-form
            // packaging type is in use.
            if (!HasOuterPackagingUnType || (HasOuterPackagingUnType && UseAlternativePackagingType))
            {
                OuterPackagingUnCodes = new string[]{};
            }
            else
            {
                // When the lookup returns no codes, a single empty entry is inserted, so the list
                // still holds one blank choice and HasOuterPackagingUnCode becomes true. Each
                // assignment is a new array and the setter compares by reference, so
                // OuterPackagingUnCodes is announced on every rebuild.
                OuterPackagingUnCodes = PackageCode.GetCodes(OuterPackingType, IsOuterPackagingUnCodeOptional, true);
                var codes = new List<string>();
                codes.AddRange(OuterPackagingUnCodes);
                if (codes.Count == 0) codes.Insert(0, string.Empty);
                OuterPackagingUnCodes = codes.ToArray();
            }
            // A zero length arises only from the first branch above.
            HasOuterPackagingUnCode = OuterPackagingUnCodes.Length != 0;
        }

        /// <summary>
        /// Mirrors SetEventHandler subscription by subscription, so the two methods must be edited
        /// together. Any handler left attached would keep reacting to an earlier item's changes
        /// after SetArticleItem or Dispose.
        /// </summary>
        protected void UnsetEventHandler()
        {
            if (ArticleItem != null)
            {
                ArticleItem.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.HazardSubstance.Quantities.NetWeight.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.HazardSubstance.Quantities.NetWeight.Unit.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.HazardSubstance.Quantities.NetVolume.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.HazardSubstance.Quantities.NetVolume.Unit.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.HazardSubstance.Quantities.GrossWeight.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.HazardSubstance.Quantities.GrossWeight.Unit.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.HazardSubstance.Quantities.NetExplosiveMass.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.HazardSubstance.Quantities.NetExplosiveMass.Unit.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.TotalQuantities.NetWeight.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.TotalQuantities.NetWeight.Unit.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.TotalQuantities.NetVolume.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.TotalQuantities.NetVolume.Unit.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.TotalQuantities.GrossWeight.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.TotalQuantities.GrossWeight.Unit.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.TotalQuantities.NetExplosiveMass.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.TotalQuantities.NetExplosiveMass.Unit.PropertyChanged -= OnArticleItemPropertyChanged;
                ArticleItem.Packaging.PropertyChanged -= OnArticleItemPropertyChanged;
                // Only children still in the list are visited. A child removed through
                // RemoveChildArticleItem was already detached there.
                foreach (var childArticleItem in ArticleItem.ChildArticleItems)
                {
                    UnsetEventHandlerOnChildArticleItem(childArticleItem);
                }
            }
        }

        /// <summary>
        /// Detaches the child handler from exactly the child objects that
        /// SetEventHandlerOnChildArticleItem attaches it to, so these two lists must stay
        /// identical.
        /// </summary>
        protected void UnsetEventHandlerOnChildArticleItem(ArticleItem ChildArticleItem)
        {
            ChildArticleItem.PropertyChanged -= OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.NetWeight.PropertyChanged -= OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.NetWeight.Unit.PropertyChanged -= OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.NetVolume.PropertyChanged -= OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.NetVolume.Unit.PropertyChanged -= OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.GrossWeight.PropertyChanged -= OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.GrossWeight.Unit.PropertyChanged -= OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.NetExplosiveMass.PropertyChanged -= OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.NetExplosiveMass.Unit.PropertyChanged -= OnChildArticleItemPropertyChanged;
            ChildArticleItem.TransportationProperty.PropertyChanged -= OnChildArticleItemPropertyChanged;
            ChildArticleItem.TransportationProperty.AlternativeProperShippingName.PropertyChanged -= OnChildArticleItemPropertyChanged;
            ChildArticleItem.TransportationProperty.TechnicalName.PropertyChanged -= OnChildArticleItemPropertyChanged;
        }

        /// <summary>
        /// Every quantity of both sources, and each quantity's unit, is observed. A change to
        /// either the per-substance or the total quantities therefore reaches
        /// OnArticleItemPropertyChanged, as does a change to the packaging object. Children get the
        /// separate child handler.
        /// </summary>
        protected void SetEventHandler()
        {
            ArticleItem.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.HazardSubstance.Quantities.NetWeight.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.HazardSubstance.Quantities.NetWeight.Unit.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.HazardSubstance.Quantities.NetVolume.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.HazardSubstance.Quantities.NetVolume.Unit.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.HazardSubstance.Quantities.GrossWeight.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.HazardSubstance.Quantities.GrossWeight.Unit.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.HazardSubstance.Quantities.NetExplosiveMass.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.HazardSubstance.Quantities.NetExplosiveMass.Unit.PropertyChanged += OnArticleItemPropertyChanged;

            ArticleItem.TotalQuantities.NetWeight.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.TotalQuantities.NetWeight.Unit.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.TotalQuantities.NetVolume.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.TotalQuantities.NetVolume.Unit.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.TotalQuantities.GrossWeight.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.TotalQuantities.GrossWeight.Unit.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.TotalQuantities.NetExplosiveMass.PropertyChanged += OnArticleItemPropertyChanged;
            ArticleItem.TotalQuantities.NetExplosiveMass.Unit.PropertyChanged += OnArticleItemPropertyChanged;

            ArticleItem.Packaging.PropertyChanged += OnArticleItemPropertyChanged;
            foreach (var childArticleItem in ArticleItem.ChildArticleItems)
            {
                SetEventHandlerOnChildArticleItem(childArticleItem);
            }
        }

        /// <summary>
        /// Children are observed on their quantities, their transportation property, and its
        /// shipping-name and technical-name objects. Only the names listed in
        /// OnChildArticleItemPropertyChanged cause a refresh.
        /// </summary>
        protected void SetEventHandlerOnChildArticleItem(ArticleItem ChildArticleItem) 
        {
            ChildArticleItem.PropertyChanged += OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.NetWeight.PropertyChanged += OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.NetWeight.Unit.PropertyChanged += OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.NetVolume.PropertyChanged += OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.NetVolume.Unit.PropertyChanged += OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.GrossWeight.PropertyChanged += OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.GrossWeight.Unit.PropertyChanged += OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.NetExplosiveMass.PropertyChanged += OnChildArticleItemPropertyChanged;
            ChildArticleItem.HazardSubstance.Quantities.NetExplosiveMass.Unit.PropertyChanged += OnChildArticleItemPropertyChanged;
            ChildArticleItem.TransportationProperty.PropertyChanged += OnChildArticleItemPropertyChanged;
            ChildArticleItem.TransportationProperty.AlternativeProperShippingName.PropertyChanged += OnChildArticleItemPropertyChanged;
            ChildArticleItem.TransportationProperty.TechnicalName.PropertyChanged += OnChildArticleItemPropertyChanged;
        }

        /// <param name="ChildArticleItem"></param>
        public void AddChildArticleItem(ArticleItem ChildArticleItem)
        {
            // The child joins the item before anything else, so the refresh in InnerPackingChanged
            // already sees it.
            ArticleItem.AddArticleItem(ChildArticleItem);
            // A child whose own state is cargo-aircraft-only clears the item's CargoAircraftOnly
            // flag. UseCargoAircraftOnlyRule is the negation of that flag combined with
            // HasCargoAircraftOnly. On air without the freight-aircraft and 955 rules, it
            // therefore then reads true.
            if (ChildArticleItem.GetQuantityState(TransportMode) == QuantityState.CargoAircraftOnly && ArticleItem.UseQuantityRules[(int)QuantityRule.CargoAircraftOnly])
            {
                ArticleItem.SetUseQuantityRule(QuantityRule.CargoAircraftOnly, false);
            }
            // The child is subscribed only after it has been added. InnerPackingChanged then
            // recomputes everything with the child in place.
            SetEventHandlerOnChildArticleItem(ChildArticleItem);
            InnerPackingChanged();
        }
        
        /// <param name="ChildArticleItem"></param>
        public void RemoveChildArticleItem(ArticleItem ChildArticleItem)
        {
            // The child's handlers are detached before it leaves the item, so its later changes no
            // longer trigger refreshes. The refresh then recomputes without it.
            UnsetEventHandlerOnChildArticleItem(ChildArticleItem);
            ArticleItem.RemoveArticleItem(ChildArticleItem);
            InnerPackingChanged();
        }
        
        /// <summary>
        /// very expensive, use only if you know what you're doing
        /// </summary>
        public void InnerPackingChanged()
        {
            // The item recomputes its child-derived data first, because the label list, exemption
            // sum and quantity state read below are all taken from the item. The all-packed-in-one
            // value again precedes the limit check.
            ArticleItem.ChildArticleItemChanged();
            SetDangerousGoodLabelList();
            NotifyPropertyChanged("ExemptionQuantitySum");
            SetAllPackedInOneQuantityValue();
            SetLimitsPerPackageExceeded();
        }

        /// <summary>
        /// Refreshes the UI logic if GrossWeight is needed with the current setted values
        /// </summary>
        protected void SetGrossWeightProperties()
        {
            // Gross weight becomes mandatory for sea transport, or whenever the 955 rule is set,
            // but a limit applies only under the 955 rule.
            IsGrossWeightMandatory = TransportMode == TransportMode.Sea || ArticleItem.UseQuantityRules[(int)QuantityRule.PackagingInstruction955Limit];
            if (IsGrossWeightMandatory && ArticleItem.UseQuantityRules[(int)QuantityRule.PackagingInstruction955Limit])
            {
                // The limit is 30 per package, scaled by the package count when totals are
                // entered. For example, 4 packages give 120 with totals and 30 with per-package
                // entry. Without the 955 rule, decimal.MaxValue stands for no limit.
                GrossWeightLimitValue = IsTotalQuantity ? 30 * CountOfPackages : 30.0M;
            }
            else GrossWeightLimitValue = decimal.MaxValue;
        }

        /// <summary>
        /// Refreshes the DangerousGoodLabel list based on the current QuantityState
        /// </summary>
        protected void SetDangerousGoodLabelList()
        {
            // Notified explicitly because the property setter skips its notification when the item
            // returns the same list instance, whose contents may still have changed.
            DangerousGoodLabelImageList = ArticleItem.GetQuantityStateLabels(TransportMode);
            NotifyPropertyChanged("DangerousGoodLabelImageList");
        }

        protected void SetLimitsPerPackageExceeded()
        {
            // The comparisons below rely on the declaration order of QuantityState: each rule
            // combination admits every state up to a threshold.
            var qs = ArticleItem.GetQuantityState(TransportMode);
            // A forbidden state does not mark the per-package limits as exceeded.
            if (qs == QuantityState.ForbiddenToTransport)
            {
                LimitsPerPackageNotExceeded = true;
            }
            else if (!ArticleItem.UseQuantityRules[(int)QuantityRule.FreightAircraftLimit] && !ArticleItem.UseQuantityRules[(int)QuantityRule.PackagingInstruction955Limit] && !ArticleItem.UseQuantityRules[(int)QuantityRule.CargoAircraftOnly])
            {
                // With no quantity rule flag set, states up to CargoAircraftOnly are within
                // limits.
                LimitsPerPackageNotExceeded = qs <= QuantityState.CargoAircraftOnly;
            }
            else if (!ArticleItem.UseQuantityRules[(int)QuantityRule.FreightAircraftLimit] && !ArticleItem.UseQuantityRules[(int)QuantityRule.PackagingInstruction955Limit] && ArticleItem.UseQuantityRules[(int)QuantityRule.CargoAircraftOnly])
            {
                // With only the CargoAircraftOnly flag set, the threshold drops to
                // FullDangerousGood.
                LimitsPerPackageNotExceeded = qs <= QuantityState.FullDangerousGood;
            }
            else if (!ArticleItem.UseQuantityRules[(int)QuantityRule.FreightAircraftLimit] && ArticleItem.UseQuantityRules[(int)QuantityRule.PackagingInstruction955Limit])
            {
                // The 955 rule without the freight-aircraft limit admits states up to
                // LimitedQuantity.
                LimitsPerPackageNotExceeded = qs <= QuantityState.LimitedQuantity;
            }
            else if (ArticleItem.UseQuantityRules[(int)QuantityRule.FreightAircraftLimit])
            {
                // The freight-aircraft limit overrides the other flags and admits only states up
                // to ExceptedQuantity. Together the four rule branches cover every combination of
                // flags.
                LimitsPerPackageNotExceeded = qs <= QuantityState.ExceptedQuantity;
            }
            // On air without the freight-aircraft limit, an item with children whose
            // all-packed-in-one value exceeds 1 also counts as exceeded; for example, 1.2 with two
            // children gives false. IsAddInnerPackagingEnabled still allows adding while that
            // value stays below 1, even when this flag is false.
            LimitsPerPackageNotExceeded = LimitsPerPackageNotExceeded && (!HasAllPackedInOneQuantityValue || !(allPackedInOneQuantityValue > 1.0M) || !ArticleItem.HasChildArticles);
        }

        protected void SetAllPackedInOneQuantityValue()
        {
            // Under the freight-aircraft limit the stored value is left unchanged.
            // HasAllPackedInOneQuantityValue is then false, so neither IsAddInnerPackagingEnabled
            // nor SetLimitsPerPackageExceeded lets the old value count.
            if (!ArticleItem.UseQuantityRules[(int)QuantityRule.FreightAircraftLimit])
            {
                // With the 955 rule set, the value is computed as for a limited quantity rather
                // than for the item's actual quantity state. AllPackedInOneQuantityValue shows
                // anything above 1 as "> 1".
                allPackedInOneQuantityValue = ArticleItem.GetAllPackedInOneQuantityValue(ArticleItem.UseQuantityRules[(int)QuantityRule.PackagingInstruction955Limit] ? QuantityState.LimitedQuantity : ArticleItem.GetQuantityState(TransportMode));
                NotifyPropertyChanged("AllPackedInOneQuantityValue");
            }
        }

        public void SaveChanges()
        {
            // Saving is delegated entirely to the item.
            ArticleItem.Save();
        }

        public void UndoChanges()
        {
            // Reloading is delegated to the item. Any resulting change reaches this view model
            // through the handlers still attached.
            ArticleItem.Reload();
        }

        public void Dispose()
        {
            // Detaches from the item and from all its current children, so their later changes no
            // longer reach this instance. The derived values are left as they were.
            UnsetEventHandler();
        }
        
        #endregion
    }
}
