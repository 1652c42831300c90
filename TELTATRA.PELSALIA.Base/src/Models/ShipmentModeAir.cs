using System.ComponentModel.DataAnnotations;

namespace TELTATRA.PELSALIA.Base.Models
{
    /// <summary>
    /// Five air shipment modes, with None last at four.
    /// </summary>
    public enum ShipmentModeAir
    {
        II = 0,
        IB = 1,
        IA = 2,
        I = 3,
        None = 4
    }
}
