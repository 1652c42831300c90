/*
 * A named transportation rule holding two flag sets, for transport modes and for quantity rules.
 * Each set is stored as a byte bitmask, which is the persistent form, and mirrored as a read-only
 * list of bools for binding. Bit i corresponds to list element i, which is indexed by the enum's
 * integer value. The public Set methods update the list and then the byte. The byte's protected
 * setter re-derives the whole list from the mask. GetRelevantTransportMode picks one mode by fixed
 * priority.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Client
{
    public class TransportationRule : EntityObject<TransportationRule>
    {
        private string _Name = String.Empty;

        #region Persistent

        public string Name
        {
            get { return _Name; }
            set
            {
                if (String.Equals(_Name, value, StringComparison.Ordinal))
                    return;

                _Name = value;
                NotifyPropertyChanged("Name");
            }
        }

        /// <summary>
        /// Starts with only element 0 true, matching the initial mask of 1 below.
        /// </summary>
        private List<bool> useTransportModes = new List<bool>(Enum.GetNames(typeof(TransportMode)).Length) { true, false, false, false };
        [NotMapped]
        public ReadOnlyCollection<bool> UseTransportModes { get { return useTransportModes.AsReadOnly(); } }

        /// <summary>
        /// Value 1 sets bit 0 only, so it agrees with the list's initial contents.
        /// </summary>
        private byte useTransportMode = (byte)1;
        public byte UseTransportMode
        {
            get { return useTransportMode; }
            protected set
            {
                var oldValue = useTransportMode;
                if (value != oldValue)
                {
                    useTransportMode = value;
                    NotifyPropertyChanged("UseTransportMode");
                    // Recomputes every list entry from the mask. Example: value 5 (binary 101)
                    // makes entries 0 and 2 true and entries 1 and 3 false.
                    for (int i = 0; i < Enum.GetValues(typeof(TransportMode)).Length; i++)
                    {
                        useTransportModes[i] = (value & (byte)(1 << i)) > 0;
                    }
                }
            }
        }

        /// <summary>
        /// Three entries, mapped to bits 0 to 2 of UseQuantityRule.
        /// </summary>
        private List<bool> useQuantityRules = new List<bool>(Enum.GetNames(typeof(QuantityRule)).Length) { true, true, true };
        [NotMapped]
        public ReadOnlyCollection<bool> UseQuantityRules { get { return useQuantityRules.AsReadOnly(); } }

        /// <summary>
        /// 15 sets bits 0 to 3; the setter maps only bits below useQuantityRules.Count, so bit 3
        /// has no list entry.
        /// </summary>
        private byte useQuantityRule = (byte)15;
        public byte UseQuantityRule
        {
            get { return useQuantityRule; }
            protected set
            {
                var oldValue = useQuantityRule;
                if (value != oldValue)
                {
                    useQuantityRule = value;
                    NotifyPropertyChanged("UseQuantityRule");
                    // Bounded by the list's length, so mask bits beyond the three entries are
                    // ignored.
                    for (int i = 0; i < useQuantityRules.Count; i++)
                    {
                        useQuantityRules[i] = (value & (byte)(1 << i)) > 0;
                    }
                }
            }
        }

        private bool _IsLithiumBatteryShipmentModeIB = true;
        public bool IsLithiumBatteryShipmentModeIB
        {
            get { return _IsLithiumBatteryShipmentModeIB; }
            set
            {
                if (_IsLithiumBatteryShipmentModeIB == value)
                    return;

                _IsLithiumBatteryShipmentModeIB = value;
                NotifyPropertyChanged("IsLithiumBatteryShipmentModeIB");
            }
        }

        private bool _UseExemptionQuantityRule = true;
        public bool UseExemptionQuantityRule
        {
            get { return _UseExemptionQuantityRule; }
            set
            {
                if (_UseExemptionQuantityRule == value)
                    return;

                _UseExemptionQuantityRule = value;
                NotifyPropertyChanged("UseExemptionQuantityRule");
            }
        }

        #endregion
        #region Non-Persistent

        /// <summary>
        /// Priority is Air, then Sea, then Rail; Road is returned when none of those is enabled,
        /// whether or not Road's own flag is set.
        /// </summary>
        public TransportMode GetRelevantTransportMode()
        {
            if (UseTransportModes[(int)TransportMode.Air]) return TransportMode.Air;
            if (UseTransportModes[(int)TransportMode.Sea]) return TransportMode.Sea;
            if (UseTransportModes[(int)TransportMode.Rail]) return TransportMode.Rail;
            return TransportMode.Road;
        }

        public void SetUseTransportMode(TransportMode TransportMode, bool Value)
        {
            // Does nothing if the flag already has the requested value, so no notifications are
            // raised.
            if (useTransportModes[(int)TransportMode] != Value)
            {
                useTransportModes[(int)TransportMode] = Value;
                // Example: with a mask of 1, enabling the mode with integer value 2 gives bit 4,
                // and the XOR below yields 5.
                var transportModeBit = (byte)((byte)1 << (int)TransportMode);
                // Toggles the bit only when it disagrees with the requested value. The XOR goes
                // through the protected setter, which raises "UseTransportMode" and rebuilds the
                // list from the new mask.
                if (((UseTransportMode & transportModeBit) > 0) != Value)
                    UseTransportMode ^= transportModeBit;
                // Raised last so bindings read a list that already matches the mask.
                NotifyPropertyChanged("UseTransportModes");
            }
        }

        public void SetUseQuantityRule(QuantityRule QuantityRule, bool Value)
        {
            if (useQuantityRules[(int)QuantityRule] != Value)
            {
                useQuantityRules[(int)QuantityRule] = Value;
                var quantityRuleBit = (byte)((byte)1 << (int)QuantityRule);
                // Same toggle as for transport modes: the protected setter notifies and re-derives
                // the quantity rule list from the updated mask.
                if (((UseQuantityRule & quantityRuleBit) > 0) != Value)
                    UseQuantityRule ^= quantityRuleBit;
                NotifyPropertyChanged("UseQuantityRules");
            }
        }

        #endregion
    }

    /// <summary>
    /// Flat row for list views, with a search key beside the rule's name.
    /// </summary>
    public class TransportationRuleListEntry
    {
        public int ID { get; set; }
        public string Filter { get; set; } = String.Empty;
        public string Name { get; set; } = String.Empty;
    }
}
