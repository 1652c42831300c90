using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Threading;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Models;
using UglyToad.PdfPig;
using Xunit;

namespace Tests
{
    /// <summary>
    /// Shipping papers built as the wizard's forms build them (the mode's new paper, single packings
    /// from frmDGItems, the frmSpecific data) and written by SaveAsPdf as frmMain does; the PDF text
    /// is read back with PdfPig.
    /// </summary>
    [Collection("AppConfiguration")]
    public class ShippingPaperTests : IDisposable
    {
        /// <summary>
        /// A new GUID for each instance keeps test instances from sharing files.
        /// </summary>
        private readonly string folder = Path.Combine(Path.GetTempPath(), "ShippingPaperTests" + Guid.NewGuid().ToString("N"));

        public ShippingPaperTests()
        {
            Start.CoreData();
            ClientDataContext.PersistantData = false;
            Directory.CreateDirectory(folder);
        }

        public void Dispose()
        {
            // The recursive delete also removes the PDF and annual report files written during the
            // test.
            Directory.Delete(folder, true);
        }

        /// <summary>
        /// A single packing of Count boxes holding NetVolume litres each, as frmDGItems and
        /// FormSinglePacking make it.
        /// </summary>
        private static ArticleItem GetSinglePacking(TransportMode TransportMode, string UnNumber, int Count, decimal NetVolume)
        {
            ArticleItem articleItem = ArticleItem.GetNew();
            // Sets the packaging type name from package code 4G and uses the same code as UN code.
            articleItem.Packaging.Type.Set(PackageCode.Get("4G").PackageType.NameSingular);
            articleItem.Packaging.UnCode = "4G";
            // Takes the first entry for the UN number in that mode. A test that needs another
            // entry replaces it, as the paint test does.
            articleItem.SetDangerousGood(DangerousGoods.GetList(UnNumber, TransportMode).First());
            articleItem.CountOfArticles = Count;
            // The volume is per box, so Count 2 with NetVolume 20 appears as 40 L on the paper.
            articleItem.HazardSubstance.Quantities.NetVolume.Number = NetVolume;
            return articleItem;
        }

        /// <summary>
        /// Saves the paper with the demo licence's watermark and returns the text of each page,
        /// words joined by single spaces (the watermark's rotated letters are left out).
        /// </summary>
        private string[] SaveAsPdf(IShippingPaper ShippingPaper)
        {
            ShippingPaper.ShipperText = "Test AG\r\n8000 Zürich";
            ShippingPaper.ConsigneeText = "Empfänger GmbH\r\n1010 Wien";
            // The watermark is switched on so every page can be checked for it below.
            ShippingPaper.HasWatermark = true;
            string file = ShippingPaper.SaveAsPdf(Path.Combine(folder, "ShippingPaper.pdf"));
            using (PdfDocument pdf = PdfDocument.Open(file))
            {
                // Letters larger than 50 points are taken as the watermark, and on every page they
                // must spell exactly INVALID.
                Assert.All(pdf.GetPages(), page => Assert.Equal("INVALID", string.Concat(page.Letters.Where(letter => letter.PointSize > 50).Select(letter => letter.Value))));
                // The remaining words are joined for each page and runs of whitespace are
                // collapsed to one space, so assertions can match text across the PDF's line
                // breaks.
                return pdf.GetPages().Select(page => Regex.Replace(string.Join(" ", page.GetWords().Where(word => word.Letters[0].PointSize <= 50).Select(word => word.Text)), "\\s+", " ")).ToArray();
            }
        }

