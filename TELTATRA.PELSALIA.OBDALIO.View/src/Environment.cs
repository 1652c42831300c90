/*
 * Prepares the application's configuration, core database and client database at startup, and
 * creates a default client and administrator on first start. InitializeConfiguration points the
 * shared AppConfiguration singleton at the data path held in the exe config and loads it.
 * InitializeCoreAndClient then runs core setup before client setup, and both read and save the
 * same singleton. Server licences get a per-user copy of the shipped core database. Client setup
 * reports progress through the static OnInitializeStateChanged event and returns an
 * InitializerResult that the caller uses to decide what to show next.
 */
namespace TELTATRA.PELSALIA.OBDALIO.View
{
    using System;
    using System.Configuration;
    using System.ComponentModel;
    using System.Windows.Forms;
    using TELTATRA.PELSALIA.Base;
    using TELTATRA.PELSALIA.Base.App;
    using TELTATRA.PELSALIA.Base.Client;
    using TELTATRA.PELSALIA.OBDALIO.Data;
    using TELTATRA.PELSALIA.Services;
    using TELTATRA.PELSALIA.OBDALIO.View.Properties;
    using TELTATRA.PELSALIA.App.Security;
    using License = TELTATRA.PELSALIA.App.Security.License;



    /// <summary>
    /// All members are static, so the class acts as process-wide startup state; its nested enums
    /// sit under Environment.
    /// </summary>
    public class Environment
    {
        public delegate void InitializeStateChanged(string State);
        /// <summary>
        /// Static, so a handler stays attached for the life of the process; it receives the
        /// progress messages raised during InitializeClientData.
        /// </summary>
        public static event InitializeStateChanged OnInitializeStateChanged;

        #region enum InitializerResult
        /// <summary>
        /// InitializeClientData can return SuccessfulDone, MissingClientDataConnection (server
        /// licence with no client connection string) or MissingClientSettings (a default client was
        /// just created).
        /// </summary>
        public enum InitializerResult
        {
            SuccessfulDone = 0,
            MissingCoreDataConnection,
            MissingClientDataConnection,
            BrokenClientDataConnection,
            MissingClientSettings,
            Restart
        }
        #endregion

        public enum ProgramStartupMode
        {
            Default = 0,
            SimplyShipping,
            QuickShip,
            ADRCheck,
            PackingInspector,
            // The manager program (GUI): its normal start, and its start with the shipping paper
            // wizard. Not an alias of SimplyShipping, whose name FormAppSettings stores.
            StartOBDALIOWizardShippingPaper,
            /// <summary>
            /// Shares the value 0 with Default, so a switch cannot list both as cases, and ToString
            /// or parsing of 0 cannot tell them apart.
            /// </summary>
            StartOBDALIO = Default
        }

