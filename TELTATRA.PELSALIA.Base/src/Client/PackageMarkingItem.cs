/*
 * Carries the six text values that are written into a package marking document; each defaults to
 * an empty string.
 */
using System;


namespace TELTATRA.PELSALIA.Base.Client
{
    public class PackageMarkingItem
    {
        public String Shipper { get; set; } = "";
        public String Consignee { get; set; } = "";
        public String ShippersReference { get; set; } = "";
        public String UnNumber { get; set; } = "";
        public String ProperShippingName { get; set; } = "";
        public String Quantity { get; set; } = "";
    }
}