        [Fact]
        public void RoadPaperHoldsTheGoodsWithTheirPointsAndTheTotals()
        {
            ShippingPaperRoad paper = (ShippingPaperRoad)ShippingPapers.GetNew(TransportMode.Road);
            paper.UseExemptionQuantityRule = true;
            ArticleItem acetone = GetSinglePacking(TransportMode.Road, "1090", 2, 20);
            paper.AddArticleItem(acetone);
            paper.AddArticleItem(GetSinglePacking(TransportMode.Road, "1203", 3, 10));
            paper.Reference = "Auftrag 4711";

            string text = Assert.Single(SaveAsPdf(paper));

            // The two address blocks stand side by side, so their lines are read alternately.
            Assert.Contains("Test AG Empfänger GmbH 8000 Zürich 1010 Wien", text);
            // Each item line ends with its transport category and points: 40 L × 3 = 120 for
            // acetone and 30 L × 3 = 90 for gasoline.
            Assert.Contains("40 L UN 1090 ACETON, 3, II, (D/E) 2 120", text);
            Assert.Contains("30 L UN 1203 BENZIN oder OTTOKRAFTSTOFF, 3, II, (D/E) 2 90", text);
            // The totals per transport category and the points after ADR 1.1.3.6
            Assert.Contains("2 0 kg 70 L 210", text);
            // Category 2 sums 40 + 30 = 70 L at 3 points per litre, 210 in all, against the 1000
            // shown in brackets.
            Assert.Contains("Summe der Punkte / Total of points (1000) 210", text);
            Assert.Contains("Tunnelbeschränkungscode: (D/E)", text);
            // The without-exemption sentence is absent because 210 does not exceed 1000.
            Assert.DoesNotContain("Beförderung ohne Freistellung nach ADR 1.1.3.6", text);
            Assert.Contains("Referenz / Reference: Auftrag 4711", text);

            // frmDGItems deletes goods: the code is that of the goods left, hypochlorite solution's (E).
            paper.AddArticleItem(GetSinglePacking(TransportMode.Road, "1791", 2, 20));
            paper.RemoveArticleItem(acetone);
            paper.RemoveArticleItem(paper.ArticleItems.First(item => item.TransportationProperty.DangerousGoodRoad.UnNumber == "1203"));
            Assert.Contains("Tunnelbeschränkungscode: (E)", Assert.Single(SaveAsPdf(paper)));
        }

        [Fact]
        public void RoadPaperIsFullAdrOnlyAboveTheLimitOnceTheRuleIsSwitchedOn()
        {
            // frmDGItems: the goods are packed while the rule is off, then its box is ticked.
            ShippingPaperRoad paper = (ShippingPaperRoad)ShippingPapers.GetNew(TransportMode.Road);
            // 30 boxes × 10 L = 300 L of gasoline, which is 900 points.
            paper.UseExemptionQuantityRule = false;
            ShippingPaperViewModel viewModel = new ShippingPaperViewModel(paper);
            viewModel.AddArticleItem(GetSinglePacking(TransportMode.Road, "1203", 30, 10));
            // With the rule off, the paper is full ADR even at 900 points.
            Assert.True(paper.IsFullAdr);

            // Setting the rule through the view model updates the paper, which is now under the
            // limit.
            viewModel.UseExemptionQuantityRule = true;
            Assert.False(paper.IsFullAdr);
            Assert.Contains("Summe der Punkte / Total of points (1000) 900", Assert.Single(SaveAsPdf(paper)));

            // 40 L of acetone adds 120 points. 900 + 120 = 1020 exceeds 1000, so the paper prints
            // the without-exemption sentence.
            viewModel.AddArticleItem(GetSinglePacking(TransportMode.Road, "1090", 1, 40));
            string text = Assert.Single(SaveAsPdf(paper));
            Assert.Contains("Summe der Punkte / Total of points (1000) 1020", text);
            Assert.Contains("Beförderung ohne Freistellung nach ADR 1.1.3.6", text);
        }

        /// <summary>
        /// A paper of the German edition, which frmMain prints under CultureInfo.CreateSpecificCulture("de"):
        /// the 1.1.3.6 rows of categories 2 and 3 stand above the total of points.
        /// </summary>
        [Fact]
        public void GermanEditionDrawsEveryCategoryRowAboveTheTotalOfPoints()
        {
            ShippingPaperRoad paper = (ShippingPaperRoad)ShippingPapers.GetNew(TransportMode.Road);
            paper.AddArticleItem(GetSinglePacking(TransportMode.Road, "1090", 2, 20));
            ArticleItem paint = GetSinglePacking(TransportMode.Road, "1263", 1, 10);
            // The last entry for 1263 replaces the first. Its row shows category 3, where 10 L
            // counts as 10 points.
            paint.SetDangerousGood(DangerousGoods.GetList("1263", TransportMode.Road).Last());
            paper.AddArticleItem(paint);
            // The culture is restored in finally, so later tests print under the old culture even
            // if saving fails.
            CultureInfo culture = Thread.CurrentThread.CurrentCulture;
            Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("de");
            try
            {
                // The returned texts are not used; the file is reopened below to read the word
                // positions.
                SaveAsPdf(paper);
            }
            finally
            {
                Thread.CurrentThread.CurrentCulture = culture;
            }

            using (PdfDocument pdf = PdfDocument.Open(Path.Combine(folder, "ShippingPaper.pdf")))
            {
                // The words from top to bottom, each line from left to right
                var words = pdf.GetPage(1).GetWords().Where(word => word.Letters[0].PointSize <= 50).OrderBy(word => -Math.Round(word.BoundingBox.Bottom)).ThenBy(word => word.BoundingBox.Left);
                // Category 2 has 40 L and 120 points, category 3 has 10 L and 10 points, and the
                // total is 130.
                Assert.Contains("2 0 kg 40 L 120 3 0 kg 10 L 10 Summe der Punkte / Total of points (1000) 130", string.Join(" ", words.Select(word => word.Text)));
            }
        }

