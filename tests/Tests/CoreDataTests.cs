/*
 * Checks regulation data read from the core database: road, rail, sea and air entries with their
 * classes and labels, a chart table read raw through DataContextHandler, the load-together check
 * of article items, and lookups by ID and by property through EntityObject. The expected values
 * are rows of that database, so a change to its data changes these assertions.
 */
using System.Collections.Generic;
using System.Data;
using System.Linq;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;
using Xunit;

namespace Tests
{
    /// <summary>
    /// The core database as the programs open it: the Source/OBDALIO_CORE.sdf made by the build,
    /// through CoreDataContext and the SQL Server Compact stand-in. Shares its collection with the
    /// other tests of the AppConfiguration instance, so that they do not run at the same time.
    /// </summary>
    [Collection("AppConfiguration")]
    public class CoreDataTests
    {
        /// <summary>
        /// xUnit makes a new instance for each test, so Start.CoreData runs before every test.
        /// </summary>
        public CoreDataTests()
        {
            Start.CoreData();
        }

        /// <summary>
        /// Gives the Layout of each label in LabelList order. The Cast expects every entry to be a
        /// DangerousGoodLabel.
        /// </summary>
        private static string[] Layouts(IDangerousGood DangerousGood)
        {
            return DangerousGood.LabelList.Cast<DangerousGoodLabel>().Select(label => label.Layout).ToArray();
        }

        /// <summary>
        /// Passes the first road entry with this UN number to SetDangerousGoodAllTransportModes.
        /// First throws if the road table lacks the number, even for the rail test below.
        /// </summary>
        private static ArticleItem GetArticleItem(string UnNumber)
        {
            ArticleItem articleItem = ArticleItem.GetNew();
            articleItem.SetDangerousGoodAllTransportModes(CoreDataContext.GetInstance().DangerousGoodsRoad.First(dangerousGood => dangerousGood.UnNumber == UnNumber));
            return articleItem;
        }

        [Fact]
        public void DangerousGoodsOfEachRegulationComeWithTheirClassAndLabels()
        {
            CoreDataContext db = CoreDataContext.GetInstance();

            // Single also fails the test unless UN 1203 has exactly one road entry.
            DangerousGoodRoad gasoline = db.DangerousGoodsRoad.Single(dangerousGood => dangerousGood.UnNumber == "1203");
            Assert.Equal("3", gasoline.Class.Number);
            Assert.Equal(new[] { "3" }, Layouts(gasoline));
            Assert.Equal("E2", gasoline.ExceptedQuantity.Code);
            Assert.Equal("UN 1203 BENZIN oder OTTOKRAFTSTOFF, 3, II, (D/E)", gasoline.GetShortDescription());

            // UN 1950 has two rail entries, told apart by classification code. Ordering makes
            // aerosols[0] the 5A entry and aerosols[1] the 5F one.
            List<DangerousGoodRail> aerosols = db.DangerousGoodsRail.Where(dangerousGood => dangerousGood.UnNumber == "1950").OrderBy(dangerousGood => dangerousGood.ClassificationCode).ToList();
            Assert.Equal(new[] { "5A", "5F" }, aerosols.Select(dangerousGood => dangerousGood.ClassificationCode));
            Assert.Equal(new[] { "2.2" }, Layouts(aerosols[0]));
            Assert.Equal("2", aerosols[1].Class.Number);

            // Filtering on the packing group as well lets Single pick one entry.
            DangerousGoodSea hypochlorite = db.DangerousGoodsSea.Single(dangerousGood => dangerousGood.UnNumber == "1791" && dangerousGood.PackingGroup == "II");
            Assert.Equal(new[] { "8" }, Layouts(hypochlorite));
            Assert.Equal("8 (Hypochlorites, SGG8)", hypochlorite.GetSegregationGroup());

            DangerousGoodAir batteries = db.DangerousGoodsAir.Single(dangerousGood => dangerousGood.UnNumber == "3480");
            Assert.Equal("9", batteries.Class.Number);
            Assert.Equal(new[] { "9A" }, Layouts(batteries));
            Assert.Equal("965", batteries.GetApplicablePackingInstruction(QuantityState.CargoAircraftOnly));
        }

        [Fact]
        public void LoadTogetherChartIsReadAsTable()
        {
            // DataRowCollection.Find needs a primary key, so LTCHART_LABEL is made the key.
            // Find("3") then gives the row of label 3, whose LTCHART_TOLABEL_n cells hold the
            // chart entries.
            DataTable chart = DataContextHandler.GetCoreDataTable("OBDALIO_REG_RID_LTCHART");
            chart.PrimaryKey = new[] { chart.Columns["LTCHART_LABEL"] };

            Assert.Equal(20, chart.Rows.Count);
            Assert.Equal("ok", chart.Rows.Find("3")["LTCHART_TOLABEL_8"]);
            Assert.Equal("a", chart.Rows.Find("3")["LTCHART_TOLABEL_14"]);
        }

        [Fact]
        public void LoadTogetherAllowsFlammableLiquidWithCorrosiveButNotWithFireworks()
        {
            ArticleItem gasoline = GetArticleItem("1203");

            // A collection initializer without new calls Add on the existing ArticleItemsToCheck,
            // so both items join that list.
            LoadTogether allowed = new LoadTogether { TransportMode = TransportMode.Road, ArticleItemsToCheck = { gasoline, GetArticleItem("1791") } };
            Assert.True(allowed.Check());
            Assert.Empty(allowed.ConflictMessages);

            LoadTogether forbidden = new LoadTogether { TransportMode = TransportMode.Road, ArticleItemsToCheck = { gasoline, GetArticleItem("0336") } };
            Assert.False(forbidden.Check());
            // Assert.Single returns the only message, which must name the fireworks.
            Assert.Contains("0336", Assert.Single(forbidden.ConflictMessages));

            // A second check reports every pair in conflict: the fireworks with gasoline and with acetone.
            forbidden.ArticleItemsToCheck.Add(GetArticleItem("1090"));
            // The count is 2, not 3, so the message of the earlier check must not be kept.
            Assert.False(forbidden.Check());
            Assert.Equal(2, forbidden.ConflictMessages.Count);
        }

        [Fact]
        public void LoadTogetherAllowsExplosivesOfGroupSWithFlammableLiquid()
        {
            LoadTogether loadTogether = new LoadTogether { TransportMode = TransportMode.Rail, ArticleItemsToCheck = { GetArticleItem("0012"), GetArticleItem("1090") } };

            Assert.True(loadTogether.Check());
        }

        [Fact]
        public void EntityObjectGetsCoreEntities()
        {
            // Get(99) must give an object with ID 0, not null, when no regulation has that ID.
            // GetList matches property names to values, and the ordering makes the assertion
            // independent of row order.
            Assert.Equal("ADR 2023", EntityObject<Regulation>.Get(1).ToString());
            Assert.Equal(0, EntityObject<Regulation>.Get(99).ID);
            Assert.Equal(new[] { "II", "III" }, EntityObject<DangerousGoodRoad>.GetList(new Dictionary<string, object> { { "UnNumber", "1263" } }).Select(dangerousGood => dangerousGood.PackingGroup).OrderBy(packingGroup => packingGroup));
        }
    }
}
