using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using TELTATRA.PELSALIA.OBDALIO.View.Models;
using Xunit;

namespace Tests
{
    /// <summary>
    /// The rules of View's view models and of textIO that the forms bind to, over the seeded core database.
    /// </summary>
    [Collection("AppConfiguration")]
    public class ViewModelTests
    {
        public ViewModelTests()
        {
            Start.CoreData();
        }

        private static ArticleItem Bottle(string UnNumber, decimal Litres)
        {
            ArticleItem bottle = ArticleItem.GetNew();
            bottle.ArticleNumber = "B-" + UnNumber;
            bottle.SetDangerousGoodAllTransportModes(CoreDataContext.GetInstance().DangerousGoodsRoad.First(dangerousGood => dangerousGood.UnNumber == UnNumber));
            bottle.SetApplicableDangerousGoodQuantityPerArticle(TransportMode.Road, new Quantity { Number = Litres, Unit = Unit.Get("l") });
            return bottle;
        }

        /// <summary>
        /// The article form: the quantity fields follow the dangerous good's unit and an explosive's net
        /// explosive mass, an empty closure clears them, and typed pH and flashpoint values are kept within their bounds.
        /// </summary>
        [Fact]
        public void ArticleQuantityFieldsFollowTheDangerousGood()
        {
            ArticleItem cartridges = ArticleItem.GetNew();
            DangerousGoodRoad explosive = CoreDataContext.GetInstance().DangerousGoodsRoad.First(dangerousGood => dangerousGood.UnNumber == "0012");
            cartridges.SetDangerousGoodAllTransportModes(explosive);
            cartridges.HazardSubstance.Quantities.NetExplosiveMass.Number = 2;
            ArticleItemViewModel article = new ArticleItemViewModel(cartridges);
            Assert.True(article.IsNetExplosiveMassMandatory && article.IsNetWeightMandatory);
            Assert.False(article.IsNetVolumeEnabled);
            Assert.Equal(2m, article.NetExplosiveMassValue);

            article.SetDangerousGood(CoreDataContext.GetInstance().DangerousGoodsRoad.First(dangerousGood => dangerousGood.UnNumber == "1203").ID, TransportMode.Road, true);
            Assert.True(article.IsNetVolumeMandatory);
            Assert.False(article.IsNetWeightMandatory || article.IsNetExplosiveMassEnabled);
            Assert.Equal(0m, article.NetExplosiveMassValue);
            article.NetVolumeValue = 5;
            article.SetDangerousGood(explosive.ID, TransportMode.Road, true);
            Assert.Equal(5m, article.NetWeightValue);
            Assert.Equal(0m, article.NetVolumeValue);
            // An empty closure clears the quantities, and the fields bound to them are told so.
            List<string> changed = new List<string>();
            article.PropertyChanged += (sender, e) => changed.Add(e.PropertyName);
            article.IsEmptyClosure = true;
            Assert.Equal(0m, article.NetWeightValue);
            Assert.Contains("NetWeightValue", changed);

            // A comma is read as the decimal point, and the text stays as typed.
            article.PhValue = "6,5";
            article.LowerFlashpoint = "-20,5";
            Assert.Equal(new[] { 6.5m, -20.5m }, new[] { cartridges.HazardSubstance.PhValue, cartridges.HazardSubstance.LowerFlashpoint });
            Assert.Equal("6,5", article.PhValue);
            article.PhValue = "15";
            article.LowerFlashpoint = "-300";
            Assert.Equal("15", article.PhValue);
            Assert.Equal(string.Empty, new ArticleItemViewModel(cartridges).PhValue);
            Assert.Equal(-274m, cartridges.HazardSubstance.LowerFlashpoint);
        }