        /// <summary>
        /// frmLayout › Kopieren › Ja: the copy of a road paper prints the original's totals;
        /// › Nein: the flat copy prints the totals of the goods added to it alone.
        /// </summary>
        [Fact]
        public void CopiedRoadPaperHasTheTotalsOfItsOwnItems()
        {
            ShippingPaperRoad paper = (ShippingPaperRoad)ShippingPapers.GetNew(TransportMode.Road);
            paper.AddArticleItem(GetSinglePacking(TransportMode.Road, "1090", 2, 20));
            paper.AddArticleItem(GetSinglePacking(TransportMode.Road, "1203", 3, 10));

            // The copy carries the items, so its totals match the original's 210.
            string text = Assert.Single(SaveAsPdf(paper.Copy()));

            Assert.Contains("2 0 kg 70 L 210", text);
            Assert.Contains("Summe der Punkte / Total of points (1000) 210", text);

            // The flat copy's totals count only the goods added to it: 5 L of acetone × 3 = 15.
            IShippingPaper flatCopy = paper.FlatCopy();
            flatCopy.AddArticleItem(GetSinglePacking(TransportMode.Road, "1090", 1, 5));

            text = Assert.Single(SaveAsPdf(flatCopy));
            Assert.Contains("2 0 kg 5 L 15", text);
            // The \b keeps 15 from matching the start of a longer number.
            Assert.Matches(@"Summe der Punkte / Total of points \(1000\) 15\b", text);
        }

        /// <summary>
        /// Each row gives the expected text of the first entry on the first page and of the second
        /// entry on the last page. For air with road shipment only acetone is added, and its road
        /// description is expected on the second page.
        /// </summary>
        [Theory]
        [InlineData(TransportMode.Rail, false, "UN 1090 ACETON, 3, II 3 10 L", "UN 1791 HYPOCHLORITLÖSUNG, 8, II 8 1 L")]
        [InlineData(TransportMode.Sea, false, "2 Boxes (4G) x 5 L UN 1090, ACETONE, 3, II Total net volume: 10 L EmS-Code: F-E, S-D", "UN 1791, HYPOCHLORITE SOLUTION, 8, II")]
        [InlineData(TransportMode.Air, false, "UN 1090 Acetone 3 II 2 Fibreboard boxes x 5 L 353", "UN 1791 Hypochlorite solution 8 II 1 Fibreboard box x 1 L 851")]
        [InlineData(TransportMode.Air, true, "UN 1090 Acetone 3 II 2 Fibreboard boxes x 5 L 353", "UN 1090 ACETON, 3, II, (D/E)")]
        public void PaperOfEachModeHoldsTheGoods(TransportMode TransportMode, bool IncludeRoadShipment, string FirstEntry, string SecondEntry)
        {
            IShippingPaper paper = ShippingPapers.GetNew(TransportMode);
            // Only the air paper has IncludeRoadShipment. For the other modes the flag only
            // decides whether 1791 is added.
            if (paper is ShippingPaperAir)
                ((ShippingPaperAir)paper).IncludeRoadShipment = IncludeRoadShipment;
            paper.AddArticleItem(GetSinglePacking(TransportMode, "1090", 2, 5));
            if (!IncludeRoadShipment)
                paper.AddArticleItem(GetSinglePacking(TransportMode, "1791", 1, 1));

            string[] pages = SaveAsPdf(paper);

            // A road and air paper gets the road paper as its second page.
            Assert.Equal(IncludeRoadShipment ? 2 : 1, pages.Length);
            Assert.Contains(FirstEntry, pages[0]);
            Assert.Contains(SecondEntry, pages.Last());
            Assert.Contains("Test AG", pages[0]);
            Assert.Contains("Empfänger GmbH", pages[0]);
        }

