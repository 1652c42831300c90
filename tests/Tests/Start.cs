using TELTATRA.PELSALIA.Services;
using TELTATRA.PELSALIA.Services.Config;

namespace Tests
{
    /// <summary>
    /// What the programs' start sets up before the tested code runs (as tests/Tests.VB/Start.vb).
    /// </summary>
    internal static class Start
    {
        /// <summary>
        /// The core database as View/Environment.cs InitializeCoreData sets it, with the Windows separator.
        /// </summary>
        public static void CoreData()
        {
            Configuration<AppConfiguration>.GetInstance().CoreDataConnectionString = "Data Source=" + InstallationInfo.GetCurrentDomainBaseDirectoryWithEndingBackslash() + "Source\\OBDALIO_CORE.sdf";
        }
    }
}
