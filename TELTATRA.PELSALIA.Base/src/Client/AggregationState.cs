/*
 * Physical state of a substance; zero means undefined, which is separate from unknown.
 */
namespace TELTATRA.PELSALIA.Base.Client
{
    public enum AggregationState
    {
        undefined = 0,
        solid = 1,
        liquid = 2,
        gaseous = 3,
        pasty = 4,
        unknown = 5
    }
}
