/*
 * Checks how the License singleton is loaded from a licence directory, how it validates, and how
 * it is saved. Each test instance works in its own new temporary folder. Dispose clears the
 * licence directory and the loaded instance before deleting that folder, so the next test loads
 * its licence anew. One test needs a process-wide first load, so it runs in a separate application
 * domain and passes values in and out through domain data.
 */
using System;
using System.IO;
using TELTATRA.PELSALIA.App.Security;
using Xunit;

namespace Tests
{
    /// <summary>
    /// The licence as the programs take it: View's Environment points License.SetLicenseDirectory at the
    /// install folder, and the licence file there (License.xml) decides. No key scheme exists here, so a
    /// paid or trial licence must never validate, whatever the file holds.
    /// </summary>
    [Collection("License")]
    public class LicenseTests : IDisposable
    {
        /// <summary>
        /// The "N" format gives the GUID as 32 hex digits without hyphens, making the folder name
        /// unique for each test instance.
        /// </summary>
        private readonly string folder = Path.Combine(Path.GetTempPath(), "dgtests_" + Guid.NewGuid().ToString("N"));

        public LicenseTests()
        {
            Directory.CreateDirectory(folder);
        }

        public void Dispose()
        {
            // The directory and the instance are reset before the folder is deleted, so no later
            // GetInstance reads from a folder that no longer exists.
            License.SetLicenseDirectory(string.Empty);
            License.SetLicense(null);
            Directory.Delete(folder, true);
        }

        /// <summary>
        /// A fresh start (own application domain, so the licence is not yet loaded) on a folder without licence file.
        /// </summary>
        [Fact]
        public void WithoutLicenceFileTheDemoIsInForceAndValidatesAsZero()
        {
            // A new domain with the current setup has its own statics, so License starts there
            // with no instance loaded.
            AppDomain domain = AppDomain.CreateDomain("start", null, AppDomain.CurrentDomain.SetupInformation);
            try
            {
                domain.SetData("folder", folder);
                domain.DoCallBack(ReadLicenceAtStart);
                // This traces the join order from ReadLicenceAtStart. The type is DEMO and IsValid
                // gives its integer value 0. Demo is true, while server version, transport rules
                // option and renewal reminder are all false. The maximum is 1 user.
                Assert.Equal("DEMO|0|True|False|False|False|1", domain.GetData("licence"));
            }
            finally
            {
                // The domain is unloaded in finally, so its static licence state does not outlive
                // the test.
                AppDomain.Unload(domain);
            }
        }

        private static void ReadLicenceAtStart()
        {
            // The folder path arrives through domain data set by the calling domain, because the
            // static callback takes no arguments.
            License.SetLicenseDirectory((string)AppDomain.CurrentDomain.GetData("folder"));
            License license = License.GetInstance();
            AppDomain.CurrentDomain.SetData("licence", string.Join("|", license.LicenseType, (int)license.IsValid(), license.IsLicenseTypeDemo(),
                license.IsServerVersion(), license.HasOptionTransportRules, license.IsWithinRenewalReminderTime(), license.MaximumCountOfUsers));
        }

        [Fact]
        public void LicenceFileWithPaidTypeAndAnyKeyDoesNotValidateAndKeepsTheDemoLimits()
        {
            // The file below claims a paid server licence for 20 users, activated today for 12
            // months, with a key built from this machine's product id.
            const string LicenseType = "SE ULTIMATE";
            const string InstallationType = "ServerEdition";
            string key = Serial.ConvertToReadable(Serial.GetProductId(true));
            File.WriteAllText(Path.Combine(folder, "License.xml"),
                "<License><ProductName>SimplyShipping</ProductName><LicenseType>" + LicenseType + "</LicenseType><InstallationType>" + InstallationType +
                "</InstallationType><MaximumCountOfUsers>20</MaximumCountOfUsers><ServerInstallationLogin>true</ServerInstallationLogin><ActivationDate>" +
                DateTime.Today.ToString("yyyy-MM-dd") + "</ActivationDate><PeriodTimeInMonths>12</PeriodTimeInMonths><ActivationKey>" + key + "</ActivationKey></License>");

            License.SetLicenseDirectory(folder);
            License license = License.GetInstance();

            // The type text is read from the file as it stands, yet every check that follows
            // treats the licence as demo.
            Assert.Equal(LicenseType, license.LicenseType);
            Assert.Equal(License.Validation.WrongActivationKey, license.IsValid());
            // A failed activation leaves the validation result unchanged.
            Assert.False(license.ActivateLicense());
            Assert.Equal(License.Validation.WrongActivationKey, license.IsValid());
            // No activation key is derived for the product id; the result is the empty string.
            Assert.Equal(string.Empty, Serial.GetActivationKey(Serial.GetProductId(true)));
            Assert.True(license.IsLicenseTypeDemo(""));
            Assert.False(license.IsLicenseTypeLight("") || license.IsLicenseTypePremium("") || license.IsLicenseTypeUltimate());
            Assert.False(license.IsServerVersion());
            Assert.False(license.HasOptionTransportRules);
            Assert.Equal("SimplyShipping DEMO", license.FullLicenseTypeName);

            // With a 12-month period, moving the activation 13 months back changes the result from
            // WrongActivationKey to ExpiredOrBlocked.
            license.ActivationDate = DateTime.Today.AddMonths(-13);
            Assert.Equal(License.Validation.ExpiredOrBlocked, license.IsValid());
        }

        /// <summary>
        /// As the setup wizard's choice (Program) and an imported licence file (FormLicense) are set.
        /// </summary>
        [Fact]
        public void LicenceSetIsKeptInTheLicenceFileForTheNextStart()
        {
            License.SetLicenseDirectory(folder);
            // The change is made on a copy and then installed with SetLicense, as a dialog would
            // do.
            License selected = License.GetInstance().GetCopy();
            selected.LicenseType = "PREMIUM";
            License.SetLicense(selected);

            // Clearing the directory and the instance, then pointing back at the folder, forces
            // the next GetInstance to read License.xml again.
            License.SetLicenseDirectory(string.Empty);
            License.SetLicense(null);
            License.SetLicenseDirectory(folder);

            // PREMIUM is read back from the file, so SetLicense must have written it there. The
            // setting still does not validate.
            Assert.Equal("PREMIUM", License.GetInstance().LicenseType);
            Assert.Equal(License.Validation.WrongActivationKey, License.GetInstance().IsValid());
        }
    }
}
