/*
 * Sea entry that adds flashpoint, EmsCode, stowage and handling text, and the segregation group.
 * The group is held as text, not as a SegregationGroup object.
 */
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    public class ShipmentInfoDangerousGoodSea : ShipmentInfoDangerousGood
    {
        public string Flashpoint { get; set; } = string.Empty;
        public string EmsCode { get; set; } = string.Empty;
        public string StowageAndHandling { get; set; } = string.Empty;
        public string SegregationGroup { get; set; } = string.Empty;
    }
}
