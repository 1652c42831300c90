using System;
using System.ComponentModel;
using System.Drawing;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;

namespace TELTATRA.PELSALIA.OBDALIO.View.Models
{
    /// <summary>
    /// ViewModel for one packing that holds a dangerous good directly, for one transport mode.
    /// The article's own values come from <see cref="ArticleItemViewModel"/>; this class adds the
    /// transport mode and what follows from it: limits per package, flashpoint, transport
    /// category and exemption quantity.
    /// </summary>
    public class InnerPackingViewModel : ArticleItemViewModel
    {
        /// <summary>
        /// ADR 1.1.3.6: the exemption value per transport unit may not exceed 1000.
        /// </summary>
        private const decimal EXEMPTION_SUM_LIMIT = 1000m;

        public event EventHandler LithiumBatteryShipmentModeChanged;

        public TransportMode TransportMode { get; protected set; }

        public InnerPackingViewModel(ArticleItem ArticleItem, TransportMode TransportMode) : base(ArticleItem)
        {
            this.TransportMode = TransportMode;
            // The base class derived the quantity fields from the primary transport mode; they
            // are derived again for the mode this packing is shown for.
            this.SetQuantityProperties(TransportMode);
            this.PropertyChanged += OnPropertyChanged;
        }

        /// <summary>
        /// Changes of quantities, counts, rules and dangerous goods change the computed values,
        /// so those are announced again. Only names that are not announced here trigger it.
        /// </summary>
        private void OnPropertyChanged(object sender, PropertyChangedEventArgs args)
        {
            switch (args.PropertyName)
            {
                case "LithiumBatteryShipmentModeIB":
                case "IsLithiumBatteryShipmentModeIB":
                    this.LithiumBatteryShipmentModeChanged?.Invoke(this, EventArgs.Empty);
                    this.NotifyComputedPropertiesChanged();
                    break;
                case "NetWeightValue":
                case "NetVolumeValue":
                case "GrossWeightValue":
                case "NetExplosiveMassValue":
                case "NetWeightUnitSymbol":
                case "NetVolumeUnitSymbol":
                case "NetExplosiveMassUnitSymbol":
                case "Number":
                case "Decade":
                case "CountOfArticles":
                case "IsEmptyClosure":
                case "IsTotalQuantity":
                case "UseQuantityRules":
                case "HasNoFlashpoint":
                case "IsEnvironmentallyHazardous":
                    this.NotifyComputedPropertiesChanged();
                    break;
            }
        }

        protected virtual void NotifyComputedPropertiesChanged()
        {
            this.NotifyPropertyChanged("IsFlashpointEnabled");
            this.NotifyPropertyChanged("ExemptionQuantitySum");
            this.NotifyPropertyChanged("ExemptionQuantityStateColor");
            this.NotifyPropertyChanged("ExemptionQuantityStateImage");
            this.NotifyPropertyChanged("LimitsPerPackageNotExceeded");
        }

        public string ArticleName
        {
            get { return this.Name; }
            set { this.Name = value; }
        }

        public string DangerousGoodShortDescription
        {
            get { return this.ArticleItemModel.GetDangerousGoodShortDescription(this.TransportMode); }
        }

        /// <summary>
        /// An article taken from the article list keeps its dangerous good and packaging; only a
        /// packing without article number accepts another dangerous good.
        /// </summary>
        public bool AcceptChangeDangerousGood
        {
            get { return string.IsNullOrEmpty(this.ArticleItemModel.ArticleNumber); }
        }

        public IDangerousGood GetDangerousGood()
        {
            return this.ArticleItemModel.TransportationProperty.DangerousGoods[(int)this.TransportMode];
        }

        /// <summary>
        /// Assigns the dangerous good to the transport mode it belongs to and recomputes every
        /// value that depends on it.
        /// </summary>
        public void SetDangerousGood(IDangerousGood DangerousGood)
        {
            this.ArticleItemModel.SetDangerousGood(DangerousGood, string.Empty);
            this.OnDangerousGoodChanged();
        }

        protected void OnDangerousGoodChanged()
        {
            this.SetDangerousGoodProperties();
            this.SetQuantityProperties(this.TransportMode);
            this.NotifyPropertyChanged("DangerousGoodShortDescription");
            this.NotifyPropertyChanged("IsLithiumBattery");
            this.NotifyPropertyChanged("IsFlashpointRequired");
            this.NotifyPropertyChanged("TransportCategory");
            this.NotifyPropertyChanged("IsOptionalSegregationGroup");
            this.NotifyPropertyChanged("SegregationGroup");
            this.NotifyComputedPropertiesChanged();
        }

        public int CountOfArticles
        {
            get { return this.ArticleItemModel.CountOfArticles; }
            set
            {
                if (this.CountOfArticles != value)
                {
                    this.ArticleItemModel.CountOfArticles = value;
                    this.NotifyPropertyChanged("CountOfArticles");
                }
            }
        }

        /// <summary>
        /// The packaging type as free text, e.g. "Flasche".
        /// </summary>
        public string PackagingType
        {
            get { return this.ArticleItemModel.Packaging.Type.CurrentCulture; }
            set
            {
                if (!string.Equals(this.PackagingType, value, StringComparison.Ordinal))
                {
                    this.ArticleItemModel.Packaging.Type.CurrentCulture = value;
                    this.NotifyPropertyChanged("PackagingType");
                }
            }
        }

