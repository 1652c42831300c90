namespace TELTATRA.PELSALIA.Base.Client
{
    public enum QuantityRule
    {
        /// <summary>
        /// ExceptedQuantities is 0, so an unset QuantityRule field reads as it.
        /// </summary>
        ExceptedQuantities = 0,
        LimitedQuantities = 1,
        PassengerAndCargoAircraft = 2
    }
}
