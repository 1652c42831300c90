/*
 * Pairs a decimal value with a net-weight Mass and a net-volume Volume, each a new Quantity for
 * every instance.
 */
using TELTATRA.PELSALIA.Base.Common;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    public class ExemptionQuantityItem
    {
        public decimal Value { get; set; }
        public Quantity Mass { get; set; } = new Quantity(QuantityType.NetWeight);
        public Quantity Volume { get; set; } = new Quantity(QuantityType.NetVolume);
    }
}
