namespace TELTATRA.PELSALIA.Base.Regulations
{
    /// <summary>
    /// The four transport regulations: ADR for road, RID for rail, IMDG for sea and IATA for air.
    /// </summary>
    public enum RegulationType
    {
        ADR = 0,
        RID = 1,
        IMDG = 2,
        IATA = 3
    }
}
