namespace TELTATRA.PELSALIA.Base.Models
{
    /// <summary>
    /// Kinds of lithium battery chemistry, numbered from zero.
    /// </summary>
    public enum BatteryType
    {
        LithiumMetal = 0,
        LithiumIon = 1,
        LithiumPolymer = 2,
        Hybrid = 3
    }
}