        /// <summary>
        /// FormCompositePacking: a box declared for one relief may hold inner packagings only while it stays
        /// within that relief; limited quantity asks for the gross weight up to 30 kg per package.
        /// </summary>
        [Fact]
        public void CompositePackingStaysWithinTheDeclaredRelief()
        {
            ArticleItem box = ArticleItem.GetNew();
            box.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
            CompositePackingViewModel limited = new CompositePackingViewModel(box, TransportMode.Road);
            Assert.True(limited.IsGrossWeightMandatory);
            Assert.Equal(30m, limited.GrossWeightLimitValue);
            ArticleItem bottle = Bottle("1203", 0.5m);
            limited.AddChildArticleItem(bottle);
            Assert.True(limited.LimitsPerPackageNotExceeded);
            Assert.Equal(new[] { "LQ" }, limited.DangerousGoodLabelImageList.Select(label => label.Layout));
            bottle.HazardSubstance.Quantities.NetVolume.Number = 2;
            Assert.False(limited.LimitsPerPackageNotExceeded);
            Assert.False(limited.IsAddInnerPackagingEnabled);
            limited.IsTotalQuantity = true;
            limited.CountOfPackages = 4;
            Assert.Equal(120m, limited.GrossWeightLimitValue);

            ArticleItem airBox = ArticleItem.GetNew();
            airBox.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
            airBox.SetUseQuantityRule(QuantityRule.LimitedQuantities, false);
            CompositePackingViewModel passengerAircraft = new CompositePackingViewModel(airBox, TransportMode.Air);
            passengerAircraft.AddChildArticleItem(Bottle("1203", 2));
            Assert.True(passengerAircraft.LimitsPerPackageNotExceeded);
            Assert.Equal("0.40", passengerAircraft.AllPackedInOneQuantityValue);
            passengerAircraft.AddChildArticleItem(Bottle("1203", 4));
            Assert.False(passengerAircraft.LimitsPerPackageNotExceeded);
            Assert.Equal("> 1", passengerAircraft.AllPackedInOneQuantityValue);
        }

        /// <summary>
        /// FormLimitsAndLabeling: an article in a packaging of no known type is shown in a 4G box, and the
        /// limits follow the quantity state under the selected rule's transport mode.
        /// </summary>
        [Fact]
        public void LimitsAndLabelingFollowTheQuantityStateUnderTheRule()
        {
            TransportationRule road = TransportationRule.GetNew();
            road.Name = "Strasse";
            TransportationRule air = TransportationRule.GetNew();
            air.Name = "Luft";
            air.SetUseTransportMode(TransportMode.Air, true);

            LimitsAndLabelingViewModel limits = new LimitsAndLabelingViewModel(Bottle("1203", 0.4m), new List<TransportationRule> { road, air });
            Assert.Equal(new[] { "Strasse", "Luft" }, limits.TransportationRules);
            Assert.Equal("ca. 75", limits.MaxCountOfArticlesPerPackage);
            Assert.Equal("30 kg", limits.MaxGrossWeight);
            Assert.Equal("LQ", limits.Label1.Layout);
            Assert.False(limits.Label2Visible);

            limits.SetArticleItem(Bottle("1203", 0.02m));
            Assert.Equal("ca. 25", limits.MaxCountOfArticlesPerPackage);
            Assert.Equal("E2", limits.PackingInstruction);

            limits.TransportationRule = "Luft";
            limits.SetArticleItem(Bottle("1203", 2));
            Assert.Equal("5 L", limits.MaxNetAmount);
            Assert.Equal("353", limits.PackingInstruction);
            Assert.Equal("ca. 2", limits.MaxCountOfArticlesPerPackage);
            Assert.Equal(new[] { "3", "TSU" }, new[] { limits.Label1, limits.Label2 }.Select(label => label.Layout));
        }

