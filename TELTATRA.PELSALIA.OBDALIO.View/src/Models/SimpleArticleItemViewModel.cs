using System;
using System.ComponentModel;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;

namespace TELTATRA.PELSALIA.OBDALIO.View.Models
{
    /// <summary>
    /// ViewModel for the short article entry of one transport mode: UN number, packaging by its
    /// UN code, count and quantities. The quantity rules come from
    /// <see cref="ArticleItemViewModel"/>.
    /// </summary>
    public class SimpleArticleItemViewModel : ArticleItemViewModel
    {
        private string unNumber;
        private string packageCode;
        private bool isInvalidUnNumber;
        private string netQuantityUnitType;

        /// <summary>
        /// Raised when the dangerous good changes between one measured by mass and one measured
        /// by volume, so the unit lists are filled again.
        /// </summary>
        public event EventHandler NetQuantityUnitSymbolsChanged;

        /// <summary>
        /// Raised when a UN number has several entries, so that one of them is chosen.
        /// </summary>
        public event EventHandler SelectProperShippingNameRequested;

        public TransportMode TransportMode { get; protected set; }

        public SimpleArticleItemViewModel(ArticleItem ArticleItem, TransportMode TransportMode) : base(ArticleItem)
        {
            this.TransportMode = TransportMode;
            this.SetQuantityProperties(TransportMode);
            this.netQuantityUnitType = this.GetNetQuantityUnitType();
            this.PropertyChanged += OnPropertyChanged;
        }

        /// <summary>
        /// The base class announces its mandatory flags; the form binds them under these names.
        /// </summary>
        private void OnPropertyChanged(object sender, PropertyChangedEventArgs args)
        {
            if (args.PropertyName == "IsGrossWeightMandatory")
                this.NotifyPropertyChanged("IsGrossWeightRequired");
            else if (args.PropertyName == "IsNetExplosiveMassMandatory")
                this.NotifyPropertyChanged("IsNetExplosiveMassRequired");
        }

        public string WindowTitleAppendingText
        {
            get
            {
                if (!string.IsNullOrEmpty(this.ArticleNumber) && !string.IsNullOrEmpty(this.Name))
                    return this.ArticleNumber + " " + this.Name;
                var dangerousGood = this.GetDangerousGood();
                return dangerousGood != null ? "UN " + dangerousGood.UnNumber : string.Empty;
            }
        }

        #region Dangerous good

        private IDangerousGood GetDangerousGood()
        {
            return this.ArticleItemModel.TransportationProperty.DangerousGoods[(int)this.TransportMode];
        }

        /// <summary>
        /// The typed UN number. Four characters look the dangerous good up; with several entries
        /// the first is taken and SelectProperShippingNameRequested asks for the right one.
        /// </summary>
        public string UnNumber
        {
            get { return this.unNumber ?? this.GetDangerousGood()?.UnNumber ?? string.Empty; }
            set
            {
                if (string.Equals(this.UnNumber, value, StringComparison.Ordinal))
                    return;

                this.unNumber = value;
                this.NotifyPropertyChanged("UnNumber");
                var result = this.ArticleItemModel.SetDangerousGood(this.TransportMode, value);
                this.OnDangerousGoodChanged();
                if (result == SetResult.HasOptions)
                    this.SelectProperShippingNameRequested?.Invoke(this, EventArgs.Empty);
            }
        }

        public bool IsInvalidUnNumber
        {
            get { return this.isInvalidUnNumber; }
            protected set
            {
                if (this.isInvalidUnNumber != value)
                {
                    this.isInvalidUnNumber = value;
                    this.NotifyPropertyChanged("IsInvalidUnNumber");
                }
            }
        }

        public string Identification
        {
            get { return this.ArticleItemModel.GetDangerousGoodShortDescription(this.TransportMode); }
        }

        public void SetDangerousGood(int DangerousGoodId)
        {
            this.SetDangerousGood(DangerousGoodId, this.TransportMode);
            this.unNumber = null;
            this.NotifyPropertyChanged("UnNumber");
            this.OnDangerousGoodChanged();
        }

