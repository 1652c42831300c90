namespace TELTATRA.PELSALIA.OBDALIOControllerFactory
{
    /// <summary>
    /// A delivery tour whose receivers FormMailing writes to. FormMailing only hands it on to
    /// the mailing control; nothing in this program creates one.
    /// </summary>
    public class Tour
    {
    }
}
