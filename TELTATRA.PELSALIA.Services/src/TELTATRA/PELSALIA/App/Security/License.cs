namespace TELTATRA.PELSALIA.App.Security
{
    using System;
    using System.IO;
    using System.Reflection;
    using TELTATRA.PELSALIA.OBDALIO.Data;

    /// <summary>
    /// The program's licence, one instance shared through GetInstance. A paid licence type is in
    /// force only once its activation key has been verified. No key scheme exists here, so no key
    /// is accepted: whatever type is set, the demo licence stays in force with all its limits.
    /// </summary>
    public class License
    {
        public const string LICENSE_TYPE_DEMO = "DEMO";
        private const string LICENSE_TYPE_LIGHT = "LIGHT";
        private const string LICENSE_TYPE_PREMIUM = "PREMIUM";
        private const string LICENSE_TYPE_ULTIMATE = "ULTIMATE";
        private const int RENEWAL_REMINDER_DAYS = 30;

        private const string LICENSE_FILENAME = "License.xml";

        /// <summary>
        /// Valid is 0. The second names of a value are those SimplyShipping uses.
        /// </summary>
        public enum Validation
        {
            Valid = 0,
            WithinGracePeriod = 1,
            Expired = 2,
            WrongActivationKey = 3,
            WrongChecksumHash = 4,
            IsValid = Valid,
            ExpiredOrBlocked = Expired
        }

        public enum InstallationTypes
        {
            SingleUserEdition = 0,
            WorkstationEdition = 1,
            ServerEdition = 2,
            ServerInstallation = 3
        }

        private static License instance = new License();

        private static string licenseDirectory = string.Empty;

        /// <summary>
        /// Set only by a verified activation key, which nothing here can produce.
        /// </summary>
        private bool isActivated = false;

        /// <summary>
        /// Name of the licensed program, the running program's product name unless a licence file
        /// names another (the setup wizard finds its licence products by it).
        /// </summary>
        public string ProductName { get; set; } = Assembly.GetEntryAssembly()?.GetCustomAttribute<AssemblyProductAttribute>()?.Product ?? string.Empty;

        /// <summary>
        /// E.g. DEMO, LIGHT, PREMIUM or ULTIMATE
        /// </summary>
        public string LicenseType { get; set; } = LICENSE_TYPE_DEMO;

        public InstallationTypes InstallationType { get; set; } = InstallationTypes.SingleUserEdition;

        public bool TrialEnabled { get; set; } = true;

        public int MaximumCountOfUsers { get; set; } = 1;

        /// <summary>
        /// Whether users of a server installation log in.
        /// </summary>
        public bool ServerInstallationLogin { get; set; } = false;

        public DateTime ActivationDate { get; set; } = DateTime.Today;

        public int PeriodTimeInMonths { get; set; } = 0;

        public string ActivationKey { get; set; } = string.Empty;

        public static License GetInstance()
        {
            return instance;
        }

        /// <summary>
        /// Replaces the shared licence; null puts a new demo licence in its place. Once the licence
        /// directory is set, the licence is kept in its licence file for the next start.
        /// </summary>
        public static void SetLicense(License License)
        {
            instance = License ?? new License();
            if (licenseDirectory != string.Empty)
                XmlHandler.WriteObjectToXML(Path.Combine(licenseDirectory, LICENSE_FILENAME), instance);
        }

        /// <summary>
        /// The folder of the licence file; a licence file kept there (License.xml) becomes the
        /// shared licence.
        /// </summary>
        public static void SetLicenseDirectory(string Directory)
        {
            licenseDirectory = Directory ?? string.Empty;
            string fileName = Path.Combine(licenseDirectory, LICENSE_FILENAME);
            if (File.Exists(fileName))
                instance = LoadFromXml(fileName);
        }

        /// <summary>
        /// Reads a licence written as XML with the public properties as elements. The licence
        /// read is not activated.
        /// </summary>
        public static License LoadFromXml(string FileName)
        {
            return XmlHandler.ReadObjectFromXML<License>(FileName);
        }

        public License GetCopy()
        {
            return (License)MemberwiseClone();
        }

        /// <summary>
        /// The demo licence is valid. Any other type would need its activation key verified; with
        /// no key scheme here the key is wrong, unless the licence has already expired.
        /// </summary>
        public Validation IsValid()
        {
            if (IsLicenseType(LICENSE_TYPE_DEMO))
                return Validation.Valid;
            if (PeriodTimeInMonths > 0 && DaysLeftToLicenseRenewal() < 0)
                return Validation.Expired;
            return isActivated ? Validation.Valid : Validation.WrongActivationKey;
        }

        /// <summary>
        /// Verifies the activation key and puts the licence type in force. No key scheme exists
        /// here, so the activation is refused and false returned.
        /// </summary>
        public bool ActivateLicense()
        {
            return isActivated;
        }

        /// <summary>
        /// The type in force with the product's name, e.g. "SimplyShipping DEMO".
        /// </summary>
        public string FullLicenseTypeName
        {
            get { return string.Format("{0} {1}", ProductName, IsLicenseTypeDemo() ? LICENSE_TYPE_DEMO : LicenseType).Trim(); }
        }

        /// <summary>
        /// Transportation rules come with the ultimate licence only.
        /// </summary>
        public bool HasOptionTransportRules
        {
            get { return IsLicenseTypeUltimate(); }
        }

        /// <summary>
        /// True for the demo type and for every licence that is not activated. Edition is the
        /// part written before the type, e.g. "SE " in "SE DEMO".
        /// </summary>
        public bool IsLicenseTypeDemo(string Edition = "")
        {
            return !isActivated || IsLicenseType(Edition + LICENSE_TYPE_DEMO);
        }

        public bool IsLicenseTypeLight(string Edition = "")
        {
            return isActivated && IsLicenseType(Edition + LICENSE_TYPE_LIGHT);
        }

        public bool IsLicenseTypePremium(string Edition = "")
        {
            return isActivated && IsLicenseType(Edition + LICENSE_TYPE_PREMIUM);
        }

        public bool IsLicenseTypeUltimate(string Edition = "")
        {
            return isActivated && IsLicenseType(Edition + LICENSE_TYPE_ULTIMATE);
        }

        /// <summary>
        /// A licence with a period whose renewal is due within the reminder days.
        /// </summary>
        public bool IsWithinRenewalReminderTime()
        {
            return PeriodTimeInMonths > 0 && DaysLeftToLicenseRenewal() <= RENEWAL_REMINDER_DAYS;
        }

        /// <summary>
        /// A server edition in force; the demo licence is a single-user licence.
        /// </summary>
        public bool IsServerVersion()
        {
            return isActivated && (InstallationType == InstallationTypes.ServerEdition || InstallationType == InstallationTypes.ServerInstallation);
        }

        /// <summary>
        /// ActivationDate plus PeriodTimeInMonths.
        /// </summary>
        public DateTime GetLicenseExpiringDate()
        {
            return ActivationDate.AddMonths(PeriodTimeInMonths);
        }

        /// <summary>
        /// Days from today to the expiring date, negative once it has passed.
        /// </summary>
        public double DaysLeftToLicenseRenewal()
        {
            return (GetLicenseExpiringDate() - DateTime.Today).TotalDays;
        }

        /// <summary>
        /// Compares the end of the type, so "SE ULTIMATE" is of type ULTIMATE.
        /// </summary>
        private bool IsLicenseType(string Type)
        {
            return (LicenseType ?? string.Empty).Trim().ToUpperInvariant().EndsWith(Type);
        }
    }
}
