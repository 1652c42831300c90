/*
 * Checks how Base ranks a packing as excepted, limited, full, cargo aircraft only or forbidden,
 * how a transportation rule or a heavier gross weight takes those reliefs away, how a limited
 * quantity package changes loading together, and how ExemptionQuantityCalculator reports states,
 * limits, sums and high risk. Most tests build packings with Box, a box around one bottle of a
 * seeded road entry, and read them back through GetQuantityState or the label layouts that Labels
 * joins. The calculator tests drive one instance through a chain of property changes, so each
 * assertion depends on the settings left by the steps before it.
 */
using System;
using System.Drawing;
using System.Linq;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using Xunit;
using State = TELTATRA.PELSALIA.Base.Regulations.ExemptionQuantityCalculator.ExemptionQuantityState;

namespace Tests
{
    /// <summary>
    /// The regulation rules the shipping papers rest on, through Base's own classes over the seeded core
    /// database (1203 gasoline: E2, LQ 1 l, air 5 l passenger / 60 l cargo aircraft; 1791 II/III; 0012 category 4).
    /// </summary>
    [Collection("AppConfiguration")]
    public class RegulationRuleTests
    {
        public RegulationRuleTests()
        {
            // Loads the seeded core data before each test, because Box and the calculator look up
            // road entries by UN number in CoreDataContext.
            Start.CoreData();
        }

        /// <summary>
        /// A box (composite packing) holding one bottle of the road entry's UN number, the bottle's volume
        /// and the box's gross weight given.
        /// </summary>
        private static ArticleItem Box(string UnNumber, decimal Litres, decimal GrossWeight = 5)
        {
            ArticleItem bottle = ArticleItem.GetNew();
            // The road entry is set for every transport mode, so the same bottle is also judged
            // under sea and air rules. Its quantity per article is set for Road only.
            bottle.SetDangerousGoodAllTransportModes(CoreDataContext.GetInstance().DangerousGoodsRoad.First(dangerousGood => dangerousGood.UnNumber == UnNumber));
            bottle.SetApplicableDangerousGoodQuantityPerArticle(TransportMode.Road, new Quantity { Number = Litres, Unit = Unit.Get("l") });
            ArticleItem box = ArticleItem.GetNew();
            // The bottle becomes the box's only inner packing. The excepted and limited states in
            // these tests come only from such a box, as the single packing at the end of the first
            // test shows.
            box.AddArticleItem(bottle);
            box.HazardSubstance.Quantities.GrossWeight.Number = GrossWeight;
            return box;
        }

        /// <summary>
        /// Joins the layout of each quantity state label for the mode with single spaces. A packing
        /// with no labels gives an empty string.
        /// </summary>
        private static string Labels(ArticleItem ArticleItem, TransportMode TransportMode)
        {
            return string.Join(" ", ArticleItem.GetQuantityStateLabels(TransportMode).Select(label => label.Layout));
        }

        /// <summary>
        /// Traces 1203 through the listed limits. 0.02 l counts as excepted. 0.5 l stays under the
        /// 1 l LQ limit. 2 l is above it but under the 5 l passenger aircraft limit. 10 l is above
        /// that but under the 60 l cargo aircraft limit. 100 l is above both, so air transport is
        /// forbidden.
        /// </summary>
        [Fact]
        public void InnerPackingIsExceptedLimitedOrFullByItsQuantityAndOnAircraftCargoOnlyThenForbidden()
        {
            ArticleItem box = Box("1203", 0.02m);
            Assert.Equal(QuantityState.ExceptedQuantity, box.ChildArticleItems[0].GetQuantityState(TransportMode.Road));
            // The inner bottle and the box must report the same excepted state.
            Assert.Equal(QuantityState.ExceptedQuantity, box.GetQuantityState(TransportMode.Road));
            Assert.Equal("EQ", Labels(box, TransportMode.Sea));

            box = Box("1203", 0.5m);
            Assert.Equal(QuantityState.LimitedQuantity, box.GetQuantityState(TransportMode.Rail));
            Assert.Equal("LQ", Labels(box, TransportMode.Road));
            // The same limited box gets a different label on air than on road.
            Assert.Equal("LQY 3 TSU", Labels(box, TransportMode.Air));

            box = Box("1203", 2);
            Assert.Equal(QuantityState.FullDangerousGood, box.GetQuantityState(TransportMode.Air));
            Assert.Equal("3 TSU", Labels(box, TransportMode.Road));

            // On air, 10 l is above the passenger limit, so only a cargo aircraft may carry it. On
            // road there is no such limit, so the same box is full dangerous goods.
            Assert.Equal(QuantityState.CargoAircraftOnly, Box("1203", 10).GetQuantityState(TransportMode.Air));
            Assert.Equal("3 TSU CAO", Labels(Box("1203", 10), TransportMode.Air));
            Assert.Equal(QuantityState.FullDangerousGood, Box("1203", 10).GetQuantityState(TransportMode.Road));
            Assert.Equal(QuantityState.ForbiddenToTransport, Box("1203", 100).GetQuantityState(TransportMode.Air));
            // A forbidden packing carries no label at all.
            Assert.Equal("", Labels(Box("1203", 100), TransportMode.Air));

            // The same 0.02 l is full on road when it is not inside a box, so the reliefs apply
            // only to inner packings.
            ArticleItem single = ArticleItem.GetNew();
            single.SetDangerousGoodAllTransportModes(CoreDataContext.GetInstance().DangerousGoodsRoad.First(dangerousGood => dangerousGood.UnNumber == "1203"));
            single.SetApplicableDangerousGoodQuantityPerArticle(TransportMode.Road, new Quantity { Number = 0.02m, Unit = Unit.Get("l") });
            Assert.Equal(QuantityState.FullDangerousGood, single.GetQuantityState(TransportMode.Road));
        }

