namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Order in which the two size values of a label are given.
    /// </summary>
    public enum LabelSizeType
    {
        WidthByHeight = 0,
        HeightByWidth = 1,
        EdgeLengthByEdgeLength = 2
    }
}
