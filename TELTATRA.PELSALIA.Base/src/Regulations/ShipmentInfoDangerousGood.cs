/*
 * Abstract base for dangerous-goods entries in shipment info, holding the fields its Road, Rail,
 * Sea and Air subclasses share: UN number, shipping name, labels, packing group, provisions,
 * packaging and quantities. Every field is a string that starts empty, and each subclass adds the
 * fields for its mode.
 */
using TELTATRA.PELSALIA.Base.Client;


namespace TELTATRA.PELSALIA.Base.Regulations
{
    public abstract class ShipmentInfoDangerousGood : IShipmentInfo
    {
        public string UnNumber { get; set; } = string.Empty;
        public string ProperShippingName { get; set; } = string.Empty;
        public string Labels { get; set; } = string.Empty;
        public string PackingGroup { get; set; } = string.Empty;
        public string EnvironmentallyHazardous { get; set; } = string.Empty;
        public string SpecialProvisions { get; set; } = string.Empty;
        public string CountOfPackagings { get; set; } = string.Empty;
        public string Packaging { get; set; } = string.Empty;
        public string TotalQuantity { get; set; } = string.Empty;
        public string QuantityAndTypeOfPacking { get; set; } = string.Empty;

    }
}
