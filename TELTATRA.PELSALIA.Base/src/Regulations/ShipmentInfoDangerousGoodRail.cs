/*
 * Adds a hazard number string to the shared dangerous-goods entry for rail.
 */
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    public class ShipmentInfoDangerousGoodRail : ShipmentInfoDangerousGood
    {
        public string HazardNumber { get; set; } = "";
    }
}
