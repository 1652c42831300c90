/*
 * Describes an article as an IShipmentInfo entry. Every field, including counts and weight, is a
 * string that starts empty rather than null.
 */
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.Base.Client;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    public class ShipmentInfoArticle : IShipmentInfo
    {
        public string Description { get; set; } = string.Empty;
        public string CountOfPackagings { get; set; } = string.Empty;
        public string Packaging { get; set; } = string.Empty;
        public string QuantityAndTypeOfPacking { get; set; } = string.Empty;
        public string TotalGrossWeight { get; set; } = string.Empty;
    }
}
