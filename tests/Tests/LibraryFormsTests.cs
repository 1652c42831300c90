/*
 * Checks the dangerous-goods results that the View library's tools compute from their inputs. A
 * packing inspector item is built from an article whose fields are set through a simple-article
 * view model. A lithium battery guide derives its UN entry, air section and labels from the cell
 * data. A package marking generator writes a document from a template. The constructor loads the
 * core data before each test, because xUnit builds a new instance per test. The shared
 * "AppConfiguration" collection keeps these tests from running in parallel with the other classes
 * that touch the same configuration.
 */
using System.IO;
using System.Linq;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Models;
using TELTATRA.PELSALIA.Base.Templates;
using TELTATRA.PELSALIA.OBDALIO.View.Models;
using TELTATRA.PELSALIA.Services;
using Xunit;

namespace Tests
{
    /// <summary>
    /// The jobs of the View library's tools: the packing inspector's decision, the lithium-battery
    /// instruction and the package marking filled through the word processor (its stand-in here).
    /// </summary>
    [Collection("AppConfiguration")]
    public class LibraryFormsTests
    {
        public LibraryFormsTests()
        {
            // Every test depends on the core data loaded here, including the UN entries that are
            // looked up by number.
            Start.CoreData();
        }

        /// <summary>
        /// An article entered as FormSimpleArticleItem enters it: UN number, packaging code, net
        /// quantity.
        /// </summary>
        private static PackingInspectorItem GetPackingInspectorItem(TransportMode TransportMode, string UnNumber, decimal NetQuantity)
        {
            // The view model is not kept. The inspector gets only articleItem, so the test depends
            // on the view model's setters writing the UN number, the fixed package code "3H1" and
            // the net quantity into that article.
            ArticleItem articleItem = ArticleItem.GetNew();
            new SimpleArticleItemViewModel(articleItem, TransportMode) { UnNumber = UnNumber, PackageCode = "3H1", NetQuantityValue = NetQuantity };
            return new PackingInspectorItem { ArticleItem = articleItem, TransportMode = TransportMode };
        }

        [Fact]
        public void PackingInspectorSendsGasolineByPassengerAircraftUpToItsLimitThenByCargoAircraftOnly()
        {
            // The same UN number at three quantities moves through the air outcomes. A quantity of
            // 1 goes by passenger aircraft, 10 goes only by cargo aircraft, and 100 fits neither.
            PackingInspectorItem small = GetPackingInspectorItem(TransportMode.Air, "1203", 1);
            Assert.Equal("UN 1203 Gasoline, 3, II", small.DangerousGoodIdentificationExpression);
            Assert.True(small.PassengerAircraftIsApplicable);
            Assert.False(small.CargoAircraftOnlyIsApplicable);

            PackingInspectorItem large = GetPackingInspectorItem(TransportMode.Air, "1203", 10);
            Assert.False(large.PassengerAircraftIsApplicable);
            Assert.True(large.CargoAircraftOnlyIsApplicable);

            Assert.False(GetPackingInspectorItem(TransportMode.Air, "1203", 100).CargoAircraftOnlyIsApplicable);
            // The quantity of 100 that fails by air still gets an outcome by road, as a full
            // dangerous good.
            Assert.True(GetPackingInspectorItem(TransportMode.Road, "1203", 100).FullDangerousGoodIsApplicable);
        }

        [Fact]
        public void LithiumBatteryInstructionFollowsTheCellsOfEachBattery()
        {
            // Three cells of 40 Wh make a 120 Wh battery, above the 100 Wh of section II.
            LithiumBatteryGuide ion = new LithiumBatteryGuide { TransportMode = TransportMode.Air, BatteryType = BatteryType.LithiumIon, ShippingMethode = ShippingMethode.Separately, CountOfCellsPerBattery = 3, ElectricalPowerPerCell = 40 };
            // Assert.Equal on the two sequences also checks the order of the labels, not just
            // which labels appear.
            Assert.True(ion.IsLithiumIonBatteryType);
            Assert.Equal("3480", ion.ApplicableDangerousGood.UnNumber);
            Assert.True(ion.IsFullDangerousGood);
            Assert.Equal(ShipmentModeAir.IA, ion.ShipmentModeAir);
            Assert.Equal(new[] { "9A", "CAO" }, ion.GetApplicableLabels().Select(label => label.Layout));

            // Two cells of 0.5 g lithium metal make a 1 g battery, within the 2 g of section II.
            LithiumBatteryGuide metal = new LithiumBatteryGuide { TransportMode = TransportMode.Air, BatteryType = BatteryType.LithiumMetal, ShippingMethode = ShippingMethode.Separately, CountOfCellsPerBattery = 2, LithiumAmountPerCell = 0.5f };
            Assert.False(metal.IsLithiumIonBatteryType);
            Assert.Equal("3090", metal.ApplicableDangerousGood.UnNumber);
            Assert.False(metal.IsFullDangerousGood);
            Assert.Equal(ShipmentModeAir.II, metal.ShipmentModeAir);
            // MaxPerPackage is compared as the string "2", not as a number.
            Assert.Equal("2", metal.MaxPerPackage);
            Assert.Equal(new[] { "LIB", "CAO" }, metal.GetApplicableLabels().Select(label => label.Layout));
        }

        [Fact]
        public void PackageMarkingFillsTheBookmarksOfItsTemplate()
        {
            // The shipper contains a CRLF and the reference contains an ampersand. The assertions
            // below expect these written as <br> and &amp; inside their bookmarks.
            PackageMarkingGenerator generator = new PackageMarkingGenerator(new PackageMarkingItem { UnNumber = "UN 1203", ProperShippingName = "BENZIN", Shipper = "ACME AG\r\nWerkstrasse 1", ShippersReference = "R&D 7" });
            // Page size and orientation are set on the template manager before CreateAndShow, and
            // they come out in the document as "size: A4 portrait".
            generator.TemplateManager.PackageMarkingPageSize = DinPageSize.A4;
            generator.TemplateManager.PackageMarkingPageOrientation = PageOrientation.Portrait;
            try
            {
                generator.CreateAndShow();

                // Single throws if the recursive search finds no file or more than one. A leftover
                // file from an earlier run would fail this test, which is why the finally block
                // removes the temporary files.
                string document = File.ReadAllText(Directory.GetFiles(InstallationInfo.GetApplicationDataDirectoryWithEndingBackslash() + "PackageMarkings", "package-marking.doc", SearchOption.AllDirectories).Single());
                Assert.Contains("size: A4 portrait", document);
                Assert.Contains("<a name=\"UnNumber\">UN 1203</a>", document);
                Assert.Contains("<a name=\"Shipper\">ACME AG<br>Werkstrasse 1</a>", document);
                Assert.Contains("<a name=\"ShippersReference\">R&amp;D 7</a>", document);
                // Consignee is never set, so its bookmark is expected to be present and empty.
                Assert.Contains("<a name=\"Consignee\"></a>", document);
            }
            finally
            {
                // Both steps run in finally, so the generator is disposed and its files removed
                // even when an assertion fails.
                generator.Dispose();
                generator.RemoveTemporaryFiles();
            }
        }
    }
}