        /// <summary>
        /// FormTransportationRule: options that only apply to one transport mode are switched off with it.
        /// </summary>
        [Fact]
        public void TransportationRuleOptionsGoWithTheirTransportMode()
        {
            TransportationRuleViewModel rule = new TransportationRuleViewModel(TransportationRule.GetNew());
            List<string> changes = new List<string>();
            rule.PropertyChanged += (sender, args) => changes.Add(args.PropertyName);

            rule.UseTransportModeAir = true;
            Assert.True(rule.UsePassengerAndCargoAircraftRuleEnabled && rule.IsLithiumBatteryShipmentModeIBEnabled);
            rule.UseTransportModeAir = false;
            Assert.False(rule.UsePassengerAndCargoAircraftRule || rule.IsLithiumBatteryShipmentModeIB);
            Assert.True(rule.UseExemptionQuantityRule);
            rule.UseTransportModeRoad = false;
            Assert.False(rule.UseExemptionQuantityRule || rule.UseExemptionQuantityRuleEnabled);
            Assert.Contains("UseExemptionQuantityRule", changes);
            Assert.Contains("UsePassengerAndCargoAircraftRule", changes);
        }

        /// <summary>
        /// The shipping paper forms: a new paper is named after its transport mode, offers the ports of its
        /// mode and the layouts of its mode, and an unknown shipping date is kept as such.
        /// </summary>
        [Fact]
        public void ShippingPaperViewModelFollowsThePapersTransportMode()
        {
            IShippingPaper airPaper = ShippingPapers.GetNew(TransportMode.Air);
            airPaper.Layout = ShippingPaperLayout.GetDefault(TransportMode.Air);
            ShippingPaperViewModel paper = new ShippingPaperViewModel(airPaper);
            Assert.Equal("Beförderungspapier Luft", paper.Name);
            Assert.Contains("Zürich [ZRH]", paper.PortsOfDeparture);
            Assert.Equal(string.Empty, paper.PortsOfDestination[0]);
            Assert.False(paper.HasExemptionQuantity || paper.HasDeliverySale);
            paper.IsMultimodalShipment = true;
            Assert.True(((ShippingPaperAir)airPaper).IncludeRoadShipment);

            paper.IsShippingDateUnknown = true;
            Assert.False(paper.HasCustomShippingDate);
            Assert.Equal(DateTime.MinValue.ToShortDateString(), airPaper.ShippingDate);

            IShippingPaper roadPaper = ShippingPapers.GetNew(TransportMode.Road);
            roadPaper.Layout = ShippingPaperLayout.GetDefault(TransportMode.Road);
            paper.SetShippingPaper(roadPaper);
            Assert.Equal(new[] { string.Empty }, paper.PortsOfDeparture);
            Assert.True(paper.HasExemptionQuantity && paper.HasDeliverySale);
            Assert.Equal(TransportMode.Road, paper.TransportMode);
        }

        /// <summary>
        /// textIO as the forms bind it: Number to a decimal of a view model, mandatory and ranged fields that
        /// fail the form's ValidateChildren.
        /// </summary>
        [Fact]
        public void TextIoKeepsItsBoundNumberAndFailsValidationOnBadInput()
        {
            using (Form form = new Form())
            {
                ArticleItemViewModel article = new ArticleItemViewModel(Bottle("1203", 0.5m));
                textIO volume = new textIO { MinValue = 0 };
                textIO name = new textIO { IsMandatoryField = true };
                form.Controls.Add(volume);
                form.Controls.Add(name);
                volume.DataBindings.Add("Number", article, nameof(ArticleItemViewModel.NetVolumeValue), true, DataSourceUpdateMode.OnPropertyChanged);
                name.DataBindings.Add("Value", article, nameof(ArticleItemViewModel.ArticleNumber), false, DataSourceUpdateMode.OnPropertyChanged);
                form.Show();

                Assert.Equal(0.5m, volume.Number);
                volume.Value = "2.5";
                Assert.Equal(2.5m, article.NetVolumeValue);
                article.NetVolumeValue = 3;
                Assert.Equal(3m, volume.Number);
                Assert.True(form.ValidateChildren());

                volume.Value = "-1";
                Assert.True(volume.InvalidInput);
                Assert.False(form.ValidateChildren());
                volume.Value = "viel";
                Assert.True(volume.InvalidInput);
                volume.Value = "1";
                name.Value = "";
                Assert.Equal("", article.ArticleNumber);
                Assert.False(form.ValidateChildren());
                name.Value = "B-1";
                Assert.True(form.ValidateChildren());
            }
        }
    }
}
