using System;
using System.Windows.Forms;

using TELTATRA.PELSALIA.Services.Config;
using static TELTATRA.PELSALIA.OBDALIO.View.Environment;

namespace TELTATRA.PELSALIA.OBDALIO.GUI
{
    /// <summary>
    /// Starts the manager program: its configuration, the core and client data (with the licence
    /// kept in the install folder) behind the splash, then the main window.
    /// </summary>
    public static class Program
    {
        public const string PROGRAM_NAME = "Dangerous Goods Manager";

        [STAThread]
        public static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);

            Application.Run(Start());
        }

        /// <summary>
        /// Everything before the message loop; returns the main window.
        /// </summary>
        public static FormDangerousGoodsManager Start()
        {
            FormWelcome welcome = new FormWelcome(PROGRAM_NAME);
            welcome.Show();

            InitializeConfiguration();
            InitializeCoreAndClient();

            // The configuration keeps the start-up mode by its name (FormAppSettings).
            Enum.TryParse(Configuration<AppConfiguration>.GetInstance().StartupMode, out ProgramStartupMode startupMode);
            FormDangerousGoodsManager.ProgramStartupMode = startupMode;
            FormDangerousGoodsManager.SoftwareProductName = PROGRAM_NAME;

            welcome.Close();
            return new FormDangerousGoodsManager();
        }
    }
}
