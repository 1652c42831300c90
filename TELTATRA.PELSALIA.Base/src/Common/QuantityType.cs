namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Which measure a quantity states: a weight, a volume or an explosive mass.
    /// </summary>
    public enum QuantityType
    {
        NetWeight = 0,
        NetVolume = 1,
        GrossWeight = 2,
        NetExplosiveMass = 3
    }
}
