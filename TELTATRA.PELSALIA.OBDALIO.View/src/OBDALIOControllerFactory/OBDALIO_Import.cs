namespace TELTATRA.PELSALIA.OBDALIOControllerFactory
{
    /// <summary>
    /// An imported data set whose receivers FormMailing writes to. FormMailing only hands it on
    /// to the mailing control; nothing in this program creates one.
    /// </summary>
    public class OBDALIO_Import
    {
    }
}
