namespace TELTATRA.PELSALIA.Base.Regulations
{
    /// <summary>
    /// One row of a shipping paper's goods list: an article, a dangerous good or an additional
    /// text. Readers test for the concrete ShipmentInfo class; the interface has no members.
    /// </summary>
    public interface IShipmentInfo
    {
    }
}