        public static string APPLICATION_DEFAULT_DATA_DIRECTORY = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData);
        /// <summary>
        /// Unlike the other two folders, this is the program folder, which is used for server
        /// licences.
        /// </summary>
        public static string APPLICATION_COMMON_DATA_DIRECTORY = AppDomain.CurrentDomain.BaseDirectory;
        public static string APPLICATION_USER_CORE_DATA_DIRECTORY = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData);

        private const string SIMPLYSHIPPING_FILENAME = "SimplyShipping.exe";
        public const string DATAPROVIDER_SINGLE_INSTANCE = "System.Data.SqlServerCe.4.0";
        public const string DATAPROVIDER_SERVER_INSTANCE = "System.Data.SqlClient";
        public const string APPLICATION_DATA_FOLDER_NAME = "DangerousGoodsManager";

        protected static void NotifyInitializeStateChanged(string State)
        {
            // Without this check, raising the event with no subscriber would throw a
            // NullReferenceException.
            if (OnInitializeStateChanged != null)
                OnInitializeStateChanged(State);
        }

        public static bool IsConfigurationExisting()
        {
            // A missing DataPath key becomes "", and Directory.Exists("") is false, so a first run
            // returns false.
            return System.IO.Directory.Exists(System.Configuration.ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings["DataPath"]?.Value ?? "");
        }

        public static void InitializeConfiguration()
        {
            // The file path must be set before Load, and both must happen before
            // InitializeCoreData reads the instance. On a first run, GetDataPathAppConfig also
            // writes DataPath into the exe config.
            Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.SetFilepath(GetDataPathAppConfig());
            Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().Load();
        }

        public static InitializerResult InitializeCoreAndClient(bool HasUpdatePerformed = false)
        {
            // Core data is set up first; its result is ignored here, and only the client result
            // reaches the caller.
            InitializeCoreData();
            return InitializeClientData(HasUpdatePerformed);
        }

        public static InitializerResult InitializeCoreData()
        {
            // Stays 0 (SuccessfulDone) because nothing below changes it.
            InitializerResult res = 0;
            if (Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().StartupFirstTime
                || Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().DataPath == string.Empty
                || Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().DataPath == null
                || !System.IO.Directory.Exists(TELTATRA.PELSALIA.Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().DataPath))
            {
                // Runs on first start or when DataPath is empty, null or points to a folder that
                // no longer exists; it recreates the default data folder.
                SetDataPathAppSettings();
            }
            License.SetLicenseDirectory(AppDomain.CurrentDomain.BaseDirectory);
            if (string.IsNullOrEmpty(TELTATRA.PELSALIA.Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().CoreDataConnectionString))
            {
                // Falls back to the core database shipped beside the program and saves it, so
                // later starts skip this step.
                Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().CoreDataConnectionString = "Data Source=" + GetBaseDirectoryCoreDataFilename();
                Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().Save();
            }
            if (License.GetInstance().IsServerVersion())
            {
                // On server licences, each user works on a copy in
                // LocalApplicationData\DangerousGoodsManager. The value set here is a bare file
                // path, not a "Data Source=" string.
                CoreDataContext.CustomSqlCeConnectionString = GetUserCoreDataFilename();
                if (HasToCopyCoreDatabase())
                {
                    if (!System.IO.Directory.Exists(APPLICATION_USER_CORE_DATA_DIRECTORY + "\\" + APPLICATION_DATA_FOLDER_NAME))
                    {
                        DirectoryHandler.CreateSingleDirectory(APPLICATION_USER_CORE_DATA_DIRECTORY, APPLICATION_DATA_FOLDER_NAME);
                    }
                    // Overwrites the user's copy. That copy is replaced whenever it is missing or
                    // was created earlier than the shipped file.
                    System.IO.File.Copy(GetBaseDirectoryCoreDataFilename(), CoreDataContext.CustomSqlCeConnectionString, true);
                }
            }
            // Runs only after the connection string and any copy are in place.
            DataContextHandler.InitializeCoreData();

            return res;
        }

        private static bool HasToCopyCoreDatabase()
        {
            // When the file is missing, the || short-circuits, so GetCreationTime is never asked
            // about a missing file.
            return !System.IO.File.Exists(CoreDataContext.CustomSqlCeConnectionString)
                || System.IO.File.GetCreationTime(CoreDataContext.CustomSqlCeConnectionString) < System.IO.File.GetCreationTime(GetBaseDirectoryCoreDataFilename());
        }

        private static string GetBaseDirectoryCoreDataFilename()
        {
            // With a base directory of C:\App\, this yields C:\App\Source\OBDALIO_CORE.sdf.
            return TELTATRA.PELSALIA.Services.InstallationInfo.GetCurrentDomainBaseDirectoryWithEndingBackslash() + "Source\\OBDALIO_CORE.sdf";
        }

        private static string GetUserCoreDataFilename()
        {
            return APPLICATION_USER_CORE_DATA_DIRECTORY + "\\" + APPLICATION_DATA_FOLDER_NAME + "\\OBDALIO_CORE.sdf";
        }

        private static string GetDataPathAppConfig()
        {
            // A non-empty DataPath from the exe config wins; otherwise a default is chosen, stored
            // and returned.
            if((ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings["DataPath"]?.Value ?? string.Empty) != string.Empty)
                return ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings["DataPath"].Value;
            else
            {
                string value = APPLICATION_DEFAULT_DATA_DIRECTORY + "\\" + APPLICATION_DATA_FOLDER_NAME;
                // A server licence takes precedence over installation from a CD drive.
                // BaseDirectory is concatenated without a backslash because it is used as a
                // directory prefix.
                if (License.GetInstance().IsServerVersion())
                    value = APPLICATION_COMMON_DATA_DIRECTORY + APPLICATION_DATA_FOLDER_NAME;
                else if (Services.InstallationInfo.GetInstallationDriveType() == InstallationInfo.InstallationDriveType.Cd)
                {
                    value = AppDomain.CurrentDomain.BaseDirectory;
                }

                var exeConfig = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None);
                // Saves the chosen path into the exe config, so IsConfigurationExisting and later
                // starts find it.
                exeConfig.AppSettings.Settings.Add("DataPath", value);
                exeConfig.Save();
                return value;
            }
        }

        /// <summary>
        /// Writes the data path into AppConfiguration, not the exe config, then points FileHandler
        /// at it and creates the folder. The folder name is always appended after a backslash.
        /// </summary>
        private static void SetDataPathAppSettings()
        {
            string value = APPLICATION_DEFAULT_DATA_DIRECTORY;
            if (License.GetInstance().IsServerVersion())
                value = APPLICATION_COMMON_DATA_DIRECTORY;
            else
            {
                if (Services.InstallationInfo.GetInstallationDriveType() == InstallationInfo.InstallationDriveType.Cd)
                {
                    value = AppDomain.CurrentDomain.BaseDirectory;
                }
            }
            Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().DataPath = value + "\\" + APPLICATION_DATA_FOLDER_NAME;
            Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().Save();
            FileHandler.SetDataDirectory(TELTATRA.PELSALIA.Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().DataPath);
            DirectoryHandler.CreateSingleDirectory(value, APPLICATION_DATA_FOLDER_NAME);
        }

        public static InitializerResult InitializeClientData(bool HasUpdatePerformed)
        {
            InitializerResult res = InitializerResult.SuccessfulDone;
            // Country and language defaults are applied before the client connection is opened.
            if (Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().StartupFirstTime)
                SetCultureSpecificAppSettings();
            NotifyInitializeStateChanged(Resources.Message_InitializerStateInitializeDataConnection);
            res = InitializeClientDataConnection();
            // If the connection step fails, StartupFirstTime stays true, so the next start repeats
            // the first-start work.
            if (res == InitializerResult.SuccessfulDone)
            {
                if (Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().StartupFirstTime)
                {
                    NotifyInitializeStateChanged(Resources.Message_InitializerStateLoadSettings);
                    if (!IsDefaultClientExisting())
                    {
                        NotifyInitializeStateChanged(Resources.Message_InitializerStateCreateClient);
                        Client defaultClient = Client.GetNew();
                        // Links the contact person to the owner's address before the client is
                        // saved.
                        defaultClient.ContactPerson.AdressID = defaultClient.OwnerAdress.ID;
                        defaultClient.Save();
                        // Stores the new client's ID as OwnerClientId, which the user creation
                        // below reads back.
                        SetNewDefaultClient(defaultClient);
                        // Tells the caller that the newly created client still needs its details
                        // filled in.
                        res = InitializerResult.MissingClientSettings;
                    }
                    if (!IsDefaultUserExisting())
                    {
                        User defaultUser = User.GetDefaultAdmin();
                        defaultUser.Person = Client.Get(Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().OwnerClientId).ContactPerson;
                        defaultUser.Save();
                        Settings.Default.CurrentUserId = defaultUser.ID;
                    }                    
                    // Cleared only after the client and user checks have run, so an exception
                    // above leaves first-start handling armed.
                    Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().StartupFirstTime = false;
                    Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().Save();
                }                
            }
            // Raised whatever res is, including when the client connection is missing.
            NotifyInitializeStateChanged(Resources.Message_InitializerStateStartMainApplication);
            return res;
        }

        private static void SetCultureSpecificAppSettings()
        {
            // When no country matches the culture, TwoLetterCountryCode keeps its previous value.
            Country currentCountry = Country.Get(Application.CurrentCulture);
            if (currentCountry != null)
            {
                Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().TwoLetterCountryCode = currentCountry.TwoLetterCode;
            }
            Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().DistributorShortcut = Country.GetApplicableDistributor(Application.CurrentCulture).Shortcut;
            Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().Save();

            // Set GUI language to the UI language if it is supported.
            string UIlanguage = Application.CurrentCulture.TwoLetterISOLanguageName;
            if (Settings.Default.GuiLanguage != UIlanguage)
            {
                // Example: with culture de-DE, UIlanguage is "de"; if SupportedGUILanguages is
                // "de;en", GuiLanguage becomes "de".
                string[] splittedSupportedLanguages = Settings.Default.SupportedGUILanguages.Split(';');
                for (int i = 0; i < splittedSupportedLanguages.Length; i++)
                {
                    if (UIlanguage.Equals(splittedSupportedLanguages[i]))
                    {
                        Settings.Default.GuiLanguage = UIlanguage;
                    }
                }
            }
        }       

        private static InitializerResult InitializeClientDataConnection()
        {
            InitializerResult res = InitializerResult.SuccessfulDone;
            if (string.IsNullOrEmpty(Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().ClientDataConnectionString))
            {
                if (License.GetInstance().IsServerVersion())
                {
                    // A server licence needs a connection string set from outside, so only the
                    // result is flagged here; client data is still initialised below.
                    res = InitializerResult.MissingClientDataConnection;
                }
                else
                {
                    // Single-user installs get a local database file: "Data Source=" plus the
                    // application data directory, the client database name and ".sdf".
                    Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().ClientDataConnectionString = "Data Source=" + InstallationInfo.GetApplicationDataDirectoryWithEndingBackslash() + DataContextHandler.GetClientDatabaseName() + ".sdf"; ;
                    Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().Save();
                }
                
            }
            DataContextHandler.InitializeClientData();
            return res;
        }

        private static bool IsDefaultClientExisting()
        {
            // An OwnerClientId of 0 means no default client has been stored yet.
            return Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().OwnerClientId != 0;
        }

        private static bool IsDefaultUserExisting()
        {
            // A default user counts as present only when the user loaded for ID 1 has a positive
            // ID.
            User defaultUser = User.Get(1);
            return defaultUser.ID > 0;
        }

        public static void SetNewDefaultClient(Client DefaultClient)
        {
            // Writes the ID to both the shared AppConfiguration and the user Settings, saving
            // each, so the owner client and the current client stay in step.
            Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().OwnerClientId = DefaultClient.ID;
            Services.Config.Configuration<TELTATRA.PELSALIA.Services.Config.AppConfiguration>.GetInstance().Save();
            Settings.Default.CurrentClientId = DefaultClient.ID;
            Settings.Default.Save();
        }
    }
}
