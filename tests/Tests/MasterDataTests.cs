/*
 * Checks that SimplyShippingIO saves master data to CSV tables and reads it back. Addresses and
 * template texts go to the user's folder. Users, transportation rules and articles go to the
 * shared default folder. The constructor builds a temporary install tree and seeds both folders
 * with the same table files. It turns client-data persistence off and points both IO paths at the
 * tree, then reads user 1 as the admin used by the tests. Dispose restores the persistence flag
 * and the paths. The tests save, update and remove rows, then inspect the raw CSV lines. They
 * reload through GetUser before reading back, so the read comes from the files rather than from
 * memory.
 */
using System;
using System.IO;
using System.Linq;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.IO;
using TELTATRA.PELSALIA.Base.Regulations;
using Xunit;

namespace Tests
{
    /// <summary>
    /// The master data as SimplyShipping's edit forms save it: SimplyShippingIO with the client data
    /// kept in CSV files (PersistantData off), the shared tables in files\default of the install
    /// folder and the user's tables in users\&lt;login&gt;, each read back from the files as at
    /// the next start.
    /// </summary>
    [Collection("AppConfiguration")]
    public class MasterDataTests : IDisposable
    {
        /// <summary>
        /// Each test instance gets its own new folder, so the CSV files start from the seed copy
        /// every time.
        /// </summary>
        private readonly string folder = Path.Combine(Path.GetTempPath(), "masterdata_" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// The flag is captured at construction so Dispose can put back whatever an earlier test
        /// left.
        /// </summary>
        private readonly bool persistantData = ClientDataContext.PersistantData;
        private readonly User admin;

        public MasterDataTests()
        {
            string defaultFolder = Path.Combine(folder, "files", "default");
            string userFolder = Path.Combine(folder, "users", "Admin");
            Directory.CreateDirectory(defaultFolder);
            Directory.CreateDirectory(userFolder);
            // Every file from the application's files\default is copied into both folders, so the
            // user folder starts with the same tables as the shared one.
            foreach (string file in Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files", "default")))
            {
                File.Copy(file, Path.Combine(defaultFolder, Path.GetFileName(file)));
                File.Copy(file, Path.Combine(userFolder, Path.GetFileName(file)));
            }
            Start.CoreData();
            // Persistence is turned off after the core data is loaded and before any read, so
            // client data goes through the CSV files.
            ClientDataContext.PersistantData = false;
            SimplyShippingIO.InstallFolderPath = folder;
            SimplyShippingIO.UserFolderPath = folder;
            // A read without a user loads the default files anew and forgets the user loaded before.
            admin = SimplyShippingIO.GetUser(1);
        }

        public void Dispose()
        {
            ClientDataContext.PersistantData = persistantData;
            // Both paths go back to the application base directory, and only then is the temporary
            // tree deleted.
            SimplyShippingIO.InstallFolderPath = SimplyShippingIO.UserFolderPath = AppDomain.CurrentDomain.BaseDirectory;
            Directory.Delete(folder, true);
        }

        private string[] Lines(string Folder, string Table)
        {
            // Index 0 of the result is not a data row. With two addresses saved the file has three
            // lines, so rows start at index 1.
            return File.ReadAllLines(Path.Combine(folder, Folder, Table + ".CSV"));
        }

        [Fact]
        public void AddressesAndTemplateTextsAreWrittenToTheUsersFilesAndReadBackWithoutTheDeletedRows()
        {
            Address alpha = Address.GetNew();
            alpha.CompanyName = "Alpha GmbH";
            alpha.Place = "Berlin";
            alpha.Country = "Germany";
            SimplyShippingIO.SetAddress(alpha, admin);
            Address beta = Address.GetNew();
            beta.CompanyName = "Beta \"Lager\"";
            beta.Place = "Luzern";
            SimplyShippingIO.SetAddress(beta, admin);
            alpha.Place = "Bern";
            // Saving alpha a second time updates its row in place. Row "1" ends up with "Bern" and
            // no third address row appears.
            SimplyShippingIO.SetAddress(alpha, admin);
            // Removal keeps beta's row in the file and marks it; the row's last field becomes
            // "True".
            SimplyShippingIO.RemoveAddress(beta.ID, admin);

            TemplateText tunnel = TemplateText.GetNew();
            tunnel.Name = "Tunnel";
            tunnel.Content = "Tunnel code D/E";
            SimplyShippingIO.SetTemplateText(tunnel, admin);
            TemplateText spare = TemplateText.GetNew();
            spare.Name = "Spare";
            SimplyShippingIO.SetTemplateText(spare, admin);
            tunnel.Content = "Tunnel code E";
            SimplyShippingIO.SetTemplateText(tunnel, admin);
            // Template texts follow the same pattern. Tunnel is updated in place and the removed
            // spare stays as a marked row at index 2.
            SimplyShippingIO.RemoveTemplateText(spare.ID, admin);

            string[] addressLines = Lines("users/Admin", "ADRESS");
            Assert.Equal(3, addressLines.Length);
            Assert.StartsWith("\"1\",", addressLines[1]);
            Assert.Contains("\"Bern\"", addressLines[1]);
            Assert.StartsWith("\"2\",", addressLines[2]);
            // The double quotes in the company name are written as pairs of single quotes.
            Assert.Contains("\"Beta ''Lager''\"", addressLines[2]);
            Assert.EndsWith(",\"True\"", addressLines[2]);
            Assert.EndsWith(",\"True\"", Lines("users/Admin", "TEMPLATE_TEXT")[2]);
            // The shared address table of the install folder is left as it was.
            Assert.Single(Lines("files/default", "ADRESS"));

            // Reloading through GetUser discards the in-memory tables, so the reads below come
            // from the CSV files.
            SimplyShippingIO.GetUser(1);
            // Only alpha is listed, because the marked row of beta is skipped when reading.
            Assert.Equal(new[] { alpha.ID }, SimplyShippingIO.GetAddressListEntries(admin).Select(entry => entry.ID));
            Address address = SimplyShippingIO.GetAddress(alpha.ID, admin);
            Assert.Equal(new[] { "Alpha GmbH", "Bern", "Germany" }, new[] { address.CompanyName, address.Place, address.Country });
            Assert.Equal(new[] { "Tunnel" }, SimplyShippingIO.GetTemplateTextListEntries(admin).Select(entry => entry.Name));
            Assert.Equal("Tunnel code E", SimplyShippingIO.GetTemplateText(tunnel.ID, admin).Content);
        }

        [Fact]
        public void UsersAndTransportationRulesAreWrittenToTheSharedFilesAndReadBack()
        {
            // GetUser(0) supplies the user to be filled in. Its first save creates row "2" after
            // the seeded admin.
            User user = SimplyShippingIO.GetUser(0);
            user.Login = "Chef";
            user.Password = "geheim";
            SimplyShippingIO.SetUser(user);
            user.IsAdmin = true;
            // The second save updates the same row rather than adding one.
            SimplyShippingIO.SetUser(user);

            TransportationRule rule = TransportationRule.GetNew();
            rule.Name = "Road and rail without LQ";
            rule.SetUseTransportMode(TransportMode.Rail, true);
            rule.SetUseQuantityRule(QuantityRule.LimitedQuantities, false);
            SimplyShippingIO.SetTransportationRule(rule);
            TransportationRule spare = TransportationRule.GetNew();
            spare.Name = "Spare";
            SimplyShippingIO.SetTransportationRule(spare);
            SimplyShippingIO.RemoveTransportationRule(spare.ID);
            SimplyShippingIO.RemoveUser(user.ID);

            // The stored row keeps the password as typed. It ends in "True" because the user was
            // removed, like the marked rows above.
            Assert.Equal("\"2\",\"Chef\",\"geheim\",\"False\",\"True\",\"True\"", Lines("files/default", "USER")[2]);
            Assert.EndsWith(",\"True\"", Lines("files/default", "TRANSPORTATION_RULE")[2]);
            // The user's rule table keeps only its single line, so transportation rules are
            // written to the shared folder only.
            Assert.Single(Lines("users/Admin", "TRANSPORTATION_RULE"));

            // The removed user is no longer listed, leaving only the seeded admin.
            Assert.Equal(new[] { "Admin" }, SimplyShippingIO.GetUserListEntries().Select(entry => entry.Login));
            Assert.Equal(new[] { rule.ID }, SimplyShippingIO.GetTransportationRuleListEntries().Select(entry => entry.ID));
            TransportationRule read = SimplyShippingIO.GetTransportationRule(rule.ID);
            Assert.Equal("Road and rail without LQ", read.Name);
            Assert.Equal(new[] { true, true, false, false }, read.UseTransportModes);
            // The flags come back as four transport-mode and three quantity-rule values, matching
            // what was set on the rule and what GetNew left unchanged.
            Assert.Equal(new[] { true, false, true }, read.UseQuantityRules);
        }

        [Fact]
        public void ArticleTakesItsDangerousGoodsFromTheCoreDatabaseAndASetKeepsItsArticle()
        {
            // The road entry for UN 1203 is fetched from the core data and applied to all
            // transport modes.
            DangerousGoodRoad gasoline = CoreDataContext.GetInstance().DangerousGoodsRoad.Single(dangerousGood => dangerousGood.UnNumber == "1203");
            ArticleItem article = ArticleItem.GetNew();
            article.ArticleNumber = "ART-1203";
            article.Name.German = "Benzin Kanister";
            // As FormArticleItem sets it when the road entry is chosen for all modes.
            article.SetDangerousGoodAllTransportModes(DangerousGoods.Get(gasoline.ID, TransportMode.Road));
            article.HazardSubstance.AggregationState = AggregationState.liquid;
            article.HazardSubstance.RelativeDensity = 0.75m;
            article.HazardSubstance.LowerFlashpoint = -40m;
            article.HazardSubstance.Quantities.NetVolumeText = "5 L";
            // A null user still saves the article into the shared tables.
            SimplyShippingIO.SetArticle(article, null);

            ArticleItem set = ArticleItem.GetNew();
            set.ArticleNumber = "SET-1";
            // The set takes the article as read back from the files, not the in-memory object, and
            // gives it a count of 4.
            set.AddArticleItem(SimplyShippingIO.GetArticle(article.ID, null));
            set.ChildArticleItems[0].CountOfArticles = 4;
            // Saved by a logged-in user, the set still goes to the shared tables.
            SimplyShippingIO.SetArticle(set, new User { Login = "Admin" });

            // The set's row in ARTICLE_SET stores the count 4 and an unmarked last field "False".
            Assert.Equal("\"1\",\"2\",\"1\",\"4\",\"False\"", Lines("files/default", "ARTICLE_SET")[1]);

            ArticleItem read = SimplyShippingIO.GetArticle(article.ID, null);
            Assert.Equal("Benzin Kanister", read.Name.German);
            // One road entry set for all modes comes back as four entries, all carrying UN 1203.
            Assert.Equal(new[] { "1203", "1203", "1203", "1203" }, read.TransportationProperty.DangerousGoods.Select(dangerousGood => dangerousGood.UnNumber));
            Assert.Equal("UN 1203 BENZIN oder OTTOKRAFTSTOFF, 3, II, (D/E)", read.TransportationProperty.DangerousGoodRoad.GetShortDescription());
            // The sea entry's ID is looked up in the sea table of the core data; it is the sea
            // entry's own ID, not the road entry's ID.
            Assert.Equal(CoreDataContext.GetInstance().DangerousGoodsSea.Single(dangerousGood => dangerousGood.UnNumber == "1203").ID, read.TransportationProperty.DangerousGoodSeaID);
            // The number 5 is parsed from the volume text "5 L", and the text itself is kept as
            // written.
            Assert.Equal(new object[] { AggregationState.liquid, 0.75m, -40m, 5m, article.HazardSubstance.Quantities.NetVolumeText }, new object[] { read.HazardSubstance.AggregationState, read.HazardSubstance.RelativeDensity, read.HazardSubstance.LowerFlashpoint, read.HazardSubstance.Quantities.NetVolume.Number, read.HazardSubstance.Quantities.NetVolumeText });

            ArticleItem readSet = SimplyShippingIO.GetArticle(set.ID, null);
            Assert.Equal(new[] { "ART-1203" }, readSet.ChildArticleItems.Select(child => child.ArticleNumber));
            Assert.Equal(4, readSet.ChildArticleItems[0].CountOfArticles);
        }
    }
}
