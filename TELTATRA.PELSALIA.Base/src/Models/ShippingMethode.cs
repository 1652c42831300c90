namespace TELTATRA.PELSALIA.Base.Models
{
    public enum ShippingMethode
    {
        /// <summary>
        /// InAndWithEquipment is its own value 3, not a flags combination, even though 1 | 2 also
        /// gives 3.
        /// </summary>
        SingleBatteries = 0,
        InEquipment = 1,
        WithEquipment = 2,
        InAndWithEquipment = 3,
        /// <summary>
        /// Batteries shipped on their own, as UN 3xx0.
        /// </summary>
        Separately = SingleBatteries
    }
}
