// Stand-in for Syncfusion.Licensing (not served): this replacement needs no licence key.
namespace Syncfusion.Licensing
{
    public static class SyncfusionLicenseProvider
    {
        /// <summary>
        /// Accepts any key; the stand-in's reading does not depend on it.
        /// </summary>
        public static void RegisterLicense(string LicenseKey)
        {
        }
    }
}
