using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Models;
using System;
using System.Collections.Generic;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    /// <summary>
    /// Read-only view of one dangerous good entry: UN number, shipping names in German and English,
    /// class, packing group, labels, excepted and limited quantity codes, special provisions, and
    /// flags such as radioactive or stabilized. Its methods build descriptive texts, give the
    /// transport mode, and turn the quantity codes into Quantity limits for inner and outer
    /// packaging.
    /// </summary>
    public interface IDangerousGood
    {
        #region Variables

        int ID { get; }
        TransportState TransportStatus { get; }

        string UnNumber { get; }
        string ProperShippingName { get; }
        string ProperShippingNameGerman { get; }
        string ProperShippingNameEnglish { get; }
        bool IsTechnicalNameRequired { get; }
        string AdditionalDescriptionGerman { get; }
        string AdditionalDescriptionEnglish { get; }

        Class Class { get; }
        string PackingGroup { get; }
        string Labels { get; }
        List<object> LabelList { get; }
        bool IsEnvironmentallyHazardous { get; }

        ExceptedQuantity ExceptedQuantity { get; }
        string LimitedQuantity { get; }

        string SpecialProvision { get; }
        /// <summary>
        /// Gives the provisions as an array next to the single SpecialProvision string;
        /// HasSpecialProvision tests for one code.
        /// </summary>
        string[] SpecialProvisions { get; }

        /// <summary>
        /// Nullable, so null means that no removal date is set.
        /// </summary>
        DateTime? Removed { get; }

        bool IsStabilized { get; }
        bool IsNetExplosiveMassRequired { get; }
        bool IsRadioactive { get; }

        bool IsObject { get; }
        bool CanHaveAlternativePackagingType { get; }

        Unit ApplicableQuantityUnit { get; }
        #endregion

        #region Methods

        string GetShortDescription();

        string GetAdditionalDescription();

        string GetDangerousGoodLabelsShippingExpression(List<DangerousGoodLabel> AdditionalLabels);

        TransportMode GetTransportMode();
        Quantity GetExceptedQuantityOfInnerPackaging();
        Quantity GetExceptedQuantityOfOuterPackaging();
        Quantity GetLimitedQuantityOfInnerPackaging();
        Quantity GetLimitedQuantityOfOuterPackaging();
        Quantity GetLimitedQuantityGrossWeightOfOuterPackaging();

        bool HasSpecialProvision(string SpecialProvision);

        /// <summary>
        /// Declaring ToString here adds no requirement, since the ToString every object inherits
        /// already satisfies it.
        /// </summary>
        string ToString();

        #endregion
    }
}
