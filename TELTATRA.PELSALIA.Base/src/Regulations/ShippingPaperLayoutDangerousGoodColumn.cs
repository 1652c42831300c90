namespace TELTATRA.PELSALIA.Base.Regulations
{
    /// <summary>
    /// Column indexes of a dangerous good row in the default four-column road format:
    /// description, quantity and packing, transport category, exemption quantity.
    /// </summary>
    public static class ShippingPaperLayoutDangerousGoodColumn
    {
        public const int CalculatedExemptionQuantity = 3;
    }
}
