namespace TELTATRA.PELSALIA.Base.Regulations
{
    /// <summary>
    /// Ordered states, from no dangerous good at zero to forbidden to transport at six.
    /// </summary>
    public enum QuantityState
    {
        NoDangerousGood = 0,
        NotSubjectOfRegulation = 1,
        ExceptedQuantity = 2,
        LimitedQuantity = 3,
        FullDangerousGood = 4,
        CargoAircraftOnly = 5,
        ForbiddenToTransport = 6
    }
}
