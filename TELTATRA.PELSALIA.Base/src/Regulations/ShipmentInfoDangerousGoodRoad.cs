/*
 * Road entry that adds tunnel restriction code, transport category, exemption quantity with its
 * multiplier text, and total gross weight.
 */
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    public class ShipmentInfoDangerousGoodRoad : ShipmentInfoDangerousGood
    {
        public string TunnelRestrictionCode { get; set; } = string.Empty;
        public string TransportCategory { get; set; } = string.Empty;
        /// <summary>
        /// The only non-string field of the entry; it stays 0 unless set.
        /// </summary>
        public decimal ExemptionQuantity { get; set; }
        public string ExemptionQuantityMultiplier { get; set; } = string.Empty;
        public string TotalGrossWeight { get; set; } = string.Empty;
    }
}
