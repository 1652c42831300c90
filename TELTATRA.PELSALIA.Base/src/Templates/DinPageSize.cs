using TELTATRA.PELSALIA.Base.Common;

namespace TELTATRA.PELSALIA.Base.Templates
{
    /// <summary>
    /// The two supported DIN page sizes: A5 at zero and A4 at one.
    /// </summary>
    public enum DinPageSize
    {
        A5 = 0,
        A4 = 1
    }
}
