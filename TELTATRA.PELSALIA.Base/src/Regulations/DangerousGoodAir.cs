/*
 * Represents one air dangerous-goods list entry as an entity mapped to its table, with the
 * air-specific packing instructions and net quantity limits kept as text columns. Each setter
 * raises a change notification only when the value really changes. GetApplicablePackingInstruction
 * picks one of the packing instruction columns by QuantityState and strips a leading "see"
 * reference. The two net-quantity methods first try Quantity.FromString and, when that yields
 * null, turn reference or "free" texts into a NetWeight Quantity using fixed rules.
 * SetPropertyStates recomputes the unmapped explosive-mass flag from the entity's Class.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;

using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Services;


namespace TELTATRA.PELSALIA.Base.Regulations
{
    [Table("OBDALIO_REG_IATA_DGLIST")]
    public class DangerousGoodAir : DangerousGood<DangerousGoodAir>, IDangerousGood, ICoreEntityObject
    {
        #region Persisted Properties

        /// <summary>
        /// Backing field for the persisted technical-name flag; the air entity loads this flag from
        /// its own column, while the rail entity derives it in SetPropertyStates.
        /// </summary>
        private Boolean _technicalNameRequired;

        [Column("DGLIST_TECHNICAL_NAME_IS_REQUIRED")]
        public override Boolean IsTechnicalNameRequired
        {
            get { return _technicalNameRequired; }
            set
            {
                // The equality guard means NotifyPropertyChanged fires only on a real change, so
                // repeated assignment of the same value raises no event.
                if (_technicalNameRequired == value) { return; }
                _technicalNameRequired = value;
                NotifyPropertyChanged("IsTechnicalNameRequired");
            }
        }

        [Column("DGLIST_LIMITED_QUANTITY_PACKING_INSTRUCTION")]
        public string LimitedQuantityPackingInstruction
        {
            get { return _limitedQuantityPackingInstruction; }
            set
            {
                // Ordinal comparison makes the guard case-sensitive, so a change in letter case
                // still counts as a change and is notified.
                if (string.Equals(_limitedQuantityPackingInstruction, value, StringComparison.Ordinal)) { return; }
                _limitedQuantityPackingInstruction = value;
                NotifyPropertyChanged("LimitedQuantityPackingInstruction");
            }
        }

        [Column("DGLIST_PACKING_INSTRUCTION")]
        public string PackingInstruction
        {
            get { return _packingInstruction; }
            set
            {
                if (string.Equals(_packingInstruction, value, StringComparison.Ordinal)) { return; }
                _packingInstruction = value;
                NotifyPropertyChanged("PackingInstruction");
            }
        }

        [Column("DGLIST_NET_QUANTITY")]
        public string NetQuantityPerPackage 
        {
            get { return _netQuantityPerPackage; }
            set
            {
                if (string.Equals(_netQuantityPerPackage, value, StringComparison.Ordinal)) { return; }
                _netQuantityPerPackage = value;
                NotifyPropertyChanged("NetQuantityPerPackage");
            }
        }

        [Column("DGLIST_PACKING_INSTRUCTION_CAO")]
        public string PackingInstructionCargoAircraftOnly
        {
            get { return _packingInstructionCargoAircraftOnly; }
            set
            {
                if (string.Equals(_packingInstructionCargoAircraftOnly, value, StringComparison.Ordinal)) { return; }
                _packingInstructionCargoAircraftOnly = value;
                NotifyPropertyChanged("PackingInstructionCargoAircraftOnly");
            }
        }

        [Column("DGLIST_NET_QUANTITY_CAO")]
        public string NetQuantityPerPackageCargoAircraftOnly
        {
            get { return _netQuantityPerPackageCargoAircraftOnly; }
            set
            {
                if (string.Equals(_netQuantityPerPackageCargoAircraftOnly, value, StringComparison.Ordinal)) { return; }
                _netQuantityPerPackageCargoAircraftOnly = value;
                NotifyPropertyChanged("NetQuantityPerPackageCargoAircraftOnly");
            }
        }

        [Column("DGLIST_ERG_CODE")]
        public string ErgCode
        {
            get { return _ergCode; }
            set
            {
                if (string.Equals(_ergCode, value, StringComparison.Ordinal)) { return; }
                _ergCode = value;
                NotifyPropertyChanged("ErgCode");
            }
        }

        #endregion

        #region Calculated Properties

        private Boolean _netExplosiveMassRequired;

        /// <summary>
        /// Not mapped to a column; SetPropertyStates sets it from Class rather than loading it from
        /// the database.
        /// </summary>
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

        /// <summary>
        /// These text fields start as empty strings, so the getters return non-null text until a
        /// value is assigned.
        /// </summary>
        private string _limitedQuantityPackingInstruction = string.Empty;
        private string _packingInstruction = string.Empty;
        private string _netQuantityPerPackage = string.Empty;
        private string _packingInstructionCargoAircraftOnly = string.Empty;
        private string _netQuantityPerPackageCargoAircraftOnly = string.Empty;
        private string _ergCode = string.Empty;
        private static List<string> SPECIAL_PROVISIONS_WITH_AUTHORIZATION = new List<string>
        {
            "A1", "A2", "A4", "A5", "A51", "A81", "A99", "A130", "A190", "A191"
        };


        public DangerousGoodAir()
        {
        }

        public static DangerousGoodAir Get(Int32? ID)
        {
            // A null ID is turned into 0 for Find; when Find returns null, the result of GetNew()
            // is returned instead.
            return CoreDataContext.GetInstance().DangerousGoodsAir.Find(ID.GetValueOrDefault()) ?? GetNew();
        }

        public override TransportMode GetTransportMode()
        {
            return TransportMode.Air;
        }

        /// <summary>
        /// Picks the packing instruction text matching the given quantity state; a state not listed
        /// in the switch returns an empty string.
        /// </summary>
        public string GetApplicablePackingInstruction(QuantityState QuantityState)
        {
            String applicablePackingInstruction = "";

            switch (QuantityState)
            {
                case QuantityState.LimitedQuantity:
                    // The limited-quantity instruction is returned as stored, without the "see"
                    // reference handling applied to the other two columns.
                    applicablePackingInstruction = LimitedQuantityPackingInstruction;
                    break;
                case QuantityState.FullDangerousGood:
                    applicablePackingInstruction = RemoveReferenceFromPackingInstruction(PackingInstruction);
                    break;
                case QuantityState.CargoAircraftOnly:
                    applicablePackingInstruction = RemoveReferenceFromPackingInstruction(PackingInstructionCargoAircraftOnly);
                    break;
                case QuantityState.ForbiddenToTransport:
                    // The forbidden state returns a fixed warning text instead of an instruction.
                    applicablePackingInstruction = "ATTENTION: FORBIDDEN TO TRANSPORT!";
                    break;
            }

            return applicablePackingInstruction;
        }

        private string RemoveReferenceFromPackingInstruction(string PackingInstruction)
        {
            // Returns the input unchanged unless it is non-empty and starts with "see"; for
            // example "see 965" becomes "965".
            string removedRef = PackingInstruction;

            if(!String.IsNullOrEmpty(PackingInstruction) && PackingInstruction.StartsWith("see"))
            {
                // For UN number 3496, any "see" reference is replaced by a fixed sea-freight
                // warning instead of the referenced instruction.
                if (this.UnNumber == "3496")
                {
                    removedRef = "ATTENTION: UN-NUMBER IS ONLY FOR SEA-FREIGHT!";
                }
                else 
                {
                    // Replace removes every "see" in the text, and Trim then drops the space left
                    // behind.
                    removedRef = removedRef.Replace("see", "").Trim();
                }
            }

            return removedRef;
        }

        public Quantity GetNetQuantityPerPackage()
        {
            // When Quantity.FromString yields null, the text is split on single spaces and the
            // first word decides the fallback rule.
            Quantity NetQuantity = Quantity.FromString(NetQuantityPerPackage);
            if (NetQuantity == null)
            {
                string[] netQuantityParts = NetQuantityPerPackage.Split(new char[] { ' ' });
                NetQuantity = new Quantity(QuantityType.NetWeight);
                // With a "see" reference, the second word is the referenced value; for example
                // "see 10.3" gives parts "see" and "10.3".
                if (netQuantityParts[0].StartsWith("see"))
                {
                    if (netQuantityParts[1] == "10.3")
                    {
                        // decimal.MaxValue stands in as a limit that no real quantity can exceed.
                        NetQuantity.Number = decimal.MaxValue;
                    }
                    else if (netQuantityParts[1] == "877" && this.UnNumber == "3507")
                    {
                        // Only the combination of reference 877 with UN number 3507 yields this
                        // fixed small limit; 877 with any other UN number falls through to
                        // decimal.MaxValue.
                        NetQuantity.Number = 0.099999m;
                    }
                    else
                    {
                        NetQuantity.Number = decimal.MaxValue;
                    }
                }
                else if (netQuantityParts[0] == "free")
                {
                        NetQuantity.Number = decimal.MaxValue;
                }
            }

            return NetQuantity;
        }

        /// <summary>
        /// Same parsing as GetNetQuantityPerPackage but on the cargo-aircraft-only column, with
        /// added reference rules whose result depends on LithiumBatteryShipmentModeIB.
        /// </summary>
        public Quantity GetNetQuantityPerPackageCargoAircraftOnly(Boolean LithiumBatteryShipmentModeIB)
        {
            Quantity NetQuantity = Quantity.FromString(NetQuantityPerPackageCargoAircraftOnly);
            if (NetQuantity == null)
            {
                string[] netQuantityParts = NetQuantityPerPackageCargoAircraftOnly.Split(new char[] { ' ' });
                NetQuantity = new Quantity(QuantityType.NetWeight);
                if (netQuantityParts[0].StartsWith("see"))
                {
                    if (netQuantityParts[1] == "10.3")
                    {
                        NetQuantity.Number = decimal.MaxValue;
                    }
                    else if (netQuantityParts[1] == "877" && this.UnNumber == "3507")
                    {
                        NetQuantity.Number = 0.099999m;
                    }
                    else if (netQuantityParts[1] == "968" && this.UnNumber == "3090" && !LithiumBatteryShipmentModeIB)
                    {
                        NetQuantity.Number = 35m;
                    }
                    else if (netQuantityParts[1] == "968" && this.UnNumber == "3090" && LithiumBatteryShipmentModeIB)
                    {
                        NetQuantity.Number = 2.5m;
                    }
                    else if (netQuantityParts[1] == "965" && this.UnNumber == "3480" && !LithiumBatteryShipmentModeIB)
                    {
                        NetQuantity.Number = 35m;
                    }
                    else if (netQuantityParts[1] == "965" && this.UnNumber == "3480" && LithiumBatteryShipmentModeIB)
                    {
                        NetQuantity.Number = 10m;
                    }
                    else
                    {
                        NetQuantity.Number = decimal.MaxValue;
                    }
                }
                else if (netQuantityParts[0] == "free")
                {
                        NetQuantity.Number = decimal.MaxValue;
                }
            }

            return NetQuantity;
        }

        protected override void SetPropertyStates()
        {
            // A null Class yields false through the null-conditional and null-coalescing
            // operators.
            IsNetExplosiveMassRequired = Class?.IsExplosive ?? false;
        }

        /// <summary>
        /// Rounds up to one decimal place: decimal.Round goes to the nearest tenth, and 0.1 is
        /// added back when that fell below the input. For example 2.34 rounds to 2.3, which is
        /// less, so 2.4 is returned; 2.30 stays 2.3.
        /// </summary>
        public static decimal RoundAllPackedInOneQuantityValue(decimal RawQuantityValue)
        {
            decimal RoundedQuantityValue = decimal.Round(RawQuantityValue, 1);
            if (RoundedQuantityValue < RawQuantityValue)
            {
                RoundedQuantityValue += 0.1m;
            }
            return RoundedQuantityValue;
        }

    }
}