        private void OnDangerousGoodChanged()
        {
            this.SetDangerousGoodProperties();
            this.SetQuantityProperties(this.TransportMode);
            // A typed number that found no entry is marked; an empty field is not.
            this.IsInvalidUnNumber = !string.IsNullOrEmpty(this.UnNumber) && this.GetDangerousGood()?.UnNumber != this.UnNumber;
            this.NotifyPropertyChanged("Identification");
            this.NotifyPropertyChanged("IsPackageCodeRequired");
            this.NotifyPropertyChanged("NetQuantityValue");
            this.NotifyPropertyChanged("NetQuantityUnitSymbol");
            var unitType = this.GetNetQuantityUnitType();
            if (unitType != this.netQuantityUnitType)
            {
                this.netQuantityUnitType = unitType;
                this.NetQuantityUnitSymbolsChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        #endregion

        #region Packaging

        public int CountOfArticle
        {
            get { return this.ArticleItemModel.CountOfArticles; }
            set
            {
                if (this.CountOfArticle != value)
                {
                    this.ArticleItemModel.CountOfArticles = value;
                    this.NotifyPropertyChanged("CountOfArticle");
                }
            }
        }

        public string PackageType
        {
            get { return this.ArticleItemModel.Packaging.Type.CurrentCulture; }
            set
            {
                if (!string.Equals(this.PackageType, value, StringComparison.Ordinal))
                {
                    this.ArticleItemModel.Packaging.Type.CurrentCulture = value;
                    this.NotifyPropertyChanged("PackageType");
                }
            }
        }

        /// <summary>
        /// The typed UN packaging code, e.g. "4G". A known code sets the packaging type.
        /// </summary>
        public string PackageCode
        {
            get { return this.packageCode ?? this.ArticleItemModel.Packaging.UnCode; }
            set
            {
                if (string.Equals(this.PackageCode, value, StringComparison.Ordinal))
                    return;

                this.packageCode = value;
                var code = Base.Regulations.PackageCode.Get(value);
                if (code.ID > 0)
                    this.PackageCodeId = code.ID;
                this.NotifyPropertyChanged("PackageCode");
                this.NotifyPropertyChanged("IsInvalidPackageCode");
            }
        }

        /// <summary>
        /// The ID of the packaging code in the core data, 0 when the typed code is unknown.
        /// </summary>
        public int PackageCodeId
        {
            get
            {
                var code = Base.Regulations.PackageCode.Get(this.PackageCode ?? string.Empty);
                return code.Code == this.PackageCode ? code.ID : 0;
            }
            set
            {
                var code = Base.Regulations.PackageCode.Get(value);
                this.packageCode = null;
                this.ArticleItemModel.Packaging.SeTypeByUnCode(code.Code);
                this.NotifyPropertyChanged("PackageCodeId");
                this.NotifyPropertyChanged("PackageCode");
                this.NotifyPropertyChanged("PackageType");
                this.NotifyPropertyChanged("IsInvalidPackageCode");
            }
        }

        public bool IsInvalidPackageCode
        {
            get { return !string.IsNullOrEmpty(this.PackageCode) && this.PackageCodeId <= 0; }
        }

        /// <summary>
        /// A dangerous good is packed in UN approved packaging, which has a code.
        /// </summary>
        public bool IsPackageCodeRequired
        {
            get { return this.GetDangerousGood() != null; }
        }

        #endregion

        #region Quantities

        /// <summary>
        /// Mass or volume, as the dangerous good of this transport mode is measured.
        /// </summary>
        private string GetNetQuantityUnitType()
        {
            return this.ArticleItemModel.GetApplicableDangerousGoodQuantityType(this.TransportMode) == QuantityType.NetVolume
                ? Unit.VOLUME_TYPE_EXPRESSION : Unit.MASS_TYPE_EXPRESSION;
        }

        private Quantity NetQuantity
        {
            get { return this.ArticleItemModel.HazardSubstance.Quantities.Quantities[(int)this.ArticleItemModel.GetApplicableDangerousGoodQuantityType(this.TransportMode)]; }
        }

        public string[] NetUnitSymbols
        {
            get { return Unit.GetSymbolList(this.GetNetQuantityUnitType()); }
        }

        public decimal NetQuantityValue
        {
            get { return this.NetQuantity.Number; }
            set
            {
                if (!decimal.Equals(this.NetQuantityValue, value))
                {
                    this.NetQuantity.Number = value;
                    this.NotifyPropertyChanged("NetQuantityValue");
                }
            }
        }

        public string NetQuantityUnitSymbol
        {
            get { return this.NetQuantity.Unit.Symbol; }
            set
            {
                if (!string.IsNullOrEmpty(value) && !string.Equals(this.NetQuantityUnitSymbol, value, StringComparison.Ordinal))
                {
                    this.NetQuantity.ChangeUnit(value);
                    this.NotifyPropertyChanged("NetQuantityUnitSymbol");
                }
            }
        }

        public bool IsGrossWeightRequired
        {
            get { return this.IsGrossWeightMandatory; }
        }

        public bool IsNetExplosiveMassRequired
        {
            get { return this.IsNetExplosiveMassMandatory; }
        }

        #endregion
    }
}
