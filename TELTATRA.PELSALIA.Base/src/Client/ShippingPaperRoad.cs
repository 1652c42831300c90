using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Properties;
using TELTATRA.PELSALIA.Base.Regulations;
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Globalization;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Client
{
	/// <summary>
	/// This class implements the shipping paper for road transport.
	/// </summary>
	public class ShippingPaperRoad : ShippingPaper<ShippingPaperRoad>, IShippingPaper
	{
		#region fields
		/// <summary>
		/// The max exemption quantity value used for the standard case
		/// </summary>
		private const int STANDARD_MAX_EXEMPTION_QUANTITY_VALUE = 1000;

		/// <summary>
		/// The max exemption quantity value used for the exception for swiss bulk containers
		/// </summary>
		private const int SWISS_BULK_CONTAINER_MAX_EXEMPTION_QUANTITY_VALUE = 1210;

		/// <summary>
		/// The index of the total of the exemption quantity values
		/// </summary>
		private const int TOTAL_EXEMPTIONQUANTITY_VALUES_INDEX = 5;

		private bool deliverySale;
		private bool isFullAdr;
		private int mostRestrictiveTunnelRestrictionCodeIndex;
		private bool printTotalGrossWeight;
		private bool appendInstructionInWriting;
		private string instructionInWritingTwoLetterLanguageCode = "de";
		private bool useExemptionQuantityRule = true;
		/// <summary>
		/// Starts at the swiss bulk container limit of 1210. OnAfterArticleItemAdded lowers it to
		/// 1000.
		/// </summary>
		private int exemptionQuantitySumLimit = 1210;
		private decimal[] exemptionQuantityValues;
		private string exemptionQuantityValuesInternal = "0;0;0;0;0;0";
		private Quantity[] exemptionQuantityMasses;
		private string exemptionQuantityMassesInternal = "0 kg;0 kg;0 kg;0 kg;0 kg;0 kg";
		private Quantity[] exemptionQuantityVolumes;
		private string exemptionQuantityVolumesInternal = "0 L;0 L;0 L;0 L;0 L;0 L";
		#endregion

		#region properties

		#region persistent
		private string tempConsigneeText = "";

		public bool DeliverySale
		{
			get
			{
				return deliverySale;
			}
			set
			{
				if (value != deliverySale)
				{
					deliverySale = value;
					NotifyPropertyChanged("DeliverySale");
					if (value)
					{
						// The consignee text is kept so it can be restored when delivery sale is
						// switched off. The change guard above stops a repeated true from
						// overwriting the kept text with the delivery-sale text.
						tempConsigneeText = ConsigneeText;
						ConsigneeText = Resources.ShippingPaperText_DeliverySale;
					}
					else
						ConsigneeText = tempConsigneeText;
				}
			}
		}

		/// <summary>
		/// True, if the packages have a full ADR subjection
		/// </summary>
		public bool IsFullAdr
		{
			get
			{
				return isFullAdr;
			}
			set
			{
				if (isFullAdr == value)
					return;
				isFullAdr = value;
				NotifyPropertyChanged("IsFullAdr");
			}
		}

		/// <summary>
		/// The tunnel restriction code index of the article item with the highest restriction.
		/// </summary>
		public int MostRestrictiveTunnelRestrictionCodeIndex
		{
			get
			{
				return mostRestrictiveTunnelRestrictionCodeIndex;
			}
			set
			{
				if (mostRestrictiveTunnelRestrictionCodeIndex == value)
					return;
				mostRestrictiveTunnelRestrictionCodeIndex = value;
				NotifyPropertyChanged("MostRestrictiveTunnelRestrictionCodeIndex");
			}
		}

		/// <summary>
		/// True, if the total gross weight of the dangerous goods packages should be printed in the additional handling information.
		/// </summary>
		public bool PrintTotalGrossWeight
		{
			get
			{
				return printTotalGrossWeight;
			}
			set
			{
				if (printTotalGrossWeight == value)
					return;
				printTotalGrossWeight = value;
				NotifyPropertyChanged("PrintTotalGrossWeight");
			}
		}

		/// <summary>
		/// If this flag is set additionally written instructions will be appended to the shipping paper. In which language is shown in "InstructionInWritingTwoLetterLanguageCode"-property.
		/// </summary>
		public bool AppendInstructionInWriting
		{
			get
			{
				return appendInstructionInWriting;
			}
			set
			{
				if (appendInstructionInWriting == value)
					return;
				appendInstructionInWriting = value;
				NotifyPropertyChanged("AppendInstructionInWriting");
			}
		}

		/// <summary>
		/// Determines which language version of the written instructions should be appended if "AppendInstructionInWriting" is set.
		/// </summary>
		public string InstructionInWritingTwoLetterLanguageCode
		{
			get
			{
				return instructionInWritingTwoLetterLanguageCode;
			}
			set
			{
				if (string.Equals(instructionInWritingTwoLetterLanguageCode, value, StringComparison.Ordinal))
					return;
				instructionInWritingTwoLetterLanguageCode = value;
				NotifyPropertyChanged("InstructionInWritingTwoLetterLanguageCode");
			}
		}

		/// <summary>
		/// True, if the exemption quantity rule should be used when determine full ADR.
		/// </summary>
		public bool UseExemptionQuantityRule
		{
			get
			{
				return useExemptionQuantityRule;
			}
			set
			{
				if (useExemptionQuantityRule == value)
					return;
				useExemptionQuantityRule = value;
				NotifyPropertyChanged("UseExemptionQuantityRule");
			}
		}

		/// <summary>
		/// The calculated exemption quantity value sum of all dangerous goods packages on this shipping paper for exemption quantity rule. Don't use this property to modify this value!
		/// </summary>
		public int ExemptionQuantitySumLimit
		{
			get
			{
				return exemptionQuantitySumLimit;
			}
			set
			{
				if (exemptionQuantitySumLimit == value)
					return;
				exemptionQuantitySumLimit = value;
				NotifyPropertyChanged("ExemptionQuantitySumLimit");
			}
		}

		/// <summary>
		/// The calculated exemption quantity values of all dangerous goods packages on this shipping paper classified by the applicable exemption quantity transport category. Don't use this property to modify the exemption quantity values no longer than the internal setter (including derived types), otherwise the ADR factor might be changed. Use SetExemptionQuantities instead in that case.
		/// </summary>
		[NotMapped]
		public decimal[] ExemptionQuantityValues
		{
			get
			{
				// Parsed lazily from the persisted text into six entries: categories 0 to 4 and
				// the total at index 5. decimal.Parse here and d.ToString in the setter both use
				// the current culture, so the text reads back correctly only under a culture with
				// the same decimal separator.
				if (exemptionQuantityValues == null)
					exemptionQuantityValues = Array.ConvertAll(ExemptionQuantityValuesInternal.Split(new char[] { ';' }), new Converter<string, decimal>(decimal.Parse));
				return exemptionQuantityValues;
			}
			set
			{
				// object.Equals compares array references. Reassigning the same array after
				// editing its elements therefore returns here and leaves
				// ExemptionQuantityValuesInternal unchanged. A null value passes this check and
				// then fails in Select below.
				if (object.Equals(exemptionQuantityValues, value))
					return;
				exemptionQuantityValues = value;
				NotifyPropertyChanged("ExemptionQuantityValues");
				ExemptionQuantityValuesInternal = string.Join(";", value.Select((decimal d) => d.ToString()).ToArray());
			}
		}

		/// <summary>
		/// The calculated exemption quantity values of all dangerous goods packages on this shipping paper in a string classified by the applicable exemption quantity transport category (for internal use only).
		/// </summary>
		public string ExemptionQuantityValuesInternal
		{
			get
			{
				return exemptionQuantityValuesInternal;
			}
			private set
			{
				if (string.Equals(exemptionQuantityValuesInternal, value, StringComparison.Ordinal))
					return;
				exemptionQuantityValuesInternal = value;
				NotifyPropertyChanged("ExemptionQuantityValues");
				NotifyPropertyChanged("ExemptionQuantityValuesInternal");
			}
		}

		/// <summary>
		/// The calculated exemption quantity list of all dangerous goods packages on this shipping paper classified by the applicable exemption quantity transport category. Don't use this property to modify the exemption quantities no longer than the internal setter (including derived types), otherwise the ADR factor might be changed. Use SetExemptionQuantities instead in that case.
		/// </summary>
		[NotMapped]
		public Quantity[] ExemptionQuantityMasses
		{
			get
			{
				if (exemptionQuantityMasses == null)
					exemptionQuantityMasses = Array.ConvertAll(ExemptionQuantityMassesInternal.Split(new char[] { ';' }), new Converter<string, Quantity>(Quantity.FromString));
				return exemptionQuantityMasses;
			}
			set
			{
				// As with ExemptionQuantityValues, only a different array instance is written
				// through to the text.
				if (object.Equals(exemptionQuantityMasses, value))
					return;
				exemptionQuantityMasses = value;
				NotifyPropertyChanged("ExemptionQuantityMasses");
				ExemptionQuantityMassesInternal = string.Join(";", value.Select((Quantity q) => q.ToString()).ToArray());
			}
		}

		/// <summary>
		/// The calculated exemption quantities of all dangerous goods packages on this shipping paper in a string classified by the applicable exemption quantity transport category (for internal use only).
		/// </summary>
		public string ExemptionQuantityMassesInternal
		{
			get
			{
				return exemptionQuantityMassesInternal;
			}
			private set
			{
				if (string.Equals(exemptionQuantityMassesInternal, value, StringComparison.Ordinal))
					return;
				exemptionQuantityMassesInternal = value;
				NotifyPropertyChanged("ExemptionQuantityMasses");
				NotifyPropertyChanged("ExemptionQuantityMassesInternal");
			}
		}
		/// <summary>
		/// The exemption quantities of all dangerous goods packages on this shipping paper classified by the applicable exemption quantity transport category. Don't use this property to modify the exemption quantities no longer than the internal setter (including derived types), otherwise the ADR factor might be changed. Use SetExemptionQuantities instead in that case.
		/// </summary>
		[NotMapped]
		public Quantity[] ExemptionQuantityVolumes
		{
			get
			{
				if (exemptionQuantityVolumes == null)
					exemptionQuantityVolumes = Array.ConvertAll(ExemptionQuantityVolumesInternal.Split(new char[] { ';' }), new Converter<string, Quantity>(Quantity.FromString));
				return exemptionQuantityVolumes;
			}
			set
			{
				if (object.Equals(exemptionQuantityVolumes, value))
					return;
				exemptionQuantityVolumes = value;
				NotifyPropertyChanged("ExemptionQuantityVolumes");
				ExemptionQuantityVolumesInternal = string.Join(";", value.Select((Quantity q) => q.ToString()).ToArray());
			}
		}

		/// <summary>
		/// The exemption quantity list of all dangerous goods packages on this shipping paper in a string classified by the applicable exemption quantity transport category (for internal use only).
		/// </summary>
		public string ExemptionQuantityVolumesInternal
		{
			get
			{
				return exemptionQuantityVolumesInternal;
			}
			private set
			{
				if (string.Equals(exemptionQuantityVolumesInternal, value, StringComparison.Ordinal))
					return;
				exemptionQuantityVolumesInternal = value;
				NotifyPropertyChanged("ExemptionQuantityVolumes");
				NotifyPropertyChanged("ExemptionQuantityVolumesInternal");
			}
		}
		#endregion persistent
		#endregion properties
		#region methods
		public static ShippingPaperRoad GetNew()
		{
			return new ShippingPaperRoad()
			{
				Name = ShippingPaperString.GetNew(),
				Description = ShippingPaperString.GetNew(),
				Title = ShippingPaperString.GetNew(),
				Layout = ShippingPaperLayout.GetDefault(TransportMode.Road)
			};
		}

		/// <summary>
		/// Only road dangerous goods change the totals.
		/// </summary>
		public override void OnAfterArticleItemAdded(ArticleItem NewArticleItem)
		{
			if (!NewArticleItem.IsSubjectOfDangerousGood(TransportMode.Road))
				return;
			// Any dangerous-goods item whose package type ID is not 14 lowers the limit from 1210
			// to 1000. This runs before AddExemptionQuantity so that the SetIsFullAdr call inside
			// it already compares against the lowered limit. The >= 1000 test makes the write
			// happen only once, and neither SetQuantities nor ResetSpecificRoadQuantities restores
			// 1210.
			if ((ExemptionQuantitySumLimit >= 1000) && (PackageType.Get(NewArticleItem.Packaging.Type.CurrentCulture ?? "").ID != 14))
				ExemptionQuantitySumLimit = 1000;
			AddExemptionQuantity(NewArticleItem, 1);
			TotalNetExplosiveMass += NewArticleItem.GetTotalQuantity(QuantityType.NetExplosiveMass, TransportMode.Road);
			SetMostRestrictiveTunnelRestrictionCode(NewArticleItem);
		}

		/// <summary>
		/// Subtracts the item's share while it is still on the paper. The tunnel code is left to
		/// OnAfterArticleItemRemoved.
		/// </summary>
		public override void OnBeforeArticleItemRemoved(ArticleItem ArticleItemToRemove)
		{
			if (!ArticleItemToRemove.IsSubjectOfDangerousGood(TransportMode.Road))
				return;
			RemoveExemptionQuantity(ArticleItemToRemove, 1);
			TotalNetExplosiveMass -= ArticleItemToRemove.GetTotalQuantity(QuantityType.NetExplosiveMass, TransportMode.Road);
		}

		/// <summary>
		/// SetMostRestrictiveTunnelRestrictionCode only raises the index, so it is reset before
		/// the remaining items are rescanned.
		/// </summary>
		public override void OnAfterArticleItemRemoved()
		{
			MostRestrictiveTunnelRestrictionCodeIndex = 0;
			foreach (ArticleItem articleItem in ArticleItems)
				SetMostRestrictiveTunnelRestrictionCode(articleItem);
		}

		public override void OnAfterArticleItemsChanged()
		{
			base.OnAfterArticleItemsChanged();
			// The base handling runs first, and then every road total is rebuilt from scratch.
			SetQuantities();
		}

		/// <summary>
		/// Set the quantities which have to be calculated on a shipping paper road.
		/// </summary>
		public void SetQuantities()
		{
			// The reset must come first, because the loop adds every item again; without it all
			// totals would be counted twice.
			ResetSpecificRoadQuantities();
			foreach (ArticleItem articleItem in ArticleItems)
			{
				AddExemptionQuantity(articleItem, 1);
				TotalNetExplosiveMass += articleItem.GetTotalQuantity(QuantityType.NetExplosiveMass, TransportMode.Road);
				SetMostRestrictiveTunnelRestrictionCode(articleItem);
			}
		}

		/// <summary>
		/// Resets specific road quantities
		/// </summary>
		private void ResetSpecificRoadQuantities()
		{
			// The cached arrays are cleared before the strings are reset so that the getters
			// reparse the new zero strings. Resetting only the strings would leave the old arrays
			// in use.
			exemptionQuantityValues = null;
			ExemptionQuantityValuesInternal = "0;0;0;0;0;0";
			exemptionQuantityMasses = null;
			ExemptionQuantityMassesInternal = "0 kg;0 kg;0 kg;0 kg;0 kg;0 kg";
			exemptionQuantityVolumes = null;
			ExemptionQuantityVolumesInternal = "0 L;0 L;0 L;0 L;0 L;0 L";
			TotalNetExplosiveMassText = "0 kg";
			// This is the only place in this class where IsFullAdr returns to false, which is
			// needed because SetIsFullAdr only ever sets it.
			IsFullAdr = false;
			// Starts from the lowest index, because SetMostRestrictiveTunnelRestrictionCode only
			// moves it upward.
			MostRestrictiveTunnelRestrictionCodeIndex = 0;
		}

		/// <summary>
		/// Adds the specified article item to the values of the shipping paper which have to calculated due to the exemption quantity rule and sets the IsFullAdr flag accordingly.
		/// </summary>
		/// <param name="ArticleItem">
		/// The article item to add
		/// </param>
		/// <param name="Multiplicator">
		/// The multiplicator for the specified article item quantity
		/// </param>
		private void AddExemptionQuantity(ArticleItem ArticleItem, int Multiplicator = 1)
		{
			// A transport container contributes only through its children, each weighted by the
			// container's CountOfArticles rather than by Multiplicator. Example: 3 containers
			// holding an item with value 50 add 150 to that item's category and 150 to the total.
			if (ArticleItem.PackageStates[0] >= PackageState.CompositePacking)
				foreach (ArticleItem childArticleItem in ArticleItem.ChildArticleItems)
					AddExemptionQuantity(childArticleItem, ArticleItem.CountOfArticles);
			else if (ArticleItem.GetQuantityState(TransportMode.Road) >= QuantityState.FullDangerousGood)
			{
				var num = ArticleItem.TransportationProperty.DangerousGoodRoad.GetApplicableExemptionQuantityTransportCategory();
				var exemptionQuantityItem = ArticleItem.GetExemptionQuantityItem(false);
				// A category outside the array range is still counted in the total at index 5, but
				// in no single category.
				if (num >= 0 && num < ExemptionQuantityValues.Length)
				{
					ExemptionQuantityValues[num] = ExemptionQuantityValues[num] + (Multiplicator * exemptionQuantityItem.Value);
					ExemptionQuantityMasses[num] += Multiplicator * exemptionQuantityItem.Mass;
					ExemptionQuantityVolumes[num] += Multiplicator * exemptionQuantityItem.Volume;
				}
				// Index 5 is the running total over all categories. It is the value SetIsFullAdr
				// compares against the limit.
				ExemptionQuantityValues[5] = ExemptionQuantityValues[5] + (Multiplicator * exemptionQuantityItem.Value);
				ExemptionQuantityMasses[5] += Multiplicator * exemptionQuantityItem.Mass;
				ExemptionQuantityVolumes[5] += Multiplicator * exemptionQuantityItem.Volume;
				SetIsFullAdr();
			}
		}

		/// <summary>
		/// Removes the specified article item from the values of the shipping paper which have to calculated due to the exemption quantity rule and sets the IsFullAdr flag accordingly.
		/// </summary>
		/// <param name="ArticleItem">
		/// The article item to remove
		/// </param>
		/// <param name="Multiplicator">
		/// The multiplicator for the specified article item quantity
		/// </param>
		private void RemoveExemptionQuantity(ArticleItem ArticleItem, int Multiplicator = 1)
		{
			// This must follow the same recursion and multiplicators as AddExemptionQuantity so
			// that a removal cancels the earlier addition exactly. A removal can keep or set
			// IsFullAdr but never clear it.
			if (ArticleItem.PackageStates[0] >= PackageState.CompositePacking)
				foreach (ArticleItem childArticleItem in ArticleItem.ChildArticleItems)
					RemoveExemptionQuantity(childArticleItem, ArticleItem.CountOfArticles);
			else if (ArticleItem.GetQuantityState(TransportMode.Road) >= QuantityState.FullDangerousGood)
			{
				var num = ArticleItem.TransportationProperty.DangerousGoodRoad.GetApplicableExemptionQuantityTransportCategory();
				var exemptionQuantityItem = ArticleItem.GetExemptionQuantityItem(false);
				if (num >= 0 && num < ExemptionQuantityValues.Length)
				{
					ExemptionQuantityValues[num] = ExemptionQuantityValues[num] - (Multiplicator * exemptionQuantityItem.Value);
					ExemptionQuantityMasses[num] -= Multiplicator * exemptionQuantityItem.Mass;
					ExemptionQuantityVolumes[num] -= Multiplicator * exemptionQuantityItem.Volume;
				}
				ExemptionQuantityValues[5] = ExemptionQuantityValues[5] - (Multiplicator * exemptionQuantityItem.Value);
				ExemptionQuantityMasses[5] -= Multiplicator * exemptionQuantityItem.Mass;
				ExemptionQuantityVolumes[5] -= Multiplicator * exemptionQuantityItem.Volume;
				SetIsFullAdr();
			}
		}

		/// <summary>
		/// Sets the IsFullAdr flag based in the exemption quantity rule.
		/// </summary>
		private void SetIsFullAdr()
		{
			// The flag is only ever OR-ed here, so once true it stays true through later removals
			// until ResetSpecificRoadQuantities clears it. It turns true when the rule is switched
			// off, when category 0 holds any mass or volume, or when the total at index 5 is
			// strictly above the limit. With a limit of 1000, a total of 1000 keeps the flag false
			// and 1000.5 sets it.
			IsFullAdr = IsFullAdr | (UseExemptionQuantityRule == false ||
				ExemptionQuantityMasses[0].Number > decimal.Zero ||
				ExemptionQuantityVolumes[0].Number > decimal.Zero ||
				ExemptionQuantityValues[5] > ExemptionQuantitySumLimit * Convert.ToInt16(UseExemptionQuantityRule));
		}

		/// <summary>
		/// Compares the current MostRestrictiveTunnelRestrictionCodeIndex to the specified article item and sets it accordingly.
		/// </summary>
		/// <param name="ArticleItem">
		/// The article item to add
		/// </param>
		private void SetMostRestrictiveTunnelRestrictionCode(ArticleItem ArticleItem)
		{
			if (!ArticleItem.IsSubjectOfDangerousGood(TransportMode.Road))
				return;
			if (ArticleItem.PackageStates[0] >= PackageState.CompositePacking)
			{
				foreach (ArticleItem childArticleItem in ArticleItem.ChildArticleItems)
					SetMostRestrictiveTunnelRestrictionCode(childArticleItem);
			}
			else
			{
				// Items below the exemption-quantity article rule, or without a tunnel code, leave
				// the index unchanged.
				if (ArticleItem.GetQuantityState(TransportMode.Road) < QuantityState.FullDangerousGood || string.IsNullOrEmpty(ArticleItem.TransportationProperty.DangerousGoodRoad.TunnelRestrictionCode))
					return;
				var index = Array.IndexOf(DangerousGoodRoad.TunnelRestrictionCodes, ArticleItem.TransportationProperty.DangerousGoodRoad.TunnelRestrictionCode);
				// IndexOf gives -1 for a code that is not in TunnelRestrictionCodes. Since the
				// index starts at 0 and only grows here, such codes never pass this test and are
				// ignored.
				if (index <= MostRestrictiveTunnelRestrictionCodeIndex)
					return;
				MostRestrictiveTunnelRestrictionCodeIndex = index;
			}
		}

		protected override string ReplaceDangerousGoodDataTextReferences(string Text, int ShippingPaperItemIndex, int ShippingPaperItemLineIndex = 0)
		{
			if (Text.Contains("#Position"))
			{
				// Positions count in steps of 10 with four digits: item index 0 gives "0010" and
				// index 11 gives "0120". The early return skips the remaining lookups once no
				// placeholder is left.
				Text = Text.Replace("#Position", ((ShippingPaperItemIndex + 1) * 10).ToString().PadLeft(4, '0'));
				if (!Text.Contains("#"))
					return Text;
			}
			if (Text.StartsWith(DATA_COLUMN_EXPRESSION))
			{
				var substringWithOneMoreCharacter = GetSubstringWithOneMoreCharacter(Text, DATA_COLUMN_EXPRESSION);
				var singleDigitIntFromLastChar = GetSingleDigitIntFromLastChar(substringWithOneMoreCharacter);
				int dataRowCount;
				Text = Text.Replace(substringWithOneMoreCharacter, Layout.GetShippingPaperDataRows(ArticleItems[ShippingPaperItemIndex], out dataRowCount, false, false, true)[ShippingPaperItemLineIndex][singleDigitIntFromLastChar]);
			}
			if (Text.Contains("#CountOfPackages"))
			{
				Text = Text.Replace("#CountOfPackages", ArticleItems[ShippingPaperItemIndex].CountOfArticles.ToString());
				if (!Text.Contains("#"))
					return Text;
			}
			if (Text.Contains("#PackageTypeName"))
			{
				Text = Text.Replace("#PackageTypeName", ArticleItems[ShippingPaperItemIndex].Packaging.Type.CurrentCulture);
				if (!Text.Contains("#"))
					return Text;
			}
			if (Text.Contains("#ExemptionQuantityMultiplier"))
				Text = Text.Replace("#ExemptionQuantityMultiplier", ArticleItems[ShippingPaperItemIndex]?.GetApplicableExemptionQuantityMultiplier() ?? "");
			Text = Text.Replace("#SpecificAttribute_1", GetSpecificAttribute(1));
			return Text;
		}

		protected override string ReplaceDangerousGoodFooterTextReferences(string Text)
		{
			if (Text.Contains(QUANTITY_TOTAL_WEIGHT))
			{
				var substringWithOneMoreCharacter = GetSubstringWithOneMoreCharacter(Text, QUANTITY_TOTAL_WEIGHT);
				var singleDigitIntFromLastChar = GetSingleDigitIntFromLastChar(substringWithOneMoreCharacter);
				Text = Text.Replace(substringWithOneMoreCharacter, ExemptionQuantityMasses[singleDigitIntFromLastChar].ToString());
			}
			if (Text.Contains(QUANTITY_TOTAL_VOLUME))
			{
				var substringWithOneMoreCharacter = GetSubstringWithOneMoreCharacter(Text, QUANTITY_TOTAL_VOLUME);
				var singleDigitIntFromLastChar = GetSingleDigitIntFromLastChar(substringWithOneMoreCharacter);
				Text = Text.Replace(substringWithOneMoreCharacter, ExemptionQuantityVolumes[singleDigitIntFromLastChar].ToString());
			}
			if (Text.Contains(EXEMPTION_QUANTITY_TOTAL_VALUE))
			{
				var substringWithOneMoreCharacter = GetSubstringWithOneMoreCharacter(Text, EXEMPTION_QUANTITY_TOTAL_VALUE);
				var singleDigitIntFromLastChar = GetSingleDigitIntFromLastChar(substringWithOneMoreCharacter);
				// A negative value prints the ADR text instead of a number. After that replacement
				// the marker is gone, so the later Replace calls change nothing.
				if (ExemptionQuantityValues[singleDigitIntFromLastChar] < decimal.Zero)
					Text = Text.Replace(substringWithOneMoreCharacter, Resources.ShippingPaperText_IsADR);
				if (singleDigitIntFromLastChar == 5)
				{
					if (ExemptionQuantityValues[5] < decimal.Zero)
					{
						Text = Text.Replace(substringWithOneMoreCharacter, Resources.ShippingPaperText_IsADR);
					}
					else
					{
						// The value is rounded to three places and printed with the invariant
						// culture, dropping trailing zeros: 12.34567 gives "12.346" and 5.000
						// gives "5".
						var result = Math.Round(ExemptionQuantityValues[singleDigitIntFromLastChar], 3);
						Text = Text.Replace(substringWithOneMoreCharacter, result.ToString("0.###", CultureInfo.InvariantCulture));
					}
				}
				else
				{
					var result = Math.Round(ExemptionQuantityValues[singleDigitIntFromLastChar], 3);
					Text = Text.Replace(substringWithOneMoreCharacter, result.ToString("0.###", CultureInfo.InvariantCulture));
				}
			}
			if (Text.Contains(EXEMPTION_QUANTITY_TOTAL_VALUE_RAIL))
				Text = Text.Replace(EXEMPTION_QUANTITY_TOTAL_VALUE_RAIL, ExemptionQuantityValues[5].ToString());
			return Text;
		}

		protected override string ReplaceStaticFooterTextReferences(string Text)
		{
			Text = Text.Replace("#Reference", Reference);
			var handlingInformation = AdditionalHandlingInformation;
			if (Text.Contains(ADDITIONAL_HANDLING_INFORMATION))
			{
				// Layout 10 gets none of the tunnel, explosive mass, full ADR or gross weight
				// parts.
				if (Layout.ID != 10)
				{
					// The tunnel code is printed when full ADR applies or when any exemption
					// quantity is on the paper. Each part is joined with " | " only if text
					// already precedes it.
					if (IsFullAdr || ExemptionQuantityValues[5] > decimal.Zero)
						handlingInformation = handlingInformation + (string.IsNullOrEmpty(handlingInformation) ? string.Empty : " | ") + Resources.ShippingPaperText_MostRestrictiveTunnelRestrictionCode + " " + DangerousGoodRoad.TunnelRestrictionCodes[MostRestrictiveTunnelRestrictionCodeIndex];
					var totalNetExplosiveMassExpression = GetTotalNetExplosiveMassExpression();
					if (!string.IsNullOrEmpty(totalNetExplosiveMassExpression))
						handlingInformation = handlingInformation + (string.IsNullOrEmpty(handlingInformation) ? string.Empty : " | ") + totalNetExplosiveMassExpression;
					if (IsFullAdr)
						handlingInformation = handlingInformation + (string.IsNullOrEmpty(handlingInformation) ? string.Empty : " | ") + Resources.ShippingPaperText_IsFullAdr;
					if (PrintTotalGrossWeight)
						handlingInformation = $"{handlingInformation}{(string.IsNullOrEmpty(handlingInformation) ? string.Empty : " | ")}{Resources.ShippingPaperText_TotalGrossWeight}: {GetTotalQuantity(QuantityType.GrossWeight)}";
				}
				// Specific attribute 0 is appended after a blank line on every layout except 4 and
				// 16.
				if ((SpecificAttributeList?.Length ?? 0) > 0 && Layout.ID != 4 && Layout.ID != 16 && GetSpecificAttribute(0) != "")
					handlingInformation = handlingInformation + DOUBLE_LINEFEED + GetSpecificAttribute(0);
			}
			return Text.Replace(ADDITIONAL_HANDLING_INFORMATION, handlingInformation);
		}

		private string GetTotalNetExplosiveMassExpression()
		{
			// The net explosive mass line appears only for a positive total.
			if (TotalNetExplosiveMass.Number > decimal.Zero) 
			{
				return $"{Resources.ShippingPaperText_TotalExpression} {Resources.ShippingPaperText_NemExpression}: {TotalNetExplosiveMass}";
			}
			return string.Empty;
		}

		protected override string ReplaceStaticInfoTextReferences(string Text)
		{
			Text = Text.Replace("#Reference", Reference);
			Text = Text.Replace("#EngineInformation", Resources.ShippingPaperText_EngineInformation);
			Text = Text.Replace("#Disclaimer", Resources.ShippingPaperText_Disclaimer);
			if (Text.Contains("#ShippingDate"))
			{
				// A date equal to DateTime.MinValue in short-date form counts as not set and
				// prints as empty.
				if (!string.IsNullOrEmpty(ShippingDate) && ShippingDate != DateTime.MinValue.ToShortDateString())
					Text = Text.Replace("#ShippingDate", ShippingDate);
				else
					Text = Text.Replace("#ShippingDate", string.Empty);
			}
			// Layouts 12 and 13 also carry the tunnel code and the footer quantity placeholders in
			// the info text.
			if (Layout.ID == 12 || Layout.ID == 13)
			{
				Text = Text.Replace("#MostRestrictiveTunnelRestrictionCode", DangerousGoodRoad.TunnelRestrictionCodes[MostRestrictiveTunnelRestrictionCodeIndex]);
				Text = ReplaceDangerousGoodFooterTextReferences(Text);
			}
			if (Layout.ID == 16)
			{
				Text = Text.Replace("#UszRoute", SpecificAttributeList.Length >= 1 ? SpecificAttributeList[0] : string.Empty);
				Text = Text.Replace("#UszTruck", SpecificAttributeList.Length >= 2 ? SpecificAttributeList[1] : string.Empty);
			}
			return Text;
		}

		/// <summary>
		/// Returns a list of shipping paper list entries with only the visible field values of the shipping papers. Alternatively to the returned list of the standard method this method implements an additional filter functionality.
		/// </summary>
		/// <param name="Filter">
		/// The filter to appliy to the returned shipping papers.
		/// </param>
		/// <returns>
		/// The list of shipping paper list entries.
		/// </returns>
		public static List<ShippingPaperListEntry> GetViewableEntries(string Filter = "")
		{
			// All saved road papers are loaded and filtered in memory. An empty Filter returns
			// every entry.
			return EntityObject<ShippingPaperRoad>.GetList()
				.Select((ShippingPaperRoad shippingPaper) => new ShippingPaperListEntry
				{
					ID = shippingPaper.ID,
					Filter = $"{shippingPaper.Name}{shippingPaper.Description}{shippingPaper.ShippingDate}{shippingPaper.Reference}",
					Name = shippingPaper.Name.CurrentCulture,
					Description = shippingPaper.Description.CurrentCulture,
					ShippingDate = shippingPaper.ShippingDate,
					Reference = shippingPaper.Reference
				}).ToList()
				.Where((ShippingPaperListEntry shippingPaper) => shippingPaper.Filter.ToLower().Contains(Filter.ToLower())).ToList();
		}
		#endregion methods
	}
}
