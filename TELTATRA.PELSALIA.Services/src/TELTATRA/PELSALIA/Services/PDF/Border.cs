/*
 * Border sides as bit flags, combined with bitwise OR; All sets all four.
 */
namespace TELTATRA.PELSALIA.Services.PDF
{
    public enum Border
    {
        None = 0,       // 0000
        Top = 1,        // 0001
        Right = 2,      // 0010
        Bottom = 4,     // 0100
        Left = 8,       // 1000
        All = 15        // 1111
    }
}
