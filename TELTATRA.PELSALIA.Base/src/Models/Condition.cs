namespace TELTATRA.PELSALIA.Base.Models
{
    public enum Condition
    {
        /// <summary>
        /// BatteriesOnly is 0, so an unset Condition field reads as it.
        /// </summary>
        BatteriesOnly = 0,
        WithOrInDevice = 1,
        InVehicle = 2,
        InCargoTransportUnit = 3,
        /// <summary>
        /// Batteries shipped on their own, neither in a device nor in a vehicle or unit.
        /// </summary>
        None = BatteriesOnly
    }
}