        [Fact]
        public void TransportationRuleAndGrossWeightWithdrawTheReliefs()
        {
            // A gross weight of 31 instead of Box's default 5 is enough to turn a 0.5 l limited
            // box into full dangerous goods.
            Assert.Equal(QuantityState.FullDangerousGood, Box("1203", 0.5m, 31).GetQuantityState(TransportMode.Road));

            TransportationRule rule = TransportationRule.GetNew();
            // Without excepted quantities, the 0.02 l box falls back to limited quantity.
            rule.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
            ArticleItem box = Box("1203", 0.02m);
            box.ApplyTransportationRule(rule);
            Assert.Equal(QuantityState.LimitedQuantity, box.GetQuantityState(TransportMode.Road));

            rule.SetUseQuantityRule(QuantityRule.LimitedQuantities, false);
            rule.SetUseQuantityRule(QuantityRule.PassengerAndCargoAircraft, false);
            // The changed rule is applied to the box again before the next check.
            box.ApplyTransportationRule(rule);
            Assert.Equal(QuantityState.FullDangerousGood, box.GetQuantityState(TransportMode.Road));
            // With limited quantities and passenger aircraft also switched off, the box is full on
            // road and cargo aircraft only on air.
            Assert.Equal(QuantityState.CargoAircraftOnly, box.GetQuantityState(TransportMode.Air));
        }

        [Fact]
        public void LimitedQuantityPackageCarriesNoClassLabelSoItLoadsWithFireworks()
        {
            ArticleItem fireworks = ArticleItem.GetNew();
            fireworks.SetDangerousGoodAllTransportModes(CoreDataContext.GetInstance().DangerousGoodsRoad.First(dangerousGood => dangerousGood.UnNumber == "0336"));

            // The 0336 fireworks may be loaded with a 0.5 l limited box, but not with the 2 l box
            // that is full dangerous goods.
            Assert.True(new LoadTogether { TransportMode = TransportMode.Road, ArticleItemsToCheck = { Box("1203", 0.5m), fireworks } }.Check());
            Assert.False(new LoadTogether { TransportMode = TransportMode.Road, ArticleItemsToCheck = { Box("1203", 2), fireworks } }.Check());
        }

