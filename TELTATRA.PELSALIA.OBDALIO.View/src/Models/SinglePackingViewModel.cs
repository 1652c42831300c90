/*
 * Backs the editing of a single packing, which holds the dangerous good directly and is also the
 * outer packaging. It inherits the inner-packing behaviour and hands every outer-packaging
 * property to a private CompositePackingViewModel built over the same article. That view model's
 * change notifications are relayed under the same property names, so bindings to this object
 * follow it. Net quantities are read from either the per-packing set or the total set, chosen by
 * IsTotalQuantity, and are carried over when that flag flips. Dispose detaches the relay and
 * disposes the composite.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;

namespace TELTATRA.PELSALIA.OBDALIO.View.Models
{
    /// <summary>
    /// ViewModel for a single packing: a packing that holds the dangerous good directly, as an
    /// inner packing does, and is at the same time the outer packaging. The outer packaging
    /// (type, UN code, count, labels, total quantities, air rules) is handled by a
    /// <see cref="CompositePackingViewModel"/> over the same article.
    /// </summary>
    public class SinglePackingViewModel : InnerPackingViewModel, IDisposable
    {
        /// <summary>
        /// Created once in the constructor and shared by every outer-packaging property below; it
        /// edits the same ArticleItem as the base class.
        /// </summary>
        private readonly CompositePackingViewModel outerPacking;
        /// <summary>
        /// Fixed at construction, so toggling tanks later needs a new view model.
        /// </summary>
        private string[] outerPackagingTypes;

        /// <summary>
        /// Raised in addition to the ordinary PropertyChanged relay whenever the composite reports
        /// a new label list.
        /// </summary>
        public event EventHandler DangerousGoodLabelListChanged;

        /// <param name="IsConstructionSiteTankEnabled">Offers the construction site tank among
        /// the road packaging types.</param>
        public SinglePackingViewModel(ArticleItem ArticleItem, TransportMode TransportMode, bool IsConstructionSiteTankEnabled)
            : base(ArticleItem, TransportMode)
        {
            // Unlike inner packings of a composite packing, a single packing may be a tank.
            this.outerPackagingTypes = PackageType.GetPackageTypes(TransportMode, false, false, IsConstructionSiteTankEnabled);
            // Built before the handler is attached, so notifications raised during its own
            // construction are not relayed.
            this.outerPacking = new CompositePackingViewModel(ArticleItem, TransportMode);
            this.outerPacking.PropertyChanged += OnOuterPackingPropertyChanged;
        }

        /// <summary>
        /// The outer packaging's names are passed on unchanged, so the bound controls follow it.
        /// </summary>
        private void OnOuterPackingPropertyChanged(object sender, PropertyChangedEventArgs args)
        {
            // IsTotalQuantity is read again inside ChangeNetQuantitySource, which treats the
            // opposite set as the one being left.
            if (args.PropertyName == "IsTotalQuantity")
                this.ChangeNetQuantitySource();
            if (args.PropertyName == "DangerousGoodLabelImageList")
                this.DangerousGoodLabelListChanged?.Invoke(this, EventArgs.Empty);
            // Runs for every name, including the two handled above, so bound controls also see the
            // composite's own change.
            this.NotifyPropertyChanged(args.PropertyName);
        }

        protected override void NotifyComputedPropertiesChanged()
        {
            base.NotifyComputedPropertiesChanged();
            // Both are computed from other properties and have no setter that could raise them.
            this.NotifyPropertyChanged("IsTotalQuantityEnabled");
            this.NotifyPropertyChanged("PreviewShippingPaperEntry");
        }

        #region Outer packaging

        public string[] OuterPackagingTypes
        {
            get { return this.outerPackagingTypes; }
        }

        public bool UseAlternativePackagingType
        {
            get { return this.outerPacking.UseAlternativePackagingType; }
            set { this.outerPacking.UseAlternativePackagingType = value; }
        }

        public string OuterPackingType
        {
            get { return this.outerPacking.OuterPackingType; }
            set { this.outerPacking.OuterPackingType = value; }
        }

        public string[] OuterPackagingUnCodes
        {
            get { return this.outerPacking.OuterPackagingUnCodes; }
        }

        public string OuterPackingUnCode
        {
            get { return this.outerPacking.OuterPackingUnCode; }
            set { this.outerPacking.OuterPackingUnCode = value; }
        }

        public bool IsSalvagePackaging
        {
            // Stored on the article's packaging directly rather than through the composite, so
            // this class raises its own notification.
            get { return this.ArticleItemModel.Packaging.IsSalvagePackaging; }
            set
            {
                // Setting the current value again raises nothing.
                if (this.IsSalvagePackaging != value)
                {
                    this.ArticleItemModel.Packaging.IsSalvagePackaging = value;
                    this.NotifyPropertyChanged("IsSalvagePackaging");
                }
            }
        }

        public int CountOfPackages
        {
            get { return this.outerPacking.CountOfPackages; }
            set { this.outerPacking.CountOfPackages = value; }
        }

        public IList<DangerousGoodLabel> DangerousGoodLabelImageList
        {
            get { return this.outerPacking.DangerousGoodLabelImageList; }
        }

        public bool HasCargoAircraftOnly
        {
            get { return this.outerPacking.HasCargoAircraftOnly; }
        }

        public bool UseCargoAircraftOnlyRule
        {
            get { return this.outerPacking.UseCargoAircraftOnlyRule; }
            set { this.outerPacking.UseCargoAircraftOnlyRule = value; }
        }

        /// <summary>
        /// The line the packing gives on the shipping paper.
        /// </summary>
        public string PreviewShippingPaperEntry
        {
            get
            {
                // Two lines joined by Environment.NewLine: the dangerous-good expression first,
                // then the packaging expression, both for the current transport mode.
                return this.ArticleItemModel.GetDefaultDangerousGoodExpression(this.TransportMode) + System.Environment.NewLine +
                    this.ArticleItemModel.GetArticlePackagingShippingExpression(this.TransportMode);
            }
        }

        #endregion

        #region Quantities per packing or in total

        /// <summary>
        /// Quantities for all packings together make sense only for more than one packing.
        /// </summary>
        public bool IsTotalQuantityEnabled
        {
            // With AcceptChangeDangerousGood true, 1 package gives false and 3 give true; with it
            // false the result is always false.
            get { return this.AcceptChangeDangerousGood && this.CountOfPackages > 1; }
        }

        public bool IsTotalQuantity
        {
            get { return this.outerPacking.IsTotalQuantity; }
            set { this.outerPacking.IsTotalQuantity = value; }
        }

        /// <summary>
        /// The quantities the fields show: those of all packings together or those of one.
        /// </summary>
        private QuantitySet Quantities
        {
            // Chosen anew on every read, so flipping IsTotalQuantity redirects all six net
            // properties at once without other state.
            get { return this.IsTotalQuantity ? this.ArticleItemModel.TotalQuantities : this.ArticleItemModel.HazardSubstance.Quantities; }
        }

        /// <summary>
        /// The net quantities are carried over to the new source, as CompositePackingViewModel
        /// does with the gross weight, so the shown values survive the switch.
        /// </summary>
        private void ChangeNetQuantitySource()
        {
            // The opposite of the set Quantities now returns. Example: switching to totals with 5
            // kg per packing writes 5 kg into TotalQuantities' net weight.
            var source = this.IsTotalQuantity ? this.ArticleItemModel.HazardSubstance.Quantities : this.ArticleItemModel.TotalQuantities;
            // Gross weight is absent here because it belongs to the composite.
            foreach (var quantityType in new[] { QuantityType.NetWeight, QuantityType.NetVolume, QuantityType.NetExplosiveMass })
            {
                // The Quantities array is indexed by the QuantityType value cast to int, so the
                // enum values must match the array positions.
                this.Quantities.Quantities[(int)quantityType].Number = source.Quantities[(int)quantityType].Number;
                this.Quantities.Quantities[(int)quantityType].Unit = source.Quantities[(int)quantityType].Unit;
            }
            // Only the value names are raised, although the units were copied too.
            this.NotifyPropertyChanged("NetWeightValue");
            this.NotifyPropertyChanged("NetVolumeValue");
            this.NotifyPropertyChanged("NetExplosiveMassValue");
        }

        /// <summary>
        /// new hides the inherited member; code holding this object as InnerPackingViewModel still
        /// reaches the base property, not this one.
        /// </summary>
        public new decimal NetWeightValue
        {
            get { return this.Quantities.NetWeight.Number; }
            set { this.SetQuantityNumber(this.Quantities.NetWeight, value, "NetWeightValue"); }
        }

        public new string NetWeightUnitSymbol
        {
            get { return this.Quantities.NetWeight.Unit.Symbol; }
            set { this.SetQuantityUnit(this.Quantities.NetWeight, value, "NetWeightUnitSymbol"); }
        }

        public new decimal NetVolumeValue
        {
            get { return this.Quantities.NetVolume.Number; }
            set { this.SetQuantityNumber(this.Quantities.NetVolume, value, "NetVolumeValue"); }
        }

        public new string NetVolumeUnitSymbol
        {
            get { return this.Quantities.NetVolume.Unit.Symbol; }
            set { this.SetQuantityUnit(this.Quantities.NetVolume, value, "NetVolumeUnitSymbol"); }
        }

        public new decimal NetExplosiveMassValue
        {
            get { return this.Quantities.NetExplosiveMass.Number; }
            set { this.SetQuantityNumber(this.Quantities.NetExplosiveMass, value, "NetExplosiveMassValue"); }
        }

        public new string NetExplosiveMassUnitSymbol
        {
            get { return this.Quantities.NetExplosiveMass.Unit.Symbol; }
            set { this.SetQuantityUnit(this.Quantities.NetExplosiveMass, value, "NetExplosiveMassUnitSymbol"); }
        }

        /// <summary>
        /// Gross weight is the outer packaging's, unlike the net quantities kept in this class.
        /// </summary>
        public new decimal GrossWeightValue
        {
            get { return this.outerPacking.GrossWeightValue; }
            set { this.outerPacking.GrossWeightValue = value; }
        }

        public new string GrossWeightUnitSymbol
        {
            get { return this.outerPacking.GrossWeightUnitSymbol; }
            set { this.outerPacking.GrossWeightUnitSymbol = value; }
        }

        private void SetQuantityNumber(Quantity Quantity, decimal Value, string PropertyName)
        {
            // decimal equality ignores scale, so 5.0 and 5.00 count as equal and raise nothing.
            if (!decimal.Equals(Quantity.Number, Value))
            {
                Quantity.Number = Value;
                this.NotifyPropertyChanged(PropertyName);
            }
        }

        private void SetQuantityUnit(Quantity Quantity, string Symbol, string PropertyName)
        {
            // Ordinal comparison is case-sensitive: "kg" against "KG" calls ChangeUnit.
            if (!string.Equals(Quantity.Unit.Symbol, Symbol, StringComparison.Ordinal))
            {
                Quantity.ChangeUnit(Symbol);
                this.NotifyPropertyChanged(PropertyName);
            }
        }

        #endregion

        public void Dispose()
        {
            // While attached, the article's events keep both view models reachable.
            this.outerPacking.PropertyChanged -= OnOuterPackingPropertyChanged;
            // Detaching first means anything the composite raises while it is disposed no longer
            // reaches this view model.
            this.outerPacking.Dispose();
        }
    }
}
