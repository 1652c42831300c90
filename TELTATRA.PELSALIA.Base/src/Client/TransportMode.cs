#region Using Directives

#endregion

namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// Four transport modes, from Road at zero to Air at three.
    /// </summary>
    public enum TransportMode
    {
        Road = 0,
        Rail = 1,
        Sea = 2,
        Air = 3
    }
}
