/*
 * Builds sample dangerous-goods consignments as ArticleItem trees for demonstration use. Every
 * method starts from ArticleItem.GetNew(), attaches a dangerous-good entry, fills net, volume or
 * gross quantities on HazardSubstance, sets the packaging by UN packaging code or by plain names,
 * and sets CountOfArticles. Composite, all-packed-in-one and overpack shapes are built by creating
 * child items first and attaching them to a parent with AddArticleItem. The class has no fields,
 * so the methods share no state. Only two methods call others: GetCompositePackingIsopropanol uses
 * GetInnerPackingIsopropanol, and GetOverpackWithAllPackedInOne wraps the result of
 * GetAllPackedInOne.
 */
using System;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;


namespace TELTATRA.PELSALIA.Base
{
	/// <summary>
	/// Static factory holder with no fields, so nothing has to be created or called in any order
	/// before the methods are used.
	/// </summary>
	public class Demo
	{
		/// <summary>
		/// Builds one single-packaging liquid item repeated CountOfPackages times, with every
		/// quantity derived from NetVolume: NetVolume 20 gives net weight 20, net explosive mass 20
		/// and gross weight 25.
		/// </summary>
		public static ArticleItem GetSinglePackagingLiquid(int CountOfPackages, IDangerousGood DangerousGood, decimal NetVolume)
		{
			var v = ArticleItem.GetNew();
			// The second argument is passed empty here, as in most single packagings in this file;
			// callers that need a named substance pass it in this string instead.
			v.SetDangerousGoodAllTransportModes(DangerousGood, "");
			// Transport index is set explicitly to zero rather than left at whatever GetNew
			// supplies.
			v.TransportationProperty.TransportIndex = 0.0m;
			// The NetVolume argument is written into the weight fields and no NetVolume quantity
			// is set, so only weight-based quantities carry a value.
			v.HazardSubstance.Quantities.NetWeight.Number = NetVolume;
			v.HazardSubstance.Quantities.NetExplosiveMass.Number = NetVolume;
			// Gross weight is a fixed 5 above the net value per item, whatever CountOfPackages is.
			v.HazardSubstance.Quantities.GrossWeight.Number = NetVolume + 5;

			// SeTypeByUnCode derives the packaging type from the UN packaging code instead of
			// setting a name by hand.
			v.Packaging.SeTypeByUnCode("1H1");

			v.CountOfArticles = CountOfPackages;
			return v;
		}

