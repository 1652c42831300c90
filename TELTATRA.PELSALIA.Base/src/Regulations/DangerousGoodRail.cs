/*
 * Represents one rail dangerous-goods list entry mapped to its table, adding French name and
 * description columns plus classification code and hazard number. Setters raise change
 * notifications only on real changes. Unlike the air entity, the technical-name flag is not mapped
 * and is derived in SetPropertyStates from the special provisions and UN number, together with the
 * explosive-mass flag from Class.
 */
using System;
using System.ComponentModel.DataAnnotations.Schema;

using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Services;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    [Table("OBDALIO_REG_RID_DGLIST")]
    public class DangerousGoodRail : DangerousGood<DangerousGoodRail>, IDangerousGood, ICoreEntityObject
    {
        #region Persisted Properties

        [Column("DGLIST_PROPER_SHIPPING_NAME_FR")]
        public string ProperShippingNameFrench 
        {
            get { return _properShippingNameFrench; }
            set
            {
                if (string.Equals(_properShippingNameFrench, value, StringComparison.Ordinal)) { return; }
                _properShippingNameFrench = value;
                NotifyPropertyChanged("ProperShippingNameFrench");
            }
        }

        [Column("DGLIST_ADDITIONAL_DESCRIPTION_FR")]
        public string AdditionalDescriptionFrench
        {
            get { return _additionalDescriptionFrench; }
            set
            {
                if (string.Equals(_additionalDescriptionFrench, value, StringComparison.Ordinal)) { return; }
                _additionalDescriptionFrench = value;
                NotifyPropertyChanged("AdditionalDescriptionFrench");
            }
        }

        #endregion

        #region Calculated Properties

        /// <summary>
        /// Backing field for the unmapped technical-name flag, which only SetPropertyStates sets.
        /// </summary>
        private Boolean _technicalNameRequired;

        [NotMapped]
        public override Boolean IsTechnicalNameRequired
        {
            get { return _technicalNameRequired; }
            set
            {
                // The guard suppresses the change notification when the same value is assigned
                // again.
                if (_technicalNameRequired == value) { return; }
                _technicalNameRequired = value;
                NotifyPropertyChanged("IsTechnicalNameRequired");
            }
        }

        [Column("DGLIST_CLASSIFICATIONCODE_CODE")]
        public string ClassificationCode
        {
            get { return _classificationCode; }
            set
            {
                if (string.Equals(_classificationCode, value, StringComparison.Ordinal)) { return; }
                _classificationCode = value;
                NotifyPropertyChanged("ClassificationCode");
            }
        }

        [Column("DGLIST_HAZARD_NUMBER")]
        public string HazardNumber
        {
            get { return _hazardNumber; }
            set
            {
                if (string.Equals(_hazardNumber, value, StringComparison.Ordinal)) { return; }
                _hazardNumber = value;
                NotifyPropertyChanged("HazardNumber");
            }
        }

        #endregion

        #region Calculated Properties

        private Boolean _netExplosiveMassRequired;

        [NotMapped]
        public override Boolean IsNetExplosiveMassRequired
        {
            get { return _netExplosiveMassRequired; }
            set
            {
                if (_netExplosiveMassRequired == value) { return; }
                _netExplosiveMassRequired = value;
                NotifyPropertyChanged("IsNetExplosiveMassRequired");
            }
        }

        #endregion
        private string _properShippingNameFrench = string.Empty;
        private string _additionalDescriptionFrench = string.Empty;
        private string _classificationCode = string.Empty;
        private string _hazardNumber = string.Empty;

        public DangerousGoodRail()
        {
        }

        public static DangerousGoodRail Get(Int32? ID)
        {
            // A null ID becomes 0 for Find, and a missing row falls back to GetNew().
            return CoreDataContext.GetInstance().DangerousGoodsRail.Find(ID.GetValueOrDefault()) ?? GetNew();
        }

        public override TransportMode GetTransportMode()
        {
            return TransportMode.Rail;
        }

        protected override void SetPropertyStates()
        {
            // A null SpecialProvisions collection skips the provision check without error.
            if (this.SpecialProvisions != null)
            {
                foreach (string specialProvision in this.SpecialProvisions)
                {
                    // Provisions are trimmed before comparison, so " 274" matches; any one of 274,
                    // 318 or 220 is enough.
                    if (specialProvision.Trim().Equals("274") || specialProvision.Trim().Equals("318") || specialProvision.Trim().Equals("220"))
                    {
                        // This method only ever sets the flag to true; when no rule matches, it
                        // keeps its previous value.
                        IsTechnicalNameRequired = true;
                    }
                }
            }

            // UN number 3509 requires a technical name regardless of the special provisions.
            if (this.UnNumber == "3509")
            {
                IsTechnicalNameRequired = true;
            }
                                    
            // A null Class yields false for the explosive-mass flag.
            IsNetExplosiveMassRequired = Class?.IsExplosive ?? false;
        }
    }
}