        [Fact]
        public void RoadPaperAppendsTheInstructionsInWritingOfItsLanguage()
        {
            ShippingPaperRoad paper = (ShippingPaperRoad)ShippingPapers.GetNew(TransportMode.Road);
            paper.AddArticleItem(GetSinglePacking(TransportMode.Road, "1203", 30, 10));
            // The appended instructions are expected as a second page naming ADR 5.4.3 and the
            // language code in brackets.
            paper.AppendInstructionInWriting = true;
            paper.InstructionInWritingTwoLetterLanguageCode = "fr";

            // Saved directly rather than through the helper, so no shipper texts or watermark are
            // set.
            string file = paper.SaveAsPdf(Path.Combine(folder, "ShippingPaper.pdf"));

            using (PdfDocument pdf = PdfDocument.Open(file))
            {
                Assert.Equal(2, pdf.NumberOfPages);
                Assert.Contains("ADR 5.4.3", pdf.GetPage(2).Text);
                Assert.Contains("(fr)", pdf.GetPage(2).Text);
            }
        }

        [Fact]
        public void PrintedPaperIsBookedIntoTheAnnualReport()
        {
            ShippingPaperRoad paper = (ShippingPaperRoad)ShippingPapers.GetNew(TransportMode.Road);
            paper.AddArticleItem(GetSinglePacking(TransportMode.Road, "1090", 2, 20));
            paper.AddArticleItem(GetSinglePacking(TransportMode.Road, "1203", 3, 10));
            // Points the annual report at the temp folder, so Dispose removes it.
            AnnualReport.FilePath = folder;

            // Booking the same paper twice gives four rows with IDs 1 to 4. Each item is booked at
            // its total quantity: 2 × 20 = 40 L and 3 × 10 = 30 L.
            AnnualReport.AddShipment(paper);
            AnnualReport.AddShipment(paper);

            var rows = AnnualReport.LoadFromFile().Rows.Cast<System.Data.DataRow>()
                .Select(row => string.Join(";", row["REPORT_ID"], row["REPORT_DGLST_DGLIST_UN_NUMBER"], row["REPORT_QUANTITY_NUMBER"], row["REPORT_QUANTITY_UNIT_SYMBOL"], row["REPORT_PACKAGECODE"]));
            Assert.Equal(new[] { "1;1090;40;L;4G", "2;1203;30;L;4G", "3;1090;40;L;4G", "4;1203;30;L;4G" }, rows);
        }

        /// <summary>
        /// A composite packing of 2 boxes of 6 × 1 L paint is booked as the paper shows it: 12 L.
        /// </summary>
        [Fact]
        public void CompositePackingIsBookedWithAllItsInnerPackings()
        {
            // An outer packing of two boxes, each holding a single packing of 6 × 1 L of 1263.
            ArticleItem boxes = ArticleItem.GetNew();
            boxes.Packaging.UnCode = "4G";
            boxes.CountOfArticles = 2;
            boxes.AddArticleItem(GetSinglePacking(TransportMode.Road, "1263", 6, 1));
            ShippingPaperRoad paper = (ShippingPaperRoad)ShippingPapers.GetNew(TransportMode.Road);
            paper.AddArticleItem(boxes);
            AnnualReport.FilePath = folder;

            // Booked before the paper is saved. The paper line and the report row both show 2 × 6
            // × 1 = 12 L, the row under the outer code 4G, and the paper marks the goods as
            // limited quantity.
            AnnualReport.AddShipment(paper);

            Assert.Contains("2 12 L Begrenzte Menge (LQ)", Assert.Single(SaveAsPdf(paper)));
            System.Data.DataRow row = Assert.Single(AnnualReport.LoadFromFile().Rows.Cast<System.Data.DataRow>());
            Assert.Equal("1263;12;L;4G", string.Join(";", row["REPORT_DGLST_DGLIST_UN_NUMBER"], row["REPORT_QUANTITY_NUMBER"], row["REPORT_QUANTITY_UNIT_SYMBOL"], row["REPORT_PACKAGECODE"]));
        }
    }
}