		/// <summary>
		/// Builds an empty packaging item: it gets a dangerous-good entry and a packaging code but
		/// no quantities at all.
		/// </summary>
		public static ArticleItem GetSingleEmptyPackagingClass3(int CountOfPackages)
		{
			var v = ArticleItem.GetNew();
			v.ArticleNumber = "PELSALIA-RM001020";
			v.Description1.CurrentCulture = "Fettentferner";
			v.Description2.CurrentCulture = "Inhalt: Acetongemisch";

			// Lookup by a field name and a value string, unlike the integer overloads used
			// elsewhere in this file.
			v.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "1090"), "");
			v.Packaging.SeTypeByUnCode("1A1");
			// IsEmpty is the only thing that marks this item as an empty packaging; the rest
			// matches GetSinglePackingAceton minus quantities.
			v.Packaging.IsEmpty = true;
			v.CountOfArticles = CountOfPackages;
			return v;
		}

		/// <summary>
		/// Same pattern as GetSinglePackagingLiquid, but the entry comes from the road table by an
		/// integer key and the parameter order is weight first, count second.
		/// </summary>
		public static ArticleItem GetClass1PackagingUN0160(decimal NetWeight, int CountOfPackages)
		{
			var v = ArticleItem.GetNew();
			v.SetDangerousGoodAllTransportModes(DangerousGoodRoad.Get(93), "");
			v.HazardSubstance.Quantities.NetWeight.Number = NetWeight;
			v.HazardSubstance.Quantities.NetExplosiveMass.Number = NetWeight;
			// NetWeight 10 gives net explosive mass 10 and gross weight 15.
			v.HazardSubstance.Quantities.GrossWeight.Number = NetWeight + 5;

			v.Packaging.SeTypeByUnCode("1H2");
			v.CountOfArticles = CountOfPackages;
			return v;
		}

		/// <summary>
		/// Builds a gas item whose packaging is given only by a German type name, with no UN
		/// packaging code.
		/// </summary>
		public static ArticleItem GetSinglePackingChlorineGas(decimal NetWeight, int CountOfPackages)
		{
			var v = ArticleItem.GetNew();
			v.SetDangerousGoodAllTransportModes(DangerousGoodRoad.Get(405), "");
			v.HazardSubstance.Quantities.NetWeight.Number = NetWeight;
			// Gross weight grows by 10 per package on top of the net weight: NetWeight 50 with 3
			// packages gives 50 + 30 = 80.
			v.HazardSubstance.Quantities.GrossWeight.Number = NetWeight + (CountOfPackages * 10);

			v.Packaging.Type.German = "Flasche";
			v.CountOfArticles = CountOfPackages;
			return v;
		}

		/// <summary>
		/// Builds a named article with description lines, where all quantities are derived from the
		/// net volume.
		/// </summary>
		public static ArticleItem GetSinglePackingAceton(decimal NetVolume, int CountOfPackages)
		{
			var v = ArticleItem.GetNew();
			v.ArticleNumber = "PELSALIA-RM001020";
			v.Description1.CurrentCulture = "Fettentferner";
			v.Description2.CurrentCulture = "Inhalt: Acetongemisch";

			v.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "1090"), "");
			// NetVolume 10 yields net weight 9 (×0.9) and gross weight 11 (×1.1); the volume
			// itself is stored unchanged on the next line.
			v.HazardSubstance.Quantities.NetWeight.Number = NetVolume * 0.9m;
			v.HazardSubstance.Quantities.NetVolume.Number = NetVolume;
			v.HazardSubstance.Quantities.GrossWeight.Number = NetVolume * 1.1m;
			// Lower flashpoint is a fixed value here, not derived from the arguments.
			v.HazardSubstance.LowerFlashpoint = -20;

			v.Packaging.SeTypeByUnCode("3H1");
			v.CountOfArticles = CountOfPackages;
			return v;
		}

		/// <summary>
		/// Same quantity ratios as GetSinglePackingAceton, but the entry is looked up by integer
		/// key and a long substance name is supplied as the second argument.
		/// </summary>
		public static ArticleItem GetSinglePackingDisinfectant(decimal NetVolume, int CountOfPackages)
		{
			var v = ArticleItem.GetNew();
			v.ArticleNumber = "deconex 53 PLUS";
			v.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get(1245), "N,N-DIDECYL-N-METHYL-POLY(OXYETHYL)AMMONIUMPROPIONATE,ALKYLPROPYLENEDIAMINE 1-N-GUANIDINIUM, 1,1-2,3-Tert-Butyl DI-PEROXYDIACETATE");
			v.HazardSubstance.Quantities.NetWeight.Number = NetVolume * 0.9m;
			v.HazardSubstance.Quantities.NetVolume.Number = NetVolume;
			v.HazardSubstance.Quantities.GrossWeight.Number = NetVolume * 1.1m;

			v.Packaging.SeTypeByUnCode("1H1");
			v.CountOfArticles = CountOfPackages;
			return v;
		}

		/// <summary>
		/// Takes no arguments: every quantity and the count of 10 are fixed in the body.
		/// </summary>
		public static ArticleItem GetMultipleSinglePackingHeptanes()
		{
			var v = ArticleItem.GetNew();
			v.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "1206"), "");
			v.HazardSubstance.Quantities.NetWeight.Number = 4m;
			v.HazardSubstance.Quantities.NetVolume.Number = 5m;
			v.HazardSubstance.Quantities.GrossWeight.Number = 5.5m;
			v.HazardSubstance.LowerFlashpoint = -4m;

			v.Packaging.SeTypeByUnCode("1A1");
			v.CountOfArticles = 10;
			return v;
		}

		/// <summary>
		/// Builds a composite package: two child items, one made here (5 cans) and one from
		/// GetInnerPackingIsopropanol (10 tin cans), go into one 4D parent repeated CountOfPackages
		/// times.
		/// </summary>
		public static ArticleItem GetCompositePackingIsopropanol(int CountOfPackages, bool AcceptExceptedQuantity, bool AcceptLimitedQuantity)
		{
			//'****************************************************
			//' Inner Packages
			var v = ArticleItem.GetNew();
			// The excepted and limited quantity flags are set on each child and again on the
			// parent, all from the same two arguments.
			v.SetUseQuantityRule(QuantityRule.ExceptedQuantities, AcceptExceptedQuantity);
			v.SetUseQuantityRule(QuantityRule.LimitedQuantities, AcceptLimitedQuantity);
			v.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "1219"), "");

			v.HazardSubstance.Quantities.NetWeight.Number = 0.9m;
			v.HazardSubstance.Quantities.NetVolume.Number = 1m;
			v.HazardSubstance.LowerFlashpoint = 12m;

			v.Packaging.Type.English = "Can";
			v.CountOfArticles = 5;

			//'****************************************************
			//' OuterPackages
			var vo = GetInnerPackingIsopropanol(10, AcceptExceptedQuantity, AcceptLimitedQuantity);

			// Despite its name, this variable is the outer parent that receives both children and
			// is returned.
			var inner = ArticleItem.GetNew();
			inner.SetUseQuantityRule(QuantityRule.ExceptedQuantities, AcceptExceptedQuantity);
			inner.SetUseQuantityRule(QuantityRule.LimitedQuantities, AcceptLimitedQuantity);
			inner.AddArticleItem(v);
			inner.AddArticleItem(vo);
			// The parent gross weight is given once for the whole package through TotalQuantities,
			// marked by IsTotalQuantity, instead of per child.
			inner.IsTotalQuantity = true;
			inner.TotalQuantities.GrossWeight.Number = 40m;

			inner.Packaging.SeTypeByUnCode("4D");
			inner.CountOfArticles = CountOfPackages;
			return inner;
		}

		/// <summary>
		/// Builds the second child for GetCompositePackingIsopropanol, where it is called with a
		/// count of 10; being public, it can also be used on its own.
		/// </summary>
		public static ArticleItem GetInnerPackingIsopropanol(int CountOfArticles, bool AcceptExceptedQuantity, bool AcceptLimitedQuantity)
		{
			var v = ArticleItem.GetNew();
			v.SetUseQuantityRule(QuantityRule.ExceptedQuantities, AcceptExceptedQuantity);
			v.SetUseQuantityRule(QuantityRule.LimitedQuantities, AcceptLimitedQuantity);
			v.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "1219"), "");

			v.HazardSubstance.Quantities.NetWeight.Number = 0.4m;
			v.HazardSubstance.Quantities.NetVolume.Number = 0.5m;
			v.HazardSubstance.Quantities.GrossWeight.Number = 0.6m;
			v.HazardSubstance.LowerFlashpoint = 12m;

			v.Packaging.Type.English = "Tin can";
			v.CountOfArticles = CountOfArticles;
			return v;
		}


		/// <summary>
		/// Builds a 4D package holding one child of two plastic bottles; both parameters are
		/// optional, so a call with no arguments gives one package and no additional labels.
		/// </summary>
		public static ArticleItem GetCompositePackingUn3109(int CountOfPackages = 1, string AdditionalLabels = "")
		{
			var e = ArticleItem.GetNew();
			e.SetDangerousGoodAllTransportModes(DangerousGoodRoad.Get(2476), "");
			// SetAll writes the same technical name into every language slot.
			e.TransportationProperty.TechnicalName.SetAll("PEROXYACETIC ACID, TYPE F, STABILIZED");
			e.TransportationProperty.AdditionalLabels = AdditionalLabels;
			// Marks the child as environmentally hazardous independent of the looked-up entry.
			e.TransportationProperty.IsEnvironmentallyHazardous = true;
			e.HazardSubstance.Quantities.NetWeight.Number = 0.1m;
			e.HazardSubstance.Quantities.NetVolume.Number = 0.1m;
			// Names are positional; the calls in this file pass English, French, German and
			// Italian in that order, with empty strings for languages left out.
			e.Packaging.Type.SetFromArray("Plastic bottle", "", "Kunststofflasche", "");
			e.CountOfArticles = 2;

			var v = ArticleItem.GetNew();
			// The parent has no dangerous-good entry of its own; its quantity flags are switched
			// off while the child keeps whatever GetNew supplies.
			v.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
			v.SetUseQuantityRule(QuantityRule.LimitedQuantities, false);
			v.AddArticleItem(e);

			v.Packaging.SeTypeByUnCode("4D");
			v.CountOfArticles = CountOfPackages;
			return v;
		}

		/// <summary>
		/// Builds a 4G parent with two children of 10 each, both carrying the same entry and
		/// substance name, differing in quantities and packaging name.
		/// </summary>
		public static ArticleItem GetCompositePackingUn3082(int CountOfPackages, bool AcceptExceptedQuantity, bool AcceptLimitedQuantity)
		{
			var v1 = ArticleItem.GetNew();
			v1.SetUseQuantityRule(QuantityRule.ExceptedQuantities, AcceptExceptedQuantity);
			v1.SetUseQuantityRule(QuantityRule.LimitedQuantities, AcceptLimitedQuantity);
			v1.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "3082"), "Toluol");
			v1.HazardSubstance.Quantities.NetWeight.Number = 0.05m;
			v1.HazardSubstance.Quantities.NetVolume.Number = 0.05m;
			v1.HazardSubstance.LowerFlashpoint = 12m;

			v1.Packaging.Type.English = "Bottle";
			v1.CountOfArticles = 10;

			// innerplastik
			var v2 = ArticleItem.GetNew();
			// Child flags follow the arguments, while the parent below has both flags switched
			// off.
			v2.SetUseQuantityRule(QuantityRule.ExceptedQuantities, AcceptExceptedQuantity);
			v2.SetUseQuantityRule(QuantityRule.LimitedQuantities, AcceptLimitedQuantity);
			v2.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "3082"), "Toluol");
			v2.HazardSubstance.Quantities.NetWeight.Number = 0.1m;
			v2.HazardSubstance.Quantities.NetVolume.Number = 0.1m;

			v2.Packaging.Type.English = "Tin";
			v2.CountOfArticles = 10;

			var v = ArticleItem.GetNew();
			v.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
			v.SetUseQuantityRule(QuantityRule.LimitedQuantities, false);
			v.AddArticleItem(v1);
			v.AddArticleItem(v2);

			v.Packaging.SeTypeByUnCode("4G");
			v.CountOfArticles = CountOfPackages;
			return v;
		}

		/// <summary>
		/// Assembly without outer packaging 4D
		/// </summary>
		public static ArticleItem GetAllPackedInOneUn3082(int CountOfPackages, bool AcceptExceptedQuantity, bool AcceptLimitedQuantity)
		{
			//'Inner Packages
			var v1 = ArticleItem.GetNew();
			// Same tree as GetCompositePackingUn3082, except that the second child carries a
			// different substance name.
			v1.SetUseQuantityRule(QuantityRule.ExceptedQuantities, AcceptExceptedQuantity);
			v1.SetUseQuantityRule(QuantityRule.LimitedQuantities, AcceptLimitedQuantity);
			v1.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "3082"), "Toluol");
			v1.HazardSubstance.Quantities.NetWeight.Number = 0.05m;
			v1.HazardSubstance.Quantities.NetVolume.Number = 0.05m;
			v1.HazardSubstance.LowerFlashpoint = 12m;

			v1.Packaging.Type.English = "Bottle";
			v1.CountOfArticles = 10;

			// innerplastik
			var v2 = ArticleItem.GetNew();
			v2.SetUseQuantityRule(QuantityRule.ExceptedQuantities, AcceptExceptedQuantity);
			v2.SetUseQuantityRule(QuantityRule.LimitedQuantities, AcceptLimitedQuantity);
			// A different substance name under the same entry, so the two children can be told
			// apart in output.
			v2.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "3082"), "Mercaptan");
			v2.HazardSubstance.Quantities.NetWeight.Number = 0.1m;
			v2.HazardSubstance.Quantities.NetVolume.Number = 0.1m;

			v2.Packaging.Type.English = "Tin";
			v2.CountOfArticles = 10;

			var v = ArticleItem.GetNew();
			v.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
			v.SetUseQuantityRule(QuantityRule.LimitedQuantities, false);
			v.AddArticleItem(v1);
			v.AddArticleItem(v2);

			v.Packaging.SeTypeByUnCode("4G");
			v.CountOfArticles = CountOfPackages;
			return v;
		}

		/// <summary>
		/// Builds a single radioactive-material package with fixed quantities and class-specific
		/// transport data.
		/// </summary>
		public static ArticleItem GetSinglePackingClass7()
		{
			var v = ArticleItem.GetNew();
			v.SetDangerousGoodAllTransportModes(DangerousGoodRoad.Get(2262), "");

			v.HazardSubstance.Quantities.NetWeight.Number = 0.5m;
			v.HazardSubstance.Quantities.GrossWeight.Number = 1;
			// Aggregation state is set to unknown explicitly.
			v.HazardSubstance.AggregationState = AggregationState.unknown;

			v.Packaging.SeTypeByUnCode("4G");
			v.CountOfArticles = 1;

			//'****************************************************
			//' class7 Specific information
			v.TransportationProperty.TechnicalName.SetAll("Am-241");
			// Activity is free text including its unit, while the transport index is a decimal.
			v.TransportationProperty.Activity = "1.48 GBq";
			v.TransportationProperty.PackageCategory = "II";
			v.TransportationProperty.TransportIndex = 0.1m;
			return v;
		}

		/// <summary>
		/// Builds an all-packed-in-one package: three children of 10 each with different entries go
		/// into one 4G parent repeated CountOfPackages times.
		/// </summary>
		public static ArticleItem GetAllPackedInOne(int CountOfPackages, bool AcceptExceptedQuantity, bool AcceptLimitedQuantity)
		{
			//'****************************************************
			//' first Package
			var v = ArticleItem.GetNew();
			v.SetUseQuantityRule(QuantityRule.ExceptedQuantities, AcceptExceptedQuantity);
			v.SetUseQuantityRule(QuantityRule.LimitedQuantities, AcceptLimitedQuantity);
			v.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "1219"), "");

			v.HazardSubstance.Quantities.NetWeight.Number = 0.05m;
			v.HazardSubstance.Quantities.NetVolume.Number = 0.05m;
			v.HazardSubstance.LowerFlashpoint = 12m;

			v.Packaging.Type.SetFromArray("Bottle", "Bouteille", "Flasche", "Bottiglia");
			v.CountOfArticles = 10;

			//'****************************************************
			//' second Package
			var v1 = ArticleItem.GetNew();
			v1.SetUseQuantityRule(QuantityRule.ExceptedQuantities, AcceptExceptedQuantity);
			v1.SetUseQuantityRule(QuantityRule.LimitedQuantities, AcceptLimitedQuantity);
			v1.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "3108"), "Dibenzoyl peroxide");
			// This child gets only a net weight, no volume or flashpoint.
			v1.HazardSubstance.Quantities.NetWeight.Number = 0.1m;

			v1.Packaging.Type.SetFromArray("Tin", "Boîte", "Dose", "Lattina");
			v1.CountOfArticles = 10;

			//'****************************************************
			//' third Package
			var v2 = ArticleItem.GetNew();
			v2.SetUseQuantityRule(QuantityRule.ExceptedQuantities, AcceptExceptedQuantity);
			v2.SetUseQuantityRule(QuantityRule.LimitedQuantities, AcceptLimitedQuantity);
			// This third child has net weight 0.2 with net volume 0.125.
			v2.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "1206"), "");
			v2.HazardSubstance.Quantities.NetWeight.Number = 0.2m;
			v2.HazardSubstance.Quantities.NetVolume.Number = 0.125m;
			v2.Packaging.Type.SetFromArray("Can", "Pot", "Kanne", "Brico");
			v2.CountOfArticles = 10;

			//'****************************************************
			//' OuterPackages
			var v3 = ArticleItem.GetNew();
			v3.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
			v3.SetUseQuantityRule(QuantityRule.LimitedQuantities, false);
			v3.AddArticleItem(v);
			v3.AddArticleItem(v1);
			v3.AddArticleItem(v2);
			v3.Packaging.SeTypeByUnCode("4G");
			v3.CountOfArticles = CountOfPackages;
			// Here the parent's gross weight of 15 goes on HazardSubstance.Quantities, not on
			// TotalQuantities with IsTotalQuantity as in GetCompositePackingIsopropanol.
			v3.HazardSubstance.Quantities.GrossWeight.Number = 15m;
			return v3;
		}

		/// <summary>
		/// Builds two children given only by net volume, both with quantity flags off, packed in a
		/// 4D parent counted twice.
		/// </summary>
		public static ArticleItem GetAllPackedInOneIsopropanolEthanolFullDangerousGood()
		{
			var v = ArticleItem.GetNew();
			v.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
			v.SetUseQuantityRule(QuantityRule.LimitedQuantities, false);
			v.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "1219"), "");
			v.HazardSubstance.Quantities.NetVolume.Number = 0.9m;

			v.Packaging.Type.English = "Can";
			v.CountOfArticles = 2;

			var v1 = ArticleItem.GetNew();
			v1.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
			v1.SetUseQuantityRule(QuantityRule.LimitedQuantities, false);
			v1.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "1170"), "");
			v1.HazardSubstance.Quantities.NetVolume.Number = 0.7m;

			// Assigns the packaging code property directly instead of going through
			// SeTypeByUnCode, so no type name is derived from it here.
			v1.Packaging.UnCode = "1A1";
			v1.CountOfArticles = 2;

			var v2 = ArticleItem.GetNew();
			// No quantity flags are set on this parent, unlike its children.
			v2.AddArticleItem(v);
			v2.AddArticleItem(v1);

			v2.Packaging.SeTypeByUnCode("4D");
			v2.CountOfArticles = 2;

			// Gross weight 10 is given for the whole parent through TotalQuantities.
			v2.IsTotalQuantity = true;
			v2.TotalQuantities.GrossWeight.Number = 10;
			return v2;
		}

		/// <summary>
		/// Builds three children, each given for air transport only through SetDangerousGood with
		/// an integer key, inside one 4G parent.
		/// </summary>
		public static ArticleItem GetAllPackedInOneCargoAircraftOnly()
		{
			var v = ArticleItem.GetNew();
			v.SetDangerousGood(TransportMode.Air, 1396, "");
			v.HazardSubstance.Quantities.NetVolume.Number = 0.262m;
			v.CountOfArticles = 1;

			var v1 = ArticleItem.GetNew();
			v1.SetDangerousGood(TransportMode.Air, 2538, "Tantalum(V) chloride");
			v1.HazardSubstance.Quantities.NetWeight.Number = 0.025m;
			v1.CountOfArticles = 1;

			var v2 = ArticleItem.GetNew();
			v2.SetDangerousGood(TransportMode.Air, 1161, "");
			v2.HazardSubstance.Quantities.NetVolume.Number = 0.006m;
			v2.CountOfArticles = 1;

			var v3 = ArticleItem.GetNew();
			v3.AddArticleItem(v);
			v3.AddArticleItem(v1);
			v3.AddArticleItem(v2);

			// Flags are set on the parent only, after its children are attached; the children get
			// none.
			v3.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
			v3.SetUseQuantityRule(QuantityRule.LimitedQuantities, false);

			v3.Packaging.SeTypeByUnCode("4G");
			v3.CountOfArticles = 1;
			return v3;
		}

		/// <summary>
		/// Builds one 4G package holding a small sample child and a 25 kg second child, with a
		/// fixed gross weight of 27.5 on the parent.
		/// </summary>
		public static ArticleItem GetDryIcePackage(int CountOfPackages)
		{
			var v = ArticleItem.GetNew();
			// The second argument supplies the technical name for the sample child.
			v.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "2814"), "HIV-Virus");
			v.HazardSubstance.Quantities.NetWeight.Number = 0.0001m;
			v.HazardSubstance.Quantities.NetVolume.Number = 0.0001m;
			v.Packaging.Type.English = "Plastic bottle";
			v.CountOfArticles = 1;

			var v1 = ArticleItem.GetNew();
			v1.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "1845"), "");
			v1.HazardSubstance.Quantities.NetWeight.Number = 25m;
			v1.CountOfArticles = 1;

			var v2 = ArticleItem.GetNew();
			v2.SetUseQuantityRule(QuantityRule.ExceptedQuantities, false);
			v2.SetUseQuantityRule(QuantityRule.LimitedQuantities, false);
			v2.AddArticleItem(v);
			v2.AddArticleItem(v1);

			// The type name is first taken from the PackageCode lookup in the current culture,
			// then SeTypeByUnCode is called with the same code.
			v2.Packaging.Type.SetAll(PackageCode.Get("4G").PackageType.NameSingular.CurrentCulture);
			v2.Packaging.SeTypeByUnCode("4G");
			v2.CountOfArticles = CountOfPackages;

			v2.HazardSubstance.Quantities.GrossWeight.Number = 27.5m;
			return v2;
		}

		/// <summary>
		/// Creates an overpack (4D) containing all-packed-in-one packagings (4G)
		/// </summary>
		/// <param name="CountOfOverpacks">m 4D Count</param>
		/// <param name="CountOfAllPackedInOne">n 4G Count</param>
		/// <param name="AcceptExceptedQuantity"></param>
		/// <param name="AcceptLimitedQuantity"></param>
		/// <returns></returns>
		public static ArticleItem GetOverpackWithAllPackedInOne(int CountOfOverpacks, int CountOfAllPackedInOne, bool AcceptExceptedQuantity, bool AcceptLimitedQuantity)
		{
			//'Create overpack 4D
			var v = ArticleItem.GetNew();

			// The parent is repeated CountOfOverpacks times and is flagged as an overpack below.
			v.Packaging.SeTypeByUnCode("4D");
			v.CountOfArticles = CountOfOverpacks;

			v.Packaging.IsOverpack = true;

			//Create overpacking marks like '#1, #2' according to the amount of 4D
			for (int i = 0; i < CountOfOverpacks; i++)
			{
				// Adds the separator only once text exists: with an initially empty mark and 3
				// overpacks the loop yields "#1, #2, #3"; with zero overpacks the loop does not
				// run and the mark is untouched.
				v.Packaging.MarkedIdentification += string.Format("{0}#{1}", v.Packaging.MarkedIdentification.Length > 0 ? ", " : string.Empty, i + 1);
			}

			// The single child is the whole all-packed-in-one tree, its 4G count taken from
			// CountOfAllPackedInOne while the flags pass straight through.
			v.AddArticleItem(GetAllPackedInOne(CountOfAllPackedInOne, AcceptExceptedQuantity, AcceptLimitedQuantity));

			return v;
		}

		/// <summary>
		/// Builds one overpack holding a child of two packages whose quantities all come from
		/// NetVolumePerPackage.
		/// </summary>
		public static ArticleItem GetSingleOverpackEthanol(decimal NetVolumePerPackage)
		{
			//'****************************************************
			//' Inner Packages
			var v = ArticleItem.GetNew();
			v.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "1170"), "");
			// NetVolumePerPackage 2 gives net weight 1.6 (×0.8) and gross weight 2.2 (×1.1).
			v.HazardSubstance.Quantities.NetWeight.Number = NetVolumePerPackage * 0.8m;
			v.HazardSubstance.Quantities.NetVolume.Number = NetVolumePerPackage;
			v.HazardSubstance.Quantities.GrossWeight.Number = NetVolumePerPackage * 1.1m;

			v.Packaging.SeTypeByUnCode("3A1");
			v.CountOfArticles = 2;
			//'****************************************************
			//' OuterPackages
			var inner = ArticleItem.GetNew();
			// The overpack is identified only by four language names, with no UN packaging code.
			inner.Packaging.Type.SetFromArray("Wooden case", "Caisse", "Kiste", "Cassa");
			inner.CountOfArticles = 1;

			// Flagging IsOverpack while the parent has one child is what makes this a single
			// overpack; no marking is set.
			inner.Packaging.IsOverpack = true;
			inner.AddArticleItem(v);
			return inner;
		}

		/// <summary>
		/// Builds one 4D overpack holding four packages of a single entry with a long technical
		/// name.
		/// </summary>
		public static ArticleItem GetSingleOverpackEnvironmentallyHazardousSubstance()
		{
			//'****************************************************
			//' Inner Packages
			var v = ArticleItem.GetNew();
			v.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "3082"), "Hydrotreated Middle Distillate (Petroleum)");
			v.HazardSubstance.Quantities.NetWeight.Number = 22m;
			v.HazardSubstance.Quantities.NetVolume.Number = 25m;
			v.HazardSubstance.Quantities.GrossWeight.Number = 23m;

			v.Packaging.SeTypeByUnCode("1A1");
			v.CountOfArticles = 4;

			//'****************************************************
			//' OuterPackages

			var inner = ArticleItem.GetNew();
			inner.Packaging.SeTypeByUnCode("4D");
			inner.CountOfArticles = 1;

			inner.Packaging.IsOverpack = true;
			// A fixed identification string is assigned rather than built by the numbering loop in
			// GetOverpackWithAllPackedInOne.
			inner.Packaging.MarkedIdentification = "#1000402235";
			inner.AddArticleItem(v);
			return inner;
		}

		/// <summary>
		/// Builds one 4G overpack counted four times, holding a child of 10 packages.
		/// </summary>
		public static ArticleItem GetMultipleOverpackHydrochloricAcid()
		{
			//'****************************************************
			//' Inner Packages
			var v = ArticleItem.GetNew();
			// Entry looked up in the air table by integer key.
			v.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get(1144), "");
			v.HazardSubstance.Quantities.NetWeight.Number = 2m;
			v.HazardSubstance.Quantities.NetVolume.Number = 2m;
			v.HazardSubstance.Quantities.GrossWeight.Number = 2.5m;

			v.Packaging.SeTypeByUnCode("3H1");
			v.CountOfArticles = 10;

			//'****************************************************
			//' OuterPackages
			var inner = ArticleItem.GetNew();
			inner.Packaging.SeTypeByUnCode("4G");
			inner.CountOfArticles = 4;

			inner.Packaging.IsOverpack = true;
			// The marks are written out by hand and match what the numbering loop in
			// GetOverpackWithAllPackedInOne would produce for a count of 4.
			inner.Packaging.MarkedIdentification = "#1, #2, #3, #4";
			inner.AddArticleItem(v);
			return inner;
		}

		/// <summary>
		/// Builds a single 4G packaging flagged as environmentally hazardous, with gross weight at
		/// 1.1 times the net weight: NetWeight 20 gives 22.
		/// </summary>
		public static ArticleItem GetSinglePackingMagnesiumPhosphideMarinePollutant(decimal NetWeight, int CountOfPackages)
		{
			var v = ArticleItem.GetNew();
			v.SetDangerousGoodAllTransportModes(DangerousGoodAir.Get("UnNumber", "2011"), "");
			v.TransportationProperty.IsEnvironmentallyHazardous = true;
			v.HazardSubstance.Quantities.NetWeight.Number = NetWeight;
			v.HazardSubstance.Quantities.GrossWeight.Number = NetWeight * 1.1m;

			v.Packaging.SeTypeByUnCode("4G");
			v.CountOfArticles = CountOfPackages;
			return v;
		}

		/// <summary>
		/// Builds a single 4H2 packaging from a road-table entry, with gross weight at 1.2 times
		/// the net weight: NetWeight 10 gives 12.
		/// </summary>
		public static ArticleItem GetSinglePackingLithiumIonBatteries(decimal NetWeight, int CountOfPackages)
		{
			var v = ArticleItem.GetNew();
			v.SetDangerousGoodAllTransportModes(DangerousGoodRoad.Get(3086), "");
			v.HazardSubstance.Quantities.NetWeight.Number = NetWeight;
			v.HazardSubstance.Quantities.GrossWeight.Number = NetWeight * 1.2m;

			v.Packaging.SeTypeByUnCode("4H2");
			v.CountOfArticles = CountOfPackages;
			return v;
		}
	}
}
