namespace TELTATRA.PELSALIA.Base.Templates
{
    /// <summary>
    /// Page orientation for templates: portrait at zero and landscape at one.
    /// </summary>
    public enum PageOrientation
    {
        Portrait = 0,
        Landscape = 1
    }
}
