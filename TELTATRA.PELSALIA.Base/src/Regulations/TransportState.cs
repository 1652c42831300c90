/*
 * Transport permission with three real values: minus one, zero and one. All other members are
 * aliases, so e.g. Forbidden and NotPermitted compare equal, and ToString may print either name.
 */
namespace TELTATRA.PELSALIA.Base.Regulations
{
    public enum TransportState
    {
        ForbiddenToTransport = -1,
        NotSubjectOfRegulation = 0,
        Accepted = 1,

        /// <summary>
        /// Other names the callers use for the three states.
        /// </summary>
        Forbidden = ForbiddenToTransport,
        FORBIDDEN = ForbiddenToTransport,
        DangerousGoodsForbidden = ForbiddenToTransport,
        NotPermitted = ForbiddenToTransport,
        Free = NotSubjectOfRegulation,
        ExemptTransport = NotSubjectOfRegulation,
        Regulated = Accepted,
        AllowedToTransport = Accepted
    }
}
