/*
 * Gives each settings class a single shared instance that is read from, or written to, an XML file
 * at CONFIG_FILEPATH, a backslash, then CONFIG_FILENAME. GetInstance only creates a
 * default-constructed object, so T needs a public parameterless constructor. Load must run to read
 * the file or, when the file is missing, to take values from GetDefault. Static fields belong to
 * each closed Configuration<T>, so AppConfiguration keeps its own instance, path and file name.
 */
namespace TELTATRA.PELSALIA.Services.Config
{
    using System;
    using System.IO;
    using System.Xml;
    using TELTATRA.PELSALIA.OBDALIO.Data;

    public abstract class Configuration<T> where T : class
    {
        private static T instance = default(T);
        protected static string CONFIG_FILEPATH = AppDomain.CurrentDomain.BaseDirectory;
        protected static string CONFIG_FILENAME = "config.xml";

        public Configuration()
        {
        }

        public static T GetInstance()
        {
            if (instance == null)
            {
                instance = Activator.CreateInstance(typeof(T)) as T;
            }
            return instance;
        }
        /// <summary>
        /// Load and Save are instance methods but act on the shared static instance, so after Load,
        /// callers should fetch the object again through GetInstance. An empty file leaves the
        /// current instance unchanged.
        /// </summary>
        public void Load()
        {
            string path = GetConfigurationFilename();
            if (File.Exists(path))
            {
                if (new FileInfo(path).Length == 0)
                {
                    return;
                }

                XmlDocument configDoc = new XmlDocument();
                configDoc.Load(path);
                // The file is used only if its root element has T's name, e.g. <AppConfiguration>;
                // any other root leaves the instance unchanged.
                if (configDoc.DocumentElement.Name == typeof(T).Name)
                {
                    instance = XmlHandler.ReadObjectFromXmlDocument<T>(configDoc);
                }
            }
            else
            {
                // T must declare a public static GetDefault method.
                instance = typeof(T).GetMethod("GetDefault").Invoke(null, null) as T;
            }
        }

        public void Save()
        {
            var configurationFilename = GetConfigurationFilename();
            // create path if not existing
            var pathDir = configurationFilename.Substring(0, configurationFilename.LastIndexOf(@"\"));
            // Example: SetFilepath("C:\Data") gives C:\Data\appconfig.xml, and C:\Data is created
            // before writing.
            InstallationInfo.CreateDirectoryIfNotExisting(pathDir);

            XmlHandler.WriteObjectToXML<T>(configurationFilename, instance);
        }
        protected static string GetConfigurationFilename()
        {
            return CONFIG_FILEPATH + @"\" + CONFIG_FILENAME;
        }

        public static void SetFilepath(string Filepath)
        {
            CONFIG_FILEPATH = Filepath;
        }
    }


    public class AppConfiguration : Configuration<AppConfiguration>
    {
        public bool StartupFirstTime { get; set; } = true;
        public bool AutomaticUpdate { get; set; } = true;
        public string DataPath { get; set; } = String.Empty;
        public string CoreDataConnectionString { get; set; } = string.Empty;
        public string ClientDataConnectionString { get; set; } = string.Empty;
        public string DistributorShortcut { get; set; } = "PELSALIA-CH";
        public string StartupMode { get; set; } = "SimplyShipping";
        public string TwoLetterCountryCode { get; set; } = "CH";
        public string TwoLetterLanguageCode { get; set; } = "de";
        /// <summary>
        /// Read from the UpdatePath app setting, or empty when that key is absent.
        /// </summary>
        public string UpdatePath { get; set; } = System.Configuration.ConfigurationManager.AppSettings["UpdatePath"] ?? string.Empty;
        public int OwnerClientId { get; set; }
        public string GuiLanguage { get; set; } = "german";

        public string ShippingPaperLayoutCountryFilter { get; set; } = "NONE";
        public string ShippingPaperLayoutCompanyFilter { get; set; } = "NONE";

        public AppConfiguration()
        {
            // The file name is set only when an instance is constructed, so
            // GetConfigurationFilename yields appconfig.xml only after that.
            CONFIG_FILENAME = "appconfig.xml";
        }
        public static AppConfiguration GetDefault()
        {
            return new AppConfiguration();
        }
    }
}
