/*
 * Holds shared, read-only PropertyChangedEventArgs instances keyed by TransportationRuleViewModel
 * property names. Each field is built once, when the class is first used, and the same instance is
 * then passed on every raise for that name. A handler therefore gets one object per name, not a
 * new one per change.
 */
using System.ComponentModel;

namespace TELTATRA.PELSALIA.OBDALIO.View.Models
{
    /// <summary>
    /// Cached change arguments, one per property of TransportationRuleViewModel, so raising a
    /// change allocates nothing.
    /// </summary>
    internal static class PropertyChangeArgs
    {
        /// <summary>
        /// nameof gives only the bare member name as a compile-time constant, for example "Name".
        /// Renaming the property in TransportationRuleViewModel changes this string with it, and
        /// removing the property stops compilation.
        /// </summary>
        public static readonly PropertyChangedEventArgs Name = new PropertyChangedEventArgs(nameof(TransportationRuleViewModel.Name));
        public static readonly PropertyChangedEventArgs UseTransportModeRoad = new PropertyChangedEventArgs(nameof(TransportationRuleViewModel.UseTransportModeRoad));
        public static readonly PropertyChangedEventArgs UseTransportModeRail = new PropertyChangedEventArgs(nameof(TransportationRuleViewModel.UseTransportModeRail));
        public static readonly PropertyChangedEventArgs UseTransportModeSea = new PropertyChangedEventArgs(nameof(TransportationRuleViewModel.UseTransportModeSea));
        public static readonly PropertyChangedEventArgs UseTransportModeAir = new PropertyChangedEventArgs(nameof(TransportationRuleViewModel.UseTransportModeAir));
        public static readonly PropertyChangedEventArgs UseExceptedQuantitiesRule = new PropertyChangedEventArgs(nameof(TransportationRuleViewModel.UseExceptedQuantitiesRule));
        public static readonly PropertyChangedEventArgs UseLimitedQuantitiesRule = new PropertyChangedEventArgs(nameof(TransportationRuleViewModel.UseLimitedQuantitiesRule));
        /// <summary>
        /// The Enabled entries are names of their own, separate from the flags they sit beside. A
        /// flag's value and its Enabled state are therefore announced with different args.
        /// </summary>
        public static readonly PropertyChangedEventArgs IsLithiumBatteryShipmentModeIBEnabled = new PropertyChangedEventArgs(nameof(TransportationRuleViewModel.IsLithiumBatteryShipmentModeIBEnabled));
        public static readonly PropertyChangedEventArgs IsLithiumBatteryShipmentModeIB = new PropertyChangedEventArgs(nameof(TransportationRuleViewModel.IsLithiumBatteryShipmentModeIB));
        public static readonly PropertyChangedEventArgs UseExemptionQuantityRuleEnabled = new PropertyChangedEventArgs(nameof(TransportationRuleViewModel.UseExemptionQuantityRuleEnabled));
        public static readonly PropertyChangedEventArgs UseExemptionQuantityRule = new PropertyChangedEventArgs(nameof(TransportationRuleViewModel.UseExemptionQuantityRule));
        public static readonly PropertyChangedEventArgs UsePassengerAndCargoAircraftRuleEnabled = new PropertyChangedEventArgs(nameof(TransportationRuleViewModel.UsePassengerAndCargoAircraftRuleEnabled));
        /// <summary>
        /// Each field must keep to PropertyChangedEventArgs naming a single property; a new
        /// property needs a new field here.
        /// </summary>
        public static readonly PropertyChangedEventArgs UsePassengerAndCargoAircraftRule = new PropertyChangedEventArgs(nameof(TransportationRuleViewModel.UsePassengerAndCargoAircraftRule));
    }
}
