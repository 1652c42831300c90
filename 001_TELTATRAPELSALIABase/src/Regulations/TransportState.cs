namespace TELTATRA.PELSALIA.Base.Regulations
{
    public enum TransportState
    {
        /// <summary>
        /// Forbidden is -1, so an unset TransportState reads as NotSubjectOfRegulation, not
        /// Accepted.
        /// </summary>
        ForbiddenToTransport = -1,
        NotSubjectOfRegulation = 0,
        Accepted = 1
    }
}
