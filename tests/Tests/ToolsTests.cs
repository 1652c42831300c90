/*
 * Tests the core-data tools: the exemption quantity form and its calculator, the limits and
 * labeling view model, the dangerous goods list form and the packing instruction generator. xUnit
 * builds a new instance for each test, so the constructor points the configuration singleton at
 * the core database before every test. Sharing the "AppConfiguration" collection keeps these tests
 * from running in parallel with other tests that set the same configuration. The helpers find
 * controls by name, build single-good articles and read the label layouts a view model shows.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Models;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Common;
using TELTATRA.PELSALIA.OBDALIO.View.Models;
using TELTATRA.PELSALIA.OBDALIO.View.Tools;
using TELTATRA.PELSALIA.Services;
using TELTATRA.PELSALIA.Services.HTML;
using Xunit;
using ExemptionQuantityState = TELTATRA.PELSALIA.Base.Regulations.ExemptionQuantityCalculator.ExemptionQuantityState;

namespace Tests
{
    /// <summary>
    /// The tools on the seeded core data: ADR check, limits and labeling, the dangerous goods lists
    /// and the packing instruction of the packing inspector.
    /// </summary>
    [Collection("AppConfiguration")]
    public class ToolsTests
    {
        public ToolsTests()
        {
            // Every test reads the core database, so the connection string is set again before
            // each one.
            Start.CoreData();
        }

        private static T Find<T>(Form Form, string Name) where T : Control
        {
            // The search reaches nested controls. Single throws if the name is missing or appears
            // twice, so a renamed control fails the test here instead of through a null.
            return (T)Form.Controls.Find(Name, true).Single();
        }

        /// <summary>
        /// One article per piece with the first entry of the UN number in every regulation.
        /// </summary>
        private static ArticleItem Article(string UnNumber, string QuantityPerArticle)
        {
            ArticleItem articleItem = ArticleItem.GetNew();
            articleItem.ArticleNumber = UnNumber;
            // Every TransportMode value gets the same good and quantity, so whichever transport
            // mode the selected rule uses, the view model finds data for it.
            foreach (TransportMode transportMode in Enum.GetValues(typeof(TransportMode)))
            {
                articleItem.SetDangerousGood(transportMode, UnNumber, 0);
                // Quantity.FromString takes a number and a unit, such as "1 l" or "0.5 kg".
                articleItem.SetApplicableDangerousGoodQuantityPerArticle(transportMode, Quantity.FromString(QuantityPerArticle));
            }
            return articleItem;
        }

        private static string[] Layouts(LimitsAndLabelingViewModel Model)
        {
            // Unset labels are dropped and the order runs Label1 to Label6. For petrol by air this
            // gives LQY, 3, TSU.
            return new[] { Model.Label1, Model.Label2, Model.Label3, Model.Label4, Model.Label5, Model.Label6 }.Where(label => label != null).Select(label => label.Layout).ToArray();
        }

        [Fact]
        public void AdrCheckShowsThePointsOfTheEnteredQuantityAgainstTheLimitOf1000()
        {
            using (FormExemptionQuantityCalculator form = new FormExemptionQuantityCalculator())
            {
                // The labels are read after each text change, so the form is shown first and its
                // controls react to the typed values.
                form.Show();
                TextBox quantity = Find<TextBox>(form, "textBoxAmountValue");
                Label points = Find<Label>(form, "labelExemptionQuantitySum");

                // Petrol: transport category 2, three points per litre.
                Find<TextBox>(form, "textBoxUnNumber").Text = "1203";
                // At 200 l and 3 points per litre, the points are 200 × 3 = 600, and the shown
                // limit is 1000 / 3 = 333 l.
                quantity.Text = "200";
                Assert.Equal("600", points.Text);
                Assert.Equal("333", Find<Label>(form, "labelAmountLimitValue").Text);
                Assert.Equal("(D/E)", Find<Label>(form, "labelTunnelRestrictionCode").Text);
                Assert.Equal(Color.PaleGreen, points.BackColor);

                // At 400 × 3 = 1200 points the total passes 1000 and the colour changes from
                // PaleGreen to Yellow.
                quantity.Text = "400";
                Assert.Equal("1200", points.Text);
                Assert.Equal(Color.Yellow, points.BackColor);

                // An emptied quantity is no number and leaves the points as they were.
                quantity.Text = string.Empty;
                Assert.Equal("1200", points.Text);
            }
        }

        [Fact]
        public void ExemptionLimitFollowsThePackingGroupAndIncludes1000Points()
        {
            ExemptionQuantityCalculator calculator = new ExemptionQuantityCalculator { UnNumber = "1263" };
            // UN 1263 has two packing groups, so DistinctValues offers both and index 1 below
            // selects III.
            Assert.Equal(new[] { "II", "III" }, calculator.DistinctValues);

            // Packing group III: transport category 3, one point per litre.
            calculator.SelectedItemIndex = 1;
            Assert.Equal("1000", calculator.ExemptionQuantityLimit);
            // Exactly 1000 points still counts as within the limit. Only 1000.5 turns the state
            // Yellow.
            calculator.QuantityValue = 1000m;
            Assert.Equal("1000", calculator.ExemptionQuantitySum);
            Assert.Equal(Color.PaleGreen, calculator.StateColor);
            calculator.QuantityValue = 1000.5m;
            Assert.Equal(Color.Yellow, calculator.StateColor);
        }

        [Fact]
        public void ExemptionHasNoLimitForCategory4AndNoneForAnUnknownNumber()
        {
            ExemptionQuantityCalculator calculator = new ExemptionQuantityCalculator { UnNumber = "0012" };
            Assert.Equal(ExemptionQuantityState.NoQuantityLimitation, calculator.State);
            Assert.Equal("∞", calculator.ExemptionQuantityLimit);

            // Changing the UN number to one missing from the core data recomputes the state,
            // empties the packing groups and shows "?" as the sum.
            calculator.UnNumber = "9999";
            Assert.Equal(ExemptionQuantityState.InvalidUnNumber, calculator.State);
            Assert.Empty(calculator.DistinctValues);
            Assert.Equal("?", calculator.ExemptionQuantitySum);
        }

        [Fact]
        public void LimitsAndLabelingOfAFlammableLiquidAndOfLithiumBatteriesByRoadAndByAir()
        {
            TransportationRule road = new TransportationRule { Name = "Strasse" };
            TransportationRule air = new TransportationRule { Name = "Luft" };
            // Without these calls the rule keeps its default modes. The air rule drops road and
            // adds air, and the view model selects a rule by its Name.
            air.SetUseTransportMode(TransportMode.Road, false);
            air.SetUseTransportMode(TransportMode.Air, true);
            List<TransportationRule> rules = new List<TransportationRule> { road, air };

            // 1 l of petrol is a limited quantity: at most 30 kg gross per package.
            LimitsAndLabelingViewModel petrol = new LimitsAndLabelingViewModel(Article("1203", "1 l"), rules);
            Assert.Equal(new[] { "LQ" }, Layouts(petrol));
            // 30 kg per package at 1 l per article gives about 30 articles.
            Assert.Equal("ca. 30", petrol.MaxCountOfArticlesPerPackage);
            Assert.Equal("30 kg", petrol.MaxGrossWeight);
            petrol.TransportationRule = "Luft";
            Assert.Equal(new[] { "LQY", "3", "TSU" }, Layouts(petrol));
            Assert.Equal("UN 1203, Gasoline\r\n", petrol.AdditionalMarking);

            // Batteries in equipment fly under packing instruction 967, 5 kg per package.
            LimitsAndLabelingViewModel batteries = new LimitsAndLabelingViewModel(Article("3481", "0.5 kg"), rules);
            Assert.Equal(new[] { "9A" }, Layouts(batteries));
            Assert.Equal("-", batteries.PackingInstruction);
            batteries.TransportationRule = "Luft";
            Assert.Equal("967", batteries.PackingInstruction);
            Assert.Equal("5 kg", batteries.MaxNetAmount);
            // 5 kg per package at 0.5 kg per article gives about 10.
            Assert.Equal("ca. 10", batteries.MaxCountOfArticlesPerPackage);

            // Loose lithium ion batteries are forbidden on passenger aircraft.
            batteries.SetArticleItem(Article("3480", "0.5 kg"));
            Assert.Equal(new[] { "9A", "CAO" }, Layouts(batteries));
            Assert.Equal("forbidden", batteries.MaxNetAmount);
        }

        [Fact]
        public void DangerousGoodsListShowsTheEntriesThatContainTheSearchText()
        {
            using (FormObjectList form = new FormObjectList(typeof(DangerousGoodRoad), 0, "1203", ""))
            {
                form.Show();
                DataGridView grid = Find<DataGridView>(form, "dataGridViewObjectList");
                // The rows are read on each call, so every call reflects the filter that is
                // current at that moment.
                Func<string[]> shown = () => grid.Rows.Cast<DataGridViewRow>().Select(row => (string)row.Cells["Gefahrgut"].Value).ToArray();

                Assert.Equal(new[] { "UN 1203 BENZIN oder OTTOKRAFTSTOFF, 3, II, (D/E)" }, shown());

                Find<TextBox>(form, "textBoxFilter").Text = "Lithium";
                // Only the first 7 characters, such as "UN 3480", are compared, in the order the
                // grid shows them.
                Assert.Equal(new[] { "UN 3480", "UN 3481", "UN 3090", "UN 3091" }, shown().Select(entry => entry.Substring(0, 7)));

                Find<TextBox>(form, "textBoxFilter").Text = string.Empty;
                // An empty filter shows every road entry, checked against the count in the core
                // data.
                Assert.Equal(TELTATRA.PELSALIA.Base.CoreDataContext.GetInstance().DangerousGoodsRoad.Count(), shown().Length);
            }
        }

        [Fact]
        public void PackingInstructionOfAnAirEntryIsWrittenAsHtmlAndPdf()
        {
            PackingInstructionGenerator generator = new PackingInstructionGenerator
            {
                PackingInspectorItem = new PackingInspectorItem { ArticleItem = Article("1203", "5 l"), TransportMode = TransportMode.Air }
            };
            // The finally block removes the generated files even when an assertion fails. A
            // leftover index.html would break the Single lookup in a later run.
            try
            {
                try
                {
                    // The test expects the HTML and the PDF to exist afterwards even when opening
                    // the PDF throws Win32Exception.
                    generator.CreateAndShow();
                }
                catch (Win32Exception)
                {
                    // No program is registered here to show the PDF with.
                }

                // Exactly one index.html may exist anywhere under PackingInstructions.
                string html = Directory.GetFiles(InstallationInfo.GetApplicationDataDirectoryWithEndingBackslash() + "PackingInstructions", "index.html", SearchOption.AllDirectories).Single();
                HtmlAgilityPack.HtmlDocument document = HtmlConverter.LoadHtmlDocumentFromFile(html);
                // Reads the src of the img inside the element with that id. A missing attribute
                // yields an empty string.
                Func<string, string> icon = id => document.GetElementbyId(id).SelectSingleNode("img").GetAttributeValue("src", string.Empty);

                Assert.Equal("UN 1203 Gasoline, 3, II", document.GetElementbyId("DangerousGoodIdentificationExpression").InnerText);
                // 5 l is within the 5 l per package of packing instruction 353 for passenger aircraft.
                Assert.EndsWith("IconTick.png", icon("PassengerAircraftIsApplicable"));
                Assert.EndsWith("IconCross.png", icon("CargoAircraftOnlyIsApplicable"));
                // The src is a local file path, so the icon can be checked on disk.
                Assert.True(File.Exists(icon("PassengerAircraftIsApplicable")));
                // Every PDF file begins with the header "%PDF".
                Assert.StartsWith("%PDF", File.ReadAllText(Path.Combine(Path.GetDirectoryName(html), "PackingInstruction.pdf")));
            }
            finally
            {
                generator.RemoveTemporaryFiles();
            }
        }
    }
}