        /// <summary>
        /// An empty packaging has no type to name.
        /// </summary>
        public bool IsPackagingTypeMandatory
        {
            get { return !this.ArticleItemModel.Packaging.IsEmpty; }
        }

        #region Limits per package (air)

        /// <summary>
        /// Net quantity per package on passenger and cargo aircraft. decimal.MaxValue means no
        /// limit, zero or less that the good may not go on passenger aircraft. Other modes have no
        /// limit.
        /// </summary>
        public decimal LimitPerPackageValue
        {
            get
            {
                var dangerousGoodAir = this.TransportMode == TransportMode.Air ? this.GetDangerousGood() as DangerousGoodAir : null;
                return dangerousGoodAir?.GetNetQuantityPerPackage().Number ?? decimal.MaxValue;
            }
        }

        /// <summary>
        /// Net quantity per package on cargo aircraft only; for lithium batteries it depends on
        /// the shipment mode IB.
        /// </summary>
        public decimal LimitPerPackageCargoAircraftOnlyValue
        {
            get
            {
                var dangerousGoodAir = this.TransportMode == TransportMode.Air ? this.GetDangerousGood() as DangerousGoodAir : null;
                return dangerousGoodAir?.GetNetQuantityPerPackageCargoAircraftOnly(this.LithiumBatteryShipmentModeIB).Number ?? decimal.MaxValue;
            }
        }

        /// <summary>
        /// False once the quantities make the packing forbidden to transport, e.g. above the
        /// cargo aircraft limit.
        /// </summary>
        public bool LimitsPerPackageNotExceeded
        {
            get { return this.ArticleItemModel.GetQuantityState(this.TransportMode) != QuantityState.ForbiddenToTransport; }
        }

        #endregion

        #region Flashpoint

        /// <summary>
        /// A flashpoint is declared for flammable liquids (class 3).
        /// </summary>
        public bool IsFlashpointRequired
        {
            get { return this.GetDangerousGood()?.Class?.Number == "3"; }
        }

        public bool IsFlashpointEnabled
        {
            get { return this.IsFlashpointRequired && !this.HasNoFlashpoint; }
        }

        /// <summary>
        /// Setting it clears the flashpoint, which the model keeps as -274.
        /// </summary>
        public bool HasNoFlashpoint
        {
            get { return this.ArticleItemModel.TransportationProperty.HasNoFlashpoint; }
            set
            {
                if (this.HasNoFlashpoint != value)
                {
                    this.ArticleItemModel.TransportationProperty.HasNoFlashpoint = value;
                    if (value)
                    {
                        this.ArticleItemModel.HazardSubstance.LowerFlashpoint = -274;
                        this.LowerFlashpoint = string.Empty;
                    }
                    this.NotifyPropertyChanged("HasNoFlashpoint");
                }
            }
        }

        #endregion

        #region Exemption quantity (road)

        public bool HasExemptionQuantity
        {
            get { return this.TransportMode == TransportMode.Road; }
        }

        public string TransportCategory
        {
            get { return this.TransportMode == TransportMode.Road ? this.ArticleItemModel.TransportationProperty.DangerousGoodRoad?.TransportCategory ?? string.Empty : string.Empty; }
        }

        /// <summary>
        /// The exemption value of one packing times the count, as CompositePackingViewModel shows
        /// it. A negative value means no exemption is possible and is shown as ∞.
        /// </summary>
        public string ExemptionQuantitySum
        {
            get
            {
                var quantityValue = this.GetExemptionQuantityValue();
                return quantityValue < 0M ? "∞" : quantityValue.ToString("0.###");
            }
        }

        /// <summary>
        /// The colours of FormExemptionQuantityCalculator: green within the limit, yellow above it
        /// (full ADR), salmon for a good that transport category 0 excludes from the exemption.
        /// </summary>
        public Color ExemptionQuantityStateColor
        {
            get
            {
                if (this.IsExemptionExcluded())
                    return Color.Salmon;
                return this.IsExemptionLimitExceeded() ? Color.Yellow : Color.PaleGreen;
            }
        }

        public Image ExemptionQuantityStateImage
        {
            get
            {
                if (this.IsExemptionExcluded())
                    return Properties.Resources.forbidden;
                return this.IsExemptionLimitExceeded() ? Properties.Resources.full_adr : Properties.Resources.ok;
            }
        }

        private decimal GetExemptionQuantityValue()
        {
            if (this.ArticleItemModel.TransportationProperty.DangerousGoodRoad == null)
                return 0M;
            // The total quantity behind the value already counts the packages.
            return this.ArticleItemModel.GetTotalExemptionQuantityValue(1);
        }

        private bool IsExemptionLimitExceeded()
        {
            var quantityValue = this.GetExemptionQuantityValue();
            return quantityValue < 0M || quantityValue > EXEMPTION_SUM_LIMIT;
        }

        private bool IsExemptionExcluded()
        {
            return this.ArticleItemModel.TransportationProperty.DangerousGoodRoad?.GetApplicableExemptionQuantityTransportCategory() == 0;
        }

        #endregion

        public void SaveChanges()
        {
            this.ArticleItemModel.Save();
        }

        public void UndoChanges()
        {
            // The bindings wrote into the model on each change, so Reload is what discards them.
            this.ArticleItemModel.Reload();
        }
    }
}
