/*
 * Carries one free text as an IShipmentInfo entry, starting empty.
 */
using TELTATRA.PELSALIA.Base.Client;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    public class ShipmentInfoAdditionalText : IShipmentInfo
    {
        public string Text { get; set; } = "";
    }
}
