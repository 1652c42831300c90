/*
 * Adds a packing instruction string to the shared dangerous-goods entry for air.
 */
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    public class ShipmentInfoDangerousGoodAir : ShipmentInfoDangerousGood
    {
        public string PackingInstruction { get; set; } = "";
    }
}