        [Fact]
        public void ExemptionQuantityCalculatorStatesFollowTheRoadEntry()
        {
            // A two-digit number counts as no UN number set. 9999 has no entry in the seeded data,
            // so the state is invalid and there are no distinct values.
            ExemptionQuantityCalculator calculator = new ExemptionQuantityCalculator { UnNumber = "12" };
            Assert.Equal(State.NoUnNumberSet, calculator.State);
            calculator.UnNumber = "9999";
            Assert.Equal(State.InvalidUnNumber, calculator.State);
            Assert.Empty(calculator.DistinctValues);

            calculator.UnNumber = "1791";
            // 1791 has entries in packing groups II and III with different exemption quantities.
            // The calculator starts on II with limit 333, which is 1000 over the multiplier 3 with
            // the fraction dropped.
            Assert.Equal(new[] { "II", "III" }, calculator.DistinctValues);
            Assert.Equal(State.DifferentExemptionQuantity, calculator.State);
            Assert.Equal("333", calculator.ExemptionQuantityLimit);
            // 300 × 3 = 900 stays within 1000 points and shows green. 400 × 3 = 1200 goes over and
            // shows yellow.
            calculator.QuantityValue = 300;
            Assert.Equal("900", calculator.ExemptionQuantitySum);
            Assert.Equal(Color.PaleGreen, calculator.StateColor);
            calculator.QuantityValue = 400;
            Assert.Equal(Color.Yellow, calculator.StateColor);
            // Choosing III switches to limit 1000 and multiplier 1, so 400 counts as 400.
            calculator.SelectedItemIndex = 1;
            Assert.Equal("1000", calculator.ExemptionQuantityLimit);
            Assert.Equal("400", calculator.ExemptionQuantitySum);
            // With the rule switched off, the state is zero limitation and the sum is shown as
            // infinite.
            calculator.UseExemptionQuantityRule = false;
            Assert.Equal(State.ZeroQuantityLimitation, calculator.State);
            Assert.Equal("∞", calculator.ExemptionQuantitySum);

            calculator = new ExemptionQuantityCalculator { UnNumber = "1950" };
            // The 1950 entries differ by classification code rather than by packing group.
            Assert.Equal(ExemptionQuantityCalculator.DistinctTypes.ClassificationCode, calculator.DistinctType);
            Assert.Equal(new[] { "5A", "5F" }, calculator.DistinctValues.OrderBy(value => value));
            calculator.UnNumber = "0012";
            // 0012 is transport category 4, which has no quantity limitation, so its limit shows
            // as infinite.
            Assert.Equal(State.NoQuantityLimitation, calculator.State);
            Assert.Equal("∞", calculator.ExemptionQuantityLimit);

            DangerousGoodRoad entry = new DangerousGoodRoad();
            entry.Class = EntityObject<Class>.Get(3);
            entry.ClassID = 3;
            entry.PackingGroup = "I";
            entry.ClassificationCode = "F1";
            entry.TransportCategory = "0";
            entry.TransportStatus = TransportState.Accepted;
            entry.ExemptionQuantityUnitSymbol = "l";
            // A hand-built entry of transport category 0 gives zero limitation.
            calculator.SetDangerousGood(entry);
            Assert.Equal(State.ZeroQuantityLimitation, calculator.State);
            entry.TransportStatus = TransportState.ForbiddenToTransport;
            // The same entry object is passed again after being marked forbidden, and the limit
            // then shows as "-".
            calculator.SetDangerousGood(entry);
            Assert.Equal(State.ForbiddenToTransport, calculator.State);
            Assert.Equal("-", calculator.ExemptionQuantityLimit);
        }

        /// <summary>
        /// High-risk goods of class 3 (except code D) are high risk only above 3000 (ADR 1.10.3.1.2).
        /// </summary>
        [Fact]
        public void HighRiskOfFlammableLiquidsStartsAbove3000()
        {
            DangerousGoodRoad entry = new DangerousGoodRoad();
            entry.Class = EntityObject<Class>.Get(3);
            entry.ClassID = 3;
            entry.PackingGroup = "I";
            entry.ClassificationCode = "F1";
            entry.TransportCategory = "1";
            entry.ExemptionQuantityMultiplier = 50;
            entry.TransportStatus = TransportState.Accepted;
            entry.ExemptionQuantityUnitSymbol = "l";
            entry.IsHighRisk = true;
            // QuantityValue is set before the entry is passed. 3000 is not above the threshold and
            // 3001 is. IsHighRisk follows the later value without the entry being passed again.
            ExemptionQuantityCalculator calculator = new ExemptionQuantityCalculator { QuantityValue = 3000 };
            calculator.SetDangerousGood(entry);
            Assert.False(calculator.IsHighRisk);
            calculator.QuantityValue = 3001;
            Assert.True(calculator.IsHighRisk);

            // With code D the 3000 threshold does not apply, so even 10 counts as high risk.
            entry.ClassificationCode = "D";
            calculator.SetDangerousGood(entry);
            calculator.QuantityValue = 10;
            Assert.True(calculator.IsHighRisk);
        }
    }
}
