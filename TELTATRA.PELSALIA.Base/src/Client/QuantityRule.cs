namespace TELTATRA.PELSALIA.Base.Client
{
    public enum QuantityRule
    {
        /// <summary>
        /// ExceptedQuantities is 0, so an unset QuantityRule field reads as it.
        /// </summary>
        ExceptedQuantities = 0,
        LimitedQuantities = 1,
        PassengerAndCargoAircraft = 2,

        /// <summary>
        /// Other names the forms use for the three rules. Each indexes the same flag in
        /// UseQuantityRules.
        /// </summary>
        Excepted = ExceptedQuantities,
        FreightAircraftLimit = ExceptedQuantities,
        CrossesBorder = ExceptedQuantities,
        CargoAircraft = ExceptedQuantities,
        Limited = LimitedQuantities,
        PackagingInstruction955Limit = LimitedQuantities,
        CountsForGrossWeight = LimitedQuantities,
        Air = LimitedQuantities,
        /// <summary>
        /// The flag is off when only cargo aircraft may carry the item.
        /// </summary>
        CargoAircraftOnly = PassengerAndCargoAircraft,
        AirExceptedQuantity = PassengerAndCargoAircraft
    }
}
