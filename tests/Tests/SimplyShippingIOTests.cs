/*
 * Exercises SimplyShippingIO's CSV storage: shared tables under files\default and each user's
 * tables under users\<login>, both in one temp folder for each test instance. Each test writes its
 * CSV files with Write, then reads entities through SimplyShippingIO, changes and saves some of
 * them, and checks either the reloaded entities or the raw file text. Rows marked deleted stay in
 * the files and are skipped when reading, and saved values are written in quotes. The constructor
 * writes one shared address that tests can read without a user.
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
    /// SimplyShipping's client data: SimplyShippingIO over CSV files in files\default (shared tables) and
    /// users\&lt;login&gt; (the user's own tables), written here into a temp folder as an installation holds them.
    /// </summary>
    [Collection("AppConfiguration")]
    public class SimplyShippingIOTests : IDisposable
    {
        private readonly string folder = Path.Combine(Path.GetTempPath(), "dgtests_" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// Shared by two tests so their article rows follow the same column order.
        /// </summary>
        private const string ArticleListHeader = "AL_ID,AL_ARTICLE_NUMBER,AL_NAME,AL_DESCRIPTION_1,AL_DESCRIPTION_2,AL_AGGREGATION_STATE,AL_RELATIVE_DENSITY,AL_PH_VALUE,AL_FLASHPOINT,AL_DANGEROUS_GOOD_ROAD_ID,AL_DANGEROUS_GOOD_RAIL_ID,AL_DANGEROUS_GOOD_SEA_ID,AL_DANGEROUS_GOOD_AIR_ID,AL_SEGREGATION_GROUP,AL_ALTERNATIVE_PROPER_SHIPPING_NAME,AL_TECHNICAL_NAME,AL_IS_EHS,AL_IS_WAIST,AL_USE_EQ,AL_USE_LQ,AL_SECTION_IB,AL_USE_PAX,AL_IS_EMPTY,AL_USE_ALTERNATIVE_PACKAGING_TYPE,AL_PACKAGING_TYPE,AL_PACKAGING_UN_CODE,AL_NET_WEIGHT,AL_NET_VOLUME,AL_GROSS_WEIGHT,AL_NET_EXPLOSIVE_MASS,AL_DELETED";

        public SimplyShippingIOTests()
        {
            Start.CoreData();
            ClientDataContext.PersistantData = false;
            // Install and user folder point to the same root, so files\default and users\<login>
            // lie side by side as in an installation.
            SimplyShippingIO.InstallFolderPath = folder;
            SimplyShippingIO.UserFolderPath = folder;
            Write(@"files\default\ADRESS.CSV", "ADRESS_ID,ADRESS_NAME,ADRESS_DESCRIPTION,ADRESS_CUSTOMER_NR,ADRESS_TITLE,ADRESS_NAME_1,ADRESS_NAME_2,ADRESS_ADRESS_1,ADRESS_ADRESS_2,ADRESS_ADRESS_3,ADRESS_POBOX,ADRESS_ZIP,ADRESS_PLACE,ADRESS_STATE,ADRESS_COUNTRY,ADRESS_IS_NOTATION_USA,ADRESS_DELETED",
                "1,,,,,Muster AG,,Hauptstrasse 1,,,,3000,Bern,,Switzerland,False,False");
        }

        public void Dispose()
        {
            SimplyShippingIO.GetAddress(0, null);
            Directory.Delete(folder, true);
        }

        private string Write(string File, params string[] Lines)
        {
            // Backslashes become the platform separator so the Windows-style paths also work
            // elsewhere. Missing directories are created, and the full path is returned so a test
            // can read the file back.
            string path = Path.Combine(folder, File.Replace('\\', Path.DirectorySeparatorChar));
            Directory.CreateDirectory(Path.GetDirectoryName(path));
            System.IO.File.WriteAllLines(path, Lines);
            return path;
        }

        [Fact]
        public void SharedTablesOfUsersContactsAndRulesAreReadAndWrittenInTheDefaultFolder()
        {
            // User 3 is marked deleted and so is never listed.
            string users = Write(@"files\default\USER.CSV", "USER_ID,USER_LOGIN,USER_PASSWORD,USER_SAVE_PASSWORD,USER_IS_ADMIN,USER_DELETED", "1,Admin,welcome,False,True,False", "2,Hans,geheim,True,False,False", "3,Alt,x,False,False,True");
            Write(@"files\default\CONTACT.CSV", "CONTACT_ID,ADRESS_FID,CONTACT_TITLE,CONTACT_SURNAME,CONTACT_NAME,CONTACT_PHONE,CONTACT_EMAIL,CONTACT_MOBILE,CONTACT_DELETED", "1,1,Herr,Muster,Hans,031 000 00 00,hans@example.com,,False");
            Write(@"files\default\TRANSPORTATION_RULE.CSV", "TRANSPORTATION_RULE_ID,TRANSPORTATION_RULE_NAME,TRANSPORTATION_RULE_TRANSPORT_MODE_ROAD,TRANSPORTATION_RULE_TRANSPORT_MODE_RAIL,TRANSPORTATION_RULE_TRANSPORT_MODE_SEA,TRANSPORTATION_RULE_TRANSPORT_MODE_AIR,TRANSPORTATION_RULE_EXCEPTED_QUANTITIES,TRANSPORTATION_RULE_LIMITED_QUANTITIES,TRANSPORTATION_RULE_PASSENGER_AND_CARGO_AIRCRAFT,TRANSPORTATION_RULE_LITHIUM_BATTERY_SHIPMENT_MODE_IB,TRANSPORTATION_RULE_EXEMPTION_QUANTITY,TRANSPORTATION_RULE_DELETED",
                "1,Inland,True,True,False,False,False,True,True,True,False,False");

            // The login is matched regardless of case: "HANS" finds Hans with ID 2.
            User hans = SimplyShippingIO.GetUser("HANS");
            Assert.Equal(2, hans.ID);
            Assert.Equal("geheim", hans.Password);
            Assert.True(hans.SavePassword);
            Assert.Equal(new[] { "Admin", "Hans" }, SimplyShippingIO.GetUsers().Select(user => user.Login));
            // Removing keeps the row and sets its deleted column to True, as the file text shows,
            // with every value written in quotes.
            SimplyShippingIO.RemoveUser(2);
            Assert.Equal(new[] { "Admin" }, SimplyShippingIO.GetUsers().Select(user => user.Login));
            Assert.Contains("\"2\",\"Hans\",\"geheim\",\"True\",\"False\",\"True\"", File.ReadAllText(users));

            Person contact = SimplyShippingIO.GetPerson(1, null);
            Assert.Equal("Muster", contact.Name);
            Assert.Equal("hans@example.com", contact.EmailAddress);
            contact.PhoneNumber = "044 111 11 11";
            // Saved and read by a logged-in user, the contact stays in the shared table.
            User admin = new User { Login = "Admin" };
            SimplyShippingIO.SetPerson(contact, admin);
            Assert.Equal("Muster", SimplyShippingIO.GetPerson(1, admin).Name);
            // Reading without a user returns the new phone number, so the change was written to
            // the shared table.
            Assert.Equal("044 111 11 11", SimplyShippingIO.GetPerson(1, null).PhoneNumber);

            TransportationRule rule = SimplyShippingIO.GetTransportationRule("Inland");
            // The rule's columns map to road, rail, sea and air, then excepted, limited and
            // passenger and cargo aircraft, then the exemption rule.
            Assert.Equal(new[] { true, true, false, false }, rule.UseTransportModes);
            Assert.Equal(new[] { false, true, true }, rule.UseQuantityRules);
            Assert.False(rule.UseExemptionQuantityRule);
            rule.SetUseQuantityRule(QuantityRule.LimitedQuantities, false);
            rule.SetUseTransportMode(TransportMode.Air, true);
            SimplyShippingIO.SetTransportationRule(rule);
            // Single() also shows that saving replaced row 1 instead of adding a row.
            rule = SimplyShippingIO.GetTransportationRules().Single();
            Assert.Equal(new[] { false, false, true }, rule.UseQuantityRules);
            // With road, rail and air enabled, air is returned as the relevant mode.
            Assert.Equal(TransportMode.Air, rule.GetRelevantTransportMode());
        }

        [Fact]
        public void UsersOwnAddressesTextsAndPapersAreKeptInTheirUserFolder()
        {
            Write(@"files\default\USER.CSV", "USER_ID,USER_LOGIN,USER_PASSWORD,USER_SAVE_PASSWORD,USER_IS_ADMIN,USER_DELETED", "1,Admin,welcome,False,True,False");
            // The user's ADRESS.CSV reuses the shared header. Its address 1 is returned instead of
            // the shared one when read for that user.
            string addresses = Write(@"users\Admin\ADRESS.CSV", File.ReadAllLines(Path.Combine(folder, "files", "default", "ADRESS.CSV"))[0], "1,,,K-7,,Kunde GmbH,,Weg 2,,,,8000,Zürich,,Switzerland,False,False");
            Write(@"users\Admin\TEMPLATE_TEXT.CSV", "TEMPLATE_TEXT_ID,TEMPLATE_TEXT_NAME,TEMPLATE_TEXT_CONTENT,TEMPLATE_TEXT_TWO_LETTER_LANGUAGE_CODE,TEMPLATE_TEXT_DELETED", "1,Hinweis,\"Vor Hitze schützen, trocken lagern\",de,False");
            Write(@"users\Admin\SHIPPING_PAPER.CSV", "SP_ID,SP_CARRIER,SP_SHIPPER_TEXT,SP_CONSIGNEE_TEXT,SP_NAME,SP_DESCRIPTION,SP_SHIPPING_DATE,SP_DELIVERY_SALE,SP_CUSTOM,SP_REFERENCE,SP_ADDITIONAL_HANDLING_INFORMATION,SP_ORIGINAL_ELECTRONICALLY_RECEIVED,SP_LAYOUT_FID,SP_ROAD_USE_EXQ,PACKINGCERTIFICATE_VEHICLECONTAINERIDENTIFICATION,PACKINGCERTIFICATE_CONTAINERGROSSMASS,PACKINGCERTIFICATE_SEALNUMBERS,PACKINGCERTIFICATE_SIGNATORYNAME,PACKINGCERTIFICATE_SIGNATORYROLE,PACKINGCERTIFICATE_SIGNATORYCOMPANYNAME,PACKINGCERTIFICATE_PACKINGPLACE,PACKINGCERTIFICATE_PACKINGDATE,SP_IS_MULTIMODAL,SP_DELETED",
                "1,Road,,,ADR-1,,,,,,,,1,True,,,,,,,,,False,False", "2,Air,,,IATA-1,,,,,,,,4,False,,,,,,,,,False,True");
            Write(@"users\Admin\SHIPPING_PAPER_ITEM.CSV", "SPI_ID,SPI_SHIPPING_PAPER_ID,SPI_PARENT_SHIPPING_PAPER_ITEM_ID,SPI_PACKAGE_STATE,SPI_ARTICLE_LIST_ID,SPI_USE_EQ,SPI_USE_LQ,SPI_DANGEROUS_GOOD_ID,SPI_ALTERNATIVE_PROPER_SHIPPING_NAME,SPI_TECHNICAL_NAME,SPI_IS_EHS,SPI_IS_WAIST,SPI_FLASHPOINT,SPI_SEGREGATION_GROUP,SPI_IS_EMPTY_PACKAGING,SPI_COUNT_OF_ARTICLES,SPI_PACKAGING_TYPE,SPI_PACKAGING_UN_CODE,SPI_USE_ALTERNATIVE_PACKAGING_TYPE,SPI_PACKAGING_IDENTIFICATION,SPI_USE_TOTAL_QUANTITIES,SPI_NET_WEIGHT,SPI_NET_VOLUME,SPI_GROSS_WEIGHT,SPI_NET_EXPLOSIVE_MASS,SPI_USE_PAX,SPI_SECTION_IB,SPI_DELETED",
                "1,1,0,SinglePacking,2,False,False,3,,,False,False,,,False,2,Fässer,1A1,False,,False,0 kg,20 L,36 kg,,True,False,False");
            // The item refers to article 2 by its AL_ID; article 1 is deleted and not loaded.
            Write(@"files\default\ARTICLE_LIST.CSV", ArticleListHeader, "1,A-1,Alt,,,,,,,3,,,,,,,False,False,False,False,False,True,False,False,,,,,,,True",
                "2,A-2,Lack,,,,,,,3,,,,,,,False,False,False,False,False,True,False,False,,,,,,,False", "3,A-3,Leim,,,,,,,3,,,,,,,False,False,False,False,False,True,False,False,,,,,,,False");
            User admin = SimplyShippingIO.GetUser(1);

            Assert.Equal("Muster AG", SimplyShippingIO.GetAddress(1, null).CompanyName);
            Assert.Equal("Kunde GmbH", SimplyShippingIO.GetAddress(1, admin).CompanyName);
            Address address = Address.GetNew();
            address.CompanyName = "Neu \"AG\"";
            // The new address gets the next free ID, 2. Double quotes in the name are stored as
            // two single quotes, and the list shows that stored form.
            SimplyShippingIO.SetAddress(address, admin);
            Assert.Equal(2, address.ID);
            Assert.Contains("\"2\",\"\",\"\",\"\",\"\",\"Neu ''AG''\"", File.ReadAllText(addresses));
            SimplyShippingIO.GetUsers();
            Assert.Equal(new[] { "Kunde GmbH", "Neu ''AG''" }, SimplyShippingIO.GetAddressListEntries(admin).Select(entry => entry.CompanyName));

            // The quoted CSV field keeps its comma as part of the content.
            Assert.Equal("Vor Hitze schützen, trocken lagern", SimplyShippingIO.GetTemplateText("Hinweis", admin).Content);
            TemplateText text = TemplateText.GetNew();
            text.Name = "Fahrer";
            text.Content = "Nur mit Bewilligung";
            SimplyShippingIO.SetTemplateText(text, admin);
            // After Fahrer is added and Hinweis is removed, only Fahrer remains in the list.
            SimplyShippingIO.RemoveTemplateText(1, admin);
            SimplyShippingIO.GetUsers();
            Assert.Equal(new[] { "Fahrer" }, SimplyShippingIO.GetTemplateTextListEntries(admin).Select(entry => entry.Name));

            // Paper 2 is for air but marked deleted, so the air list is empty.
            Assert.Equal(new[] { "ADR-1" }, SimplyShippingIO.GetShippingPaperListEntries(TransportMode.Road, admin).Select(entry => entry.Name));
            Assert.Empty(SimplyShippingIO.GetShippingPaperListEntries(TransportMode.Air, admin));
            // An item whose net explosive mass cell is empty opens with the quantities it has.
            ArticleItem item = SimplyShippingIO.GetShippingPaper(1, admin).ArticleItems.Single();
            // The item loads 20 from the cell "20 L" and takes the article number of article 2,
            // which it refers to.
            Assert.Equal(new object[] { 20m, "A-2" }, new object[] { item.HazardSubstance.Quantities.NetVolume.Number, item.ArticleNumber });
        }

        [Fact]
        public void ArticlesSetsAndPatternsAreReadWithTheirDangerousGoodsAndCounts()
        {
            // Rows 1 and 2 carry dangerous good IDs for each mode and a net volume. Row 3 has
            // neither and is made a set by ARTICLE_SET.
            Write(@"files\default\ARTICLE_LIST.CSV", ArticleListHeader,
                "1,B-1203,Benzin,,,,0.75,,,4,4,2,2,,,,False,False,True,True,False,True,False,False,Kanister,,,0.5 l,0.6 kg,,False",
                "2,B-1090,Aceton,,,,0.79,,,3,3,1,1,,,,False,False,True,True,False,True,False,False,Flasche,,,1 l,1 kg,,False",
                "3,SET-1,Set,,,,,,,,,,,,,,False,False,True,True,False,True,False,False,Karton,,,,,,False");
            // Set 3 holds 2 of article 1 and 5 of article 2.
            string sets = Write(@"files\default\ARTICLE_SET.CSV", "AL_ID,SET_PARENT_ARTICLE_ID,SET_CHILD_ARTICLE_ID,SET_COUNT_OF_CHILD_ARTICLE,SET_DELETED", "1,3,1,2,False", "2,3,2,5,False");
            Write(@"files\default\ARTICLE_LIST_PATTERN.CSV", "ARTICLE_ID,ARTICLE_PATTERN,ARTICLE_UN_NUMBER,ARTICLE_PACKING_GROUP,ARTICLE_TECHNICAL_NAME_DE,ARTICLE_TECHNICAL_NAME_EN,ARTICLE_ENVIRONMENTALLY_HAZRDOUS,ARTICLE_SEGREGATION_GROUP,ARTICLE_FLASHPOINT,ARTICLE_DENSITY",
                "1,ab13,1263,II,,,True,,12,1.1", "2,ab14,9999,II,,,False,,,");

            // The set loads as all packed in one, and its children get their counts from
            // ARTICLE_SET.
            ArticleItem set = SimplyShippingIO.GetArticle(3, null);
            Assert.Equal(PackageState.AllPackedInOne, set.PackageStateRoad);
            Assert.Equal(new[] { "B-1090:5", "B-1203:2" }, set.ChildArticleItems.Select(child => child.ArticleNumber + ":" + child.CountOfArticles).OrderBy(entry => entry));
            // The gasoline child's air entry is checked through the first seven characters of its
            // short description.
            Assert.Equal("UN 1203", set.ChildArticleItems.Single(child => child.ArticleNumber == "B-1203").TransportationProperty.DangerousGoodAir.GetShortDescription().Substring(0, 7));

            // The lookup by article number ignores case. The result is a Kanister packaging with
            // one inner packing of 0.5 l, which is limited quantity on road.
            ArticleItem canister = SimplyShippingIO.GetArticle("b-1203", null, true);
            Assert.Equal("Kanister", canister.Packaging.Type.CurrentCulture);
            Assert.Equal(QuantityState.LimitedQuantity, canister.GetQuantityState(TransportMode.Road));
            Assert.Equal(0.5m, canister.ChildArticleItems.Single().HazardSubstance.Quantities.NetVolume.Number);

            // The pattern lookup ignores case. The inner article takes the whole text as its
            // number, UN 1263 and the environmental hazard from the pattern row, and a net volume
            // of 0.2.
            ArticleItem paint = SimplyShippingIO.GetArticleFromPattern("AB13.010J", true);
            // A pattern whose UN number has no road entry gives no article.
            Assert.Null(SimplyShippingIO.GetArticleFromPattern("AB14.010J", true));
            Assert.Equal("AB13.010J", paint.ChildArticleItems.Single().ArticleNumber);
            Assert.Equal("1263", paint.ChildArticleItems.Single().TransportationProperty.DangerousGoodRoad.UnNumber);
            Assert.Equal(0.2m, paint.ChildArticleItems.Single().HazardSubstance.Quantities.NetVolume.Number);
            Assert.True(paint.ChildArticleItems.Single().TransportationProperty.IsEnvironmentallyHazardous);

            // Removing the set also marks its ARTICLE_SET rows deleted, and afterwards the list
            // read without a user is empty.
            SimplyShippingIO.RemoveArticle(3, null);
            Assert.Empty(SimplyShippingIO.GetArticleListEntries(null));
            Assert.All(File.ReadAllLines(sets).Skip(1), line => Assert.EndsWith("\"True\"", line));
        }
    }
}
