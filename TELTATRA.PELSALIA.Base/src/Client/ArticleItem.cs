/*
 * Models one packed article on a dangerous-goods shipping paper and turns it into shipping-paper
 * rows for road, rail, sea and air. Articles nest through ParentArticleItem and ChildArticleItems.
 * AddArticleItem, RemoveArticleItem and the SetDangerousGood methods recompute a per-mode
 * PackageState, and most calculations branch on that state: containers recurse into their
 * children, while leaves read TransportationProperty and HazardSubstance. GetQuantityState
 * combines the mode's dangerous good, the quantities and three quantity-rule switches into a
 * QuantityState. That state drives labels, road exemption values and the air all-packed-in-one Q
 * value. GetShipmentInfoRows is the main output path and needs package states to be current,
 * because it indexes packageStates directly.
 */
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Properties;
using TELTATRA.PELSALIA.Base.Regulations;
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;
using System.Text;
using ResourcesBase = TELTATRA.PELSALIA.Base.Properties.Resources;

namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// Every property setter returns early when the value is unchanged and otherwise raises
    /// NotifyPropertyChanged with the property name, so bound views refresh only on real changes.
    /// IComparable supplies the ordering described at CompareTo.
    /// </summary>
    public class ArticleItem : EntityObject<ArticleItem>, IComparable<ArticleItem>
    {
        /// <summary>
        /// Carriage return plus line feed splits lines inside one shipping-paper cell, for example
        /// an exemption text placed above the UN number.
        /// </summary>
        private const string LINEFEED = "\r\n";

        /// <summary>
        /// GetViewableEntries lists only articles whose ClientId has a value.
        /// </summary>
        [DoNotCopy]
        public int? ClientId
        {
            get { return clientId; }
            set
            {
                if (clientId == value) return;
                clientId = value;
                NotifyPropertyChanged("ClientId");
            }
        }

        [DoNotCopy]
        public int? ShippingPaperRoadId
        {
            get { return shippingPaperRoadId; }
            set
            {
                if (shippingPaperRoadId == value) return;
                shippingPaperRoadId = value;
                NotifyPropertyChanged("ShippingPaperRoadId");
            }
        }

        /// <summary>
        /// One of four per-mode parent links. GetParentShippingPaper checks them in the order road,
        /// rail, sea, air and returns the first one set. SetParentShippingPaper fills only the link
        /// that matches the paper's runtime type.
        /// </summary>
        [DoNotCopy]
        public virtual ShippingPaperRoad ShippingPaperRoad
        {
            get { return shippingPaperRoad; }
            set
            {
                if (Equals(shippingPaperRoad, value)) return;
                shippingPaperRoad = value;
                NotifyPropertyChanged("ShippingPaperRoad");
            }
        }

        [DoNotCopy]
        public int? ShippingPaperRailId
        {
            get { return shippingPaperRailId; }
            set
            {
                if (shippingPaperRailId == value) return;
                shippingPaperRailId = value;
                NotifyPropertyChanged("ShippingPaperRailId");
            }
        }

        [DoNotCopy]
        public virtual ShippingPaperRail ShippingPaperRail
        {
            get { return shippingPaperRail; }
            set
            {
                if (Equals(shippingPaperRail, value)) return;
                shippingPaperRail = value;
                NotifyPropertyChanged("ShippingPaperRail");
            }
        }

        [DoNotCopy]
        public int? ShippingPaperSeaId
        {
            get { return shippingPaperSeaId; }
            set
            {
                if (shippingPaperSeaId == value) return;
                shippingPaperSeaId = value;
                NotifyPropertyChanged("ShippingPaperSeaId");
            }
        }

        [DoNotCopy]
        public virtual ShippingPaperSea ShippingPaperSea
        {
            get { return shippingPaperSea; }
            set
            {
                if (Equals(shippingPaperSea, value)) return;
                shippingPaperSea = value;
                NotifyPropertyChanged("ShippingPaperSea");
            }
        }

        [DoNotCopy]
        public int? ShippingPaperAirId
        {
            get { return shippingPaperAirId; }
            set
            {
                if (shippingPaperAirId == value) return;
                shippingPaperAirId = value;
                NotifyPropertyChanged("ShippingPaperAirId");
            }
        }

        [DoNotCopy]
        public virtual ShippingPaperAir ShippingPaperAir
        {
            get { return shippingPaperAir; }
            set
            {
                if (Equals(shippingPaperAir, value)) return;
                shippingPaperAir = value;
                NotifyPropertyChanged("ShippingPaperAir");
            }
        }

        [DoNotCopy]
        public int? ParentArticleItemId
        {
            get { return parentArticleItemId; }
            set
            {
                if (parentArticleItemId == value) return;
                parentArticleItemId = value;
                NotifyPropertyChanged("ParentArticleItemId");
            }
        }

        /// <summary>
        /// Set by AddArticleItem and cleared by RemoveArticleItem. SetPackageState reads it: a
        /// childless article under a non-overpack parent becomes InnerPacking, while one with no
        /// parent or an overpack parent becomes SinglePacking.
        /// </summary>
        [DoNotCopy]
        public virtual ArticleItem ParentArticleItem
        {
            get { return parentArticleItem; }
            set
            {
                if (Equals(parentArticleItem, value)) return;
                parentArticleItem = value;
                NotifyPropertyChanged("ParentArticleItem");
            }
        }

        /// <summary>
        /// Assigning a new list also raises HasChildArticles and IsLithiumBatteryShipmentModeIB,
        /// because both are computed from the children. The test is by reference, so the freshly
        /// sorted list from AddArticleItem always counts as a change. Add or Remove on the existing
        /// list raises nothing by itself.
        /// </summary>
        [DoNotCopy]
        public virtual List<ArticleItem> ChildArticleItems
        {
            get { return childArticleItems; }
            set
            {
                if (Equals(childArticleItems, value)) return;
                childArticleItems = value;
                NotifyPropertyChanged("HasChildArticles");
                NotifyPropertyChanged("IsLithiumBatteryShipmentModeIB");
                NotifyPropertyChanged("ChildArticleItems");
            }
        }

        /// <summary>
        /// Relies on the list not being null; the backing field starts as an empty list.
        /// </summary>
        [NotMapped]
        public bool HasChildArticles
        {
            get { return ChildArticleItems.Count > 0; }
        }

        /// <summary>
        /// Compared ordinally, so a change of letter case alone counts as a change and is notified.
        /// </summary>
        public string ArticleNumber
        {
            get { return articleNumber; }
            set
            {
                if (string.Equals(articleNumber, value, StringComparison.Ordinal)) return;
                articleNumber = value;
                NotifyPropertyChanged("ArticleNumber");
            }
        }

        public int NameId
        {
            get { return nameId; }
            set
            {
                if (nameId == value) return;
                nameId = value;
                NotifyPropertyChanged("NameId");
            }
        }

        /// <summary>
        /// GetArticleReferenceExpression and the GetViewableEntries filter read its CurrentCulture
        /// text. GetNew supplies a fresh instance, so those reads have an object to work on.
        /// </summary>
        public virtual LanguageStringClient4 Name
        {
            get { return name; }
            set
            {
                if (Equals(name, value)) return;
                name = value;
                NotifyPropertyChanged("Name");
            }
        }

        public int Description1Id
        {
            get { return description1Id; }
            set
            {
                if (description1Id == value) return;
                description1Id = value;
                NotifyPropertyChanged("Description1Id");
            }
        }

        public virtual LanguageStringClient4 Description1
        {
            get { return description1; }
            set
            {
                if (Equals(description1, value)) return;
                description1 = value;
                NotifyPropertyChanged("Description1");
            }
        }

        public int Description2Id
        {
            get { return description2Id; }
            set
            {
                if (description2Id == value) return;
                description2Id = value;
                NotifyPropertyChanged("Description2Id");
            }
        }

        public virtual LanguageStringClient4 Description2
        {
            get { return description2; }
            set
            {
                if (Equals(description2, value)) return;
                description2 = value;
                NotifyPropertyChanged("Description2");
            }
        }

        public int? MsdsSupplierId
        {
            get { return msdsSupplierId; }
            set
            {
                if (msdsSupplierId == value) return;
                msdsSupplierId = value;
                NotifyPropertyChanged("MsdsSupplierId");
            }
        }

        public virtual Address MsdsSupplier
        {
            get { return msdsSupplier; }
            set
            {
                if (Equals(msdsSupplier, value)) return;
                msdsSupplier = value;
                NotifyPropertyChanged("MsdsSupplier");
            }
        }

        public string MsdsFilePath
        {
            get { return msdsFilePath; }
            set
            {
                if (string.Equals(msdsFilePath, value, StringComparison.Ordinal)) return;
                msdsFilePath = value;
                NotifyPropertyChanged("MsdsFilePath");
            }
        }

        public string EmergencyPhoneNumber
        {
            get { return emergencyPhoneNumber; }
            set
            {
                if (string.Equals(emergencyPhoneNumber, value, StringComparison.Ordinal)) return;
                emergencyPhoneNumber = value;
                NotifyPropertyChanged("EmergencyPhoneNumber");
            }
        }

        /// <summary>
        /// Compared with exact double equality, so any numeric difference, however small, raises a
        /// notification.
        /// </summary>
        public double ExpiringPeriod
        {
            get { return expiringPeriod; }
            set
            {
                if (expiringPeriod == value) return;
                expiringPeriod = value;
                NotifyPropertyChanged("ExpiringPeriod");
            }
        }

        public int ExpiringTimePeriodStringId
        {
            get { return expiringTimePeriodStringId; }
            set
            {
                if (expiringTimePeriodStringId == value) return;
                expiringTimePeriodStringId = value;
                NotifyPropertyChanged("ExpiringTimePeriodStringId");
            }
        }

        public virtual LanguageStringClient4 ExpiringTimePeriodString
        {
            get { return expiringTimePeriodString; }
            set
            {
                if (Equals(expiringTimePeriodString, value)) return;
                expiringTimePeriodString = value;
                NotifyPropertyChanged("ExpiringTimePeriodString");
            }
        }

        public string CountryOfOriginEnglishName
        {
            get { return countryOfOriginEnglishName; }
            set
            {
                if (string.Equals(countryOfOriginEnglishName, value, StringComparison.Ordinal)) return;
                countryOfOriginEnglishName = value;
                NotifyPropertyChanged("CountryOfOriginEnglishName");
            }
        }

        public int HazardSubstanceId
        {
            get { return hazardSubstanceId; }
            set
            {
                if (hazardSubstanceId == value) return;
                hazardSubstanceId = value;
                NotifyPropertyChanged("HazardSubstanceId");
            }
        }

        /// <summary>
        /// Supplies the per-article quantities of leaves, indexed by QuantityType, and the gross
        /// weight used in the limited-quantity checks. It also supplies the flashpoints,
        /// aggregation state and stabilization temperatures written into shipping rows.
        /// </summary>
        public virtual HazardSubstanceItem HazardSubstance
        {
            get { return hazardSubstance; }
            set
            {
                if (Equals(hazardSubstance, value)) return;
                hazardSubstance = value;
                NotifyPropertyChanged("HazardSubstance");
            }
        }

        public int TransportationPropertyId
        {
            get { return transportationPropertyId; }
            set
            {
                if (transportationPropertyId == value) return;
                transportationPropertyId = value;
                NotifyPropertyChanged("TransportationPropertyId");
            }
        }

        /// <summary>
        /// Replacing it also raises IsLithiumBatteryShipmentModeIB, since a leaf reads that flag
        /// from here. Per-mode logic reads DangerousGoods indexed by (int)TransportMode, and an
        /// entry can be null for a mode that has no dangerous good.
        /// </summary>
        public virtual TransportationProperty TransportationProperty
        {
            get { return transportationProperty; }
            set
            {
                if (Equals(transportationProperty, value)) return;
                transportationProperty = value;
                NotifyPropertyChanged("IsLithiumBatteryShipmentModeIB");
                NotifyPropertyChanged("TransportationProperty");
            }
        }

        /// <summary>
        /// Not stored. It is derived by SetIsRadioactive, the only caller of the private setter,
        /// and in shipping rows it suppresses the ShippingPaperText_WaistExpression prefix.
        /// </summary>
        [NotMapped]
        public bool IsRadioactive
        {
            get { return isRadioactive; }
            private set
            {
                if (isRadioactive == value) return;
                isRadioactive = value;
                NotifyPropertyChanged("IsRadioactive");
            }
        }

        public int TotalQuantitiesId
        {
            get { return totalQuantitiesId; }
            set
            {
                if (totalQuantitiesId == value) return;
                totalQuantitiesId = value;
                NotifyPropertyChanged("TotalQuantitiesId");
            }
        }

        /// <summary>
        /// Holds entered totals indexed by QuantityType. They are used instead of computed totals
        /// when IsTotalQuantity is set, and GetQuantityState divides their gross weight by
        /// CountOfArticles.
        /// </summary>
        public virtual QuantitySet TotalQuantities
        {
            get { return totalQuantities; }
            set
            {
                if (Equals(totalQuantities, value)) return;
                totalQuantities = value;
                NotifyPropertyChanged("TotalQuantities");
            }
        }

        /// <summary>
        /// When true, GetTotalQuantity and GetApplicableTotalDangerousGoodQuantity prefer the
        /// totals in TotalQuantities over CountOfArticles times the per-article quantity. Several
        /// shipping expressions then also drop the per-article " x quantity" part.
        /// </summary>
        public bool IsTotalQuantity
        {
            get { return isTotalQuantity; }
            set
            {
                if (isTotalQuantity == value) return;
                isTotalQuantity = value;
                NotifyPropertyChanged("IsTotalQuantity");
            }
        }

        /// <summary>
        /// Not stored. GetShipmentInfoRows clears it on an all-packed-in-one article that has a
        /// parent and refills it in air. A parent overpack then appends it to its total-quantity
        /// text, so it is only meaningful after that call.
        /// </summary>
        [NotMapped]
        public string TotalQuantitesPerOverpackExpression
        {
            get { return totalQuantitesPerOverpackExpression; }
            set
            {
                if (string.Equals(totalQuantitesPerOverpackExpression, value, StringComparison.Ordinal)) return;
                totalQuantitesPerOverpackExpression = value;
                NotifyPropertyChanged("TotalQuantitesPerOverpackExpression");
            }
        }

        /// <summary>
        /// Multiplies per-article quantities into totals and shows as the package count. With
        /// IsTotalQuantity on a container, GetQuantityState divides the total gross weight by it,
        /// so it must not be zero there.
        /// </summary>
        public int CountOfArticles
        {
            get { return countOfArticles; }
            set
            {
                if (countOfArticles == value) return;
                countOfArticles = value;
                NotifyPropertyChanged("CountOfArticles");
            }
        }

        public int PackagingId
        {
            get { return packagingId; }
            set
            {
                if (packagingId == value) return;
                packagingId = value;
                NotifyPropertyChanged("PackagingId");
            }
        }

        /// <summary>
        /// Its IsOverpack flag makes SetPackageState choose Overpack whatever the contents. Its
        /// IsEmpty flag affects the quantity state, the exemption masses and the shipping texts.
        /// </summary>
        public virtual Packaging Packaging
        {
            get { return packaging; }
            set
            {
                if (Equals(packaging, value)) return;
                packaging = value;
                NotifyPropertyChanged("Packaging");
            }
        }

        public bool IsEmpty
        {
            get { return isEmpty; }
            set
            {
                if (isEmpty == value) return;
                isEmpty = value;
                NotifyPropertyChanged("IsEmpty");
            }
        }

        /// <summary>
        /// The four PackageState properties are views onto packageStates indexed by TransportMode,
        /// and only the road setter is public. SetPackageState writes the list directly, so its
        /// changes raise no property notifications.
        /// </summary>
        public PackageState PackageStateRoad
        {
            get { return packageStates[(int)TransportMode.Road]; }
            set
            {
                if (PackageStateRoad == value) return;
                packageStates[(int)TransportMode.Road] = value;
                NotifyPropertyChanged("PackageStateRoad");
            }
        }

        public PackageState PackageStateRail
        {
            get { return packageStates[(int)TransportMode.Rail]; }
            protected set
            {
                if (PackageStateRail == value) return;
                packageStates[(int)TransportMode.Rail] = value;
                NotifyPropertyChanged("PackageStateRail");
            }
        }

        public PackageState PackageStateSea
        {
            get { return packageStates[(int)TransportMode.Sea]; }
            protected set
            {
                if (PackageStateSea == value) return;
                packageStates[(int)TransportMode.Sea] = value;
                NotifyPropertyChanged("PackageStateSea");
            }
        }

        /// <summary>
        /// Also raises IsLithiumBatteryShipmentModeIB, whose getter chooses between the leaf answer
        /// and the child-aggregated answer based on this state.
        /// </summary>
        public PackageState PackageStateAir
        {
            get { return packageStates[(int)TransportMode.Air]; }
            protected set
            {
                if (PackageStateAir == value) return;
                packageStates[(int)TransportMode.Air] = value;
                NotifyPropertyChanged("IsLithiumBatteryShipmentModeIB");
                NotifyPropertyChanged("PackageStateAir");
            }
        }

        /// <summary>
        /// Read-only wrapper over the live list, so it shows later recalculations rather than a
        /// snapshot.
        /// </summary>
        [NotMapped]
        public ReadOnlyCollection<PackageState> PackageStates
        {
            get { return packageStates.AsReadOnly(); }
        }

        /// <summary>
        /// Turned on by SetPackageState when neighbouring children of a multi-child article differ
        /// in UN number or packing group. GetShipmentInfoRowAllPackedInOneSeaAir then prints the Q
        /// line in air.
        /// </summary>
        public bool IsAllPackedInOneQuantityValueRequired
        {
            get { return isAllPackedInOneQuantityValueRequired; }
            set
            {
                if (isAllPackedInOneQuantityValueRequired == value) return;
                isAllPackedInOneQuantityValueRequired = value;
                NotifyPropertyChanged("IsAllPackedInOneQuantityValueRequired");
            }
        }

        /// <summary>
        /// Cooling and conditioning are kept mutually exclusive. Setting this to true clears the
        /// conditioning field directly, with no notification for that property; setting it to false
        /// leaves conditioning unchanged. Example: conditioning true, then cooling set to true,
        /// gives cooling true and conditioning false.
        /// </summary>
        public bool IsUsedAsCoolingSubstance
        {
            get { return isUsedAsCoolingSubstance; }
            set
            {
                if (isUsedAsCoolingSubstance != value)
                {
                    isUsedAsCoolingSubstance = value;
                    isUsedAsConditioningSubstance = (!isUsedAsCoolingSubstance) && isUsedAsConditioningSubstance;
                    NotifyPropertyChanged("IsUsedAsCoolingSubstance");
                }
            }
        }

        /// <summary>
        /// Mirror of the cooling setter: turning this on clears the cooling field without a
        /// notification for IsUsedAsCoolingSubstance.
        /// </summary>
        public bool IsUsedAsConditioningSubstance
        {
            get { return isUsedAsConditioningSubstance; }
            set
            {
                if (isUsedAsConditioningSubstance != value)
                {
                    isUsedAsConditioningSubstance = value;
                    isUsedAsCoolingSubstance = (!isUsedAsConditioningSubstance) && isUsedAsCoolingSubstance;
                    NotifyPropertyChanged("IsUsedAsConditioningSubstance");
                }
            }
        }

        public bool IsWaist
        {
            get { return isWaist; }
            set
            {
                if (isWaist == value) return;
                isWaist = value;
                NotifyPropertyChanged("IsWaist");
            }
        }

        /// <summary>
        /// Boolean view of the quantity-rule switches, indexed by (int)QuantityRule.
        /// GetQuantityState reads this list, while UseQuantityRule holds the same switches as bits.
        /// </summary>
        [NotMapped]
        public ReadOnlyCollection<bool> UseQuantityRules
        {
            get { return useQuantityRules.AsReadOnly(); }
        }

        /// <summary>
        /// Bit i mirrors useQuantityRules[i], and the setter rewrites each list entry from the
        /// mask, so both forms stay in step. Example: a mask of 5 (binary 101) makes entries 0 and
        /// 2 true and entry 1 false.
        /// </summary>
        public byte UseQuantityRule
        {
            get { return useQuantityRule; }
            protected set
            {
                if (value == useQuantityRule) return;
                useQuantityRule = value;
                NotifyPropertyChanged("UseQuantityRule");
                // The loop runs over the list's count, so mask bits above the last entry stay in
                // the byte without a matching list entry.
                for (int i = 0; i < useQuantityRules.Count; ++i)
                {
                    useQuantityRules[i] = (value & (1 << i)) != 0;
                }
            }
        }

        /// <summary>
        /// For an air leaf, meaning a state at or below SinglePacking, the flag comes from
        /// TransportationProperty. A container is true when any child, recursively, is true, and
        /// false when it has no children.
        /// </summary>
        [NotMapped]
        public bool IsLithiumBatteryShipmentModeIB
        {
            get
            {
                if (PackageStateAir <= PackageState.SinglePacking)
                {
                    return TransportationProperty.IsLithiumBatteryShipmentModeIB;
                }
                else
                {
                    var value = false;
                    foreach (var childArticleItem in ChildArticleItems)
                    {
                        value |= childArticleItem.IsLithiumBatteryShipmentModeIB;
                    }
                    return value;
                }
            }
        }

        /// <summary>
        /// Creates an article with fresh related objects, so methods that dereference Name, the
        /// descriptions, HazardSubstance, TransportationProperty, TotalQuantities or Packaging have
        /// targets. Package states start at SinglePacking for every mode, and the child list starts
        /// empty.
        /// </summary>
        public static ArticleItem GetNew()
        {
            return new ArticleItem
            {
                Name = EntityObject<LanguageStringClient4>.GetNew(),
                Description1 = EntityObject<LanguageStringClient4>.GetNew(),
                Description2 = EntityObject<LanguageStringClient4>.GetNew(),
                ExpiringTimePeriodString = EntityObject<LanguageStringClient4>.GetNew(),

                HazardSubstance = HazardSubstanceItem.GetNew(),
                TransportationProperty = Base.Client.TransportationProperty.GetNew(),
                TotalQuantities = EntityObject<QuantitySet>.GetNew(),
                Packaging = Base.Client.Packaging.GetNew()
            };
        }

        /// <summary>
        /// Builds on base.Copy and then sets three things explicitly: the quantity-rule mask, an
        /// independent copy of the package-state list, and deep copies of the children. Children
        /// are attached with AddArticleItem, so each child copy's parent is the new article, the
        /// children are re-sorted, and the package states are recomputed.
        /// </summary>
        public new ArticleItem Copy()
        {
            var articleItemCopy = base.Copy();

            // Assigned through the setter so the bool list is rebuilt from the mask. When the mask
            // already equals the copy's value, the setter returns early and the list keeps its
            // current entries.
            articleItemCopy.UseQuantityRule = UseQuantityRule;
            articleItemCopy.packageStates = new List<PackageState>(packageStates);

            foreach (var childArticleItem in ChildArticleItems)
                articleItemCopy.AddArticleItem(childArticleItem.Copy());

            return articleItemCopy;
        }

        /// <summary>
        /// Orders overpacks first, then articles with more than one child, then the rest, with ID
        /// breaking ties inside each group. Among multi-child articles, AllPackedInOne sorts before
        /// CompositePacking. A null argument returns 1, so null sorts before this item.
        /// </summary>
        public int CompareTo(ArticleItem CompareArticleItem)
        {
            if (CompareArticleItem == null) return 1;

            if (Packaging.IsOverpack)
            {
                if (CompareArticleItem.Packaging.IsOverpack)
                    return ID.CompareTo(CompareArticleItem.ID);
                else
                    return -1;
            }

            // Multi-child branch: an overpack argument comes first (1), and an argument with at
            // most one child comes after (-1). The state comparison uses the mode of this
            // article's parent shipping paper, so such articles need a parent paper.
            if (ChildArticleItems.Count > 1)
            {
                if (CompareArticleItem.Packaging.IsOverpack) return 1;
                if (CompareArticleItem.ChildArticleItems.Count <= 1) return -1;

                if (packageStates[(int)GetParentShippingPaper().GetTransportMode()] == PackageState.CompositePacking &&
                    CompareArticleItem.packageStates[(int)GetParentShippingPaper().GetTransportMode()] == PackageState.AllPackedInOne) return 1;
                if (packageStates[(int)GetParentShippingPaper().GetTransportMode()] == PackageState.AllPackedInOne &&
                    CompareArticleItem.packageStates[(int)GetParentShippingPaper().GetTransportMode()] == PackageState.CompositePacking) return -1;
                return ID.CompareTo(CompareArticleItem.ID);
            }
            else
            {
                // This article has at most one child and is not an overpack, so it sorts after any
                // overpack or multi-child argument.
                if (CompareArticleItem.Packaging.IsOverpack || CompareArticleItem.ChildArticleItems.Count > 1) return 1;
                return ID.CompareTo(CompareArticleItem.ID);
            }
        }

        /// <summary>
        /// Appends the child, then replaces the list with a copy ordered by air dangerous good ID,
        /// where a missing one counts as ID 0. The new list goes through the setter, which raises
        /// the child-related notifications. The parent link is set before the package states of
        /// every mode are recomputed, which also marks the children as inner packings.
        /// </summary>
        public void AddArticleItem(ArticleItem ArticleItem)
        {
            ChildArticleItems.Add(ArticleItem);
            ChildArticleItems =
                ChildArticleItems
                .OrderBy(item => item.TransportationProperty.DangerousGoodAir?.ID ?? 0)
                .ToList();

            ArticleItem.ParentArticleItem = this;
            SetPackageStates();
            NotifyPropertyChanged("ChildArticleItems");
        }

        /// <summary>
        /// Re-derives this container's package states after a child changed. For example,
        /// AllPackedInOne versus CompositePacking depends on the children's dangerous goods and
        /// names.
        /// </summary>
        public void ChildArticleItemChanged()
        {
            SetPackageStates();
            NotifyPropertyChanged("ChildArticleItems");
        }

        /// <summary>
        /// Detaches the child and recomputes this article's states. The removed child keeps the
        /// package states it last had, usually InnerPacking, because nothing here recomputes them.
        /// </summary>
        public void RemoveArticleItem(ArticleItem ArticleItem)
        {
            ChildArticleItems.Remove(ArticleItem);
            ArticleItem.ParentArticleItem = null;
            SetPackageStates();
            NotifyPropertyChanged("ChildArticleItems");
        }

        /// <summary>
        /// Recomputes the state for each TransportMode value in turn.
        /// </summary>
        private void SetPackageStates()
        {
            foreach (TransportMode transportMode in Enum.GetValues(typeof(TransportMode)))
                SetPackageState(transportMode);
        }

        /// <summary>
        /// Derives this article's state for one mode from its packaging, parent and children, and
        /// pushes InnerPacking down to its direct children. Overpack packaging wins whatever the
        /// contents.
        /// </summary>
        private void SetPackageState(TransportMode TransportMode)
        {
            if (Packaging.IsOverpack)
            {
                packageStates[(int)TransportMode] = PackageState.Overpack;
                return;
            }

            // Childless articles become SinglePacking with no parent or an overpack parent, and
            // InnerPacking under a non-overpack parent.
            if ((ChildArticleItems.Count <= 0) && ((ParentArticleItem == null) || ParentArticleItem.Packaging.IsOverpack))
            {
                packageStates[(int)TransportMode] = PackageState.SinglePacking;
            }
            else
            {
                if ((ChildArticleItems.Count <= 0) && ((ParentArticleItem != null) && !ParentArticleItem.Packaging.IsOverpack))
                {
                    packageStates[(int)TransportMode] = PackageState.InnerPacking;
                }
                else
                {
                    // Both childless cases were handled above, so this branch always has at least
                    // one child. This test therefore selects exactly one child, which makes a
                    // CompositePacking.
                    if (ChildArticleItems.Count <= 1)
                    {
                        packageStates[(int)TransportMode] = PackageState.CompositePacking;
                        ChildArticleItems[0].SetInnerPackageState(TransportMode);
                    }
                    else
                    {
                        // Several children start as CompositePacking and are compared pairwise,
                        // each with its predecessor. The first child has a null reference, and
                        // pairs where either side lacks a positive dangerous good ID are skipped.
                        // Any pair that differs in dangerous good ID, proper shipping name or
                        // technical name switches the state to AllPackedInOne, which the loop
                        // never sets back.
                        packageStates[(int)TransportMode] = PackageState.CompositePacking;
                        IDangerousGood referenceDangerousGood = null;
                        var referenceTechnicalName = string.Empty;
                        var referenceProperShippingName = string.Empty;
                        foreach (var childArticleItem in ChildArticleItems)
                        {
                            var childDangerousGood = childArticleItem.TransportationProperty.DangerousGoods[(int)TransportMode];
                            var childTechnicalName = childArticleItem.TransportationProperty.TechnicalName.Get(TransportMode);
                            var childProperShippingName = childArticleItem.TransportationProperty.GetProperShippingName(TransportMode);

                            if (referenceDangerousGood?.ID > 0 && childDangerousGood?.ID > 0)
                            {
                                if ((referenceDangerousGood.ID != childDangerousGood.ID) ||
                                referenceProperShippingName != childProperShippingName ||
                                referenceTechnicalName != childTechnicalName)
                                {
                                    packageStates[(int)TransportMode] = PackageState.AllPackedInOne;
                                    // The OR keeps an earlier true. A differing pair sets it when
                                    // the two differ in UN number or packing group, unless there
                                    // are exactly two children and one of the pair has UN number
                                    // "1845". Example: "1845" with another number and two children
                                    // gives false, with three children true. Same UN number and
                                    // packing group with different technical names gives false.
                                    IsAllPackedInOneQuantityValueRequired = IsAllPackedInOneQuantityValueRequired || (((!(referenceDangerousGood.UnNumber == "1845") && !(childDangerousGood.UnNumber == "1845")) || (ChildArticleItems.Count != 2)) && (!(referenceDangerousGood.UnNumber == childDangerousGood.UnNumber) || !(referenceDangerousGood.PackingGroup == childDangerousGood.PackingGroup)));
                                }
                            }
                            // The reference advances even for skipped pairs, so each comparison is
                            // between neighbours in list order.
                            referenceDangerousGood = childDangerousGood;
                            referenceTechnicalName = childTechnicalName;
                            referenceProperShippingName = childProperShippingName;

                            childArticleItem.SetInnerPackageState(TransportMode);
                        }
                    }
                }
            }
        }


        /// <summary>
        /// Used by the parent; it writes the list without a notification and ignores this article's
        /// own children.
        /// </summary>
        protected void SetInnerPackageState(TransportMode TransportMode)
        {
            packageStates[(int)TransportMode] = PackageState.InnerPacking;
        }

        /// <summary>
        /// Returns the empty string when the mode has no dangerous good.
        /// </summary>
        public string GetDangerousGoodShortDescription(TransportMode TransportMode)
        {
            return TransportationProperty.DangerousGoods[(int)TransportMode]?.GetShortDescription() ?? string.Empty;
        }

        /// <summary>
        /// Containers (CompositePacking and above) merge their children's labels, keeping the first
        /// label of each Name in child order. Leaves start from the dangerous good's own labels and
        /// add extras from flags. A leaf with no dangerous good for the mode returns an empty list.
        /// </summary>
        public List<DangerousGoodLabel> GetListOfDangerousGoodLabels(TransportMode TransportMode)
        {
            var result = new List<DangerousGoodLabel>();
            if (packageStates[(int)TransportMode] >= PackageState.CompositePacking)
            {
                foreach (var childArticleItem in ChildArticleItems)
                {
                    foreach (var newLabel in childArticleItem.GetListOfDangerousGoodLabels(TransportMode))
                    {
                        if (!result.Exists(delegate (DangerousGoodLabel label)
                        {
                            return (label.Name == newLabel.Name);
                        }))
                        {
                            result.Add(newLabel);
                        }
                    }
                }
            }
            else
            {
                if (TransportationProperty.DangerousGoods[(int)TransportMode] != null)
                {
                    foreach (DangerousGoodLabel label in TransportationProperty.DangerousGoods[(int)TransportMode].LabelList)
                    {
                        result.Add(label);
                    }

                    // A dangerous good with UN number "8000" adds the "LQY" label without a
                    // duplicate check.
                    if (TransportationProperty.DangerousGoods[(int)TransportMode]?.UnNumber == "8000")
                    {
                        result.Add(DangerousGoodLabel.Get("LQY"));
                    }

                    // The "LIB" and "EHS" labels are added only when no label with that Layout is
                    // already present.
                    if (TransportationProperty.IsLithiumBatteryShipmentModeIB)
                    {
                        if (!result.Exists(delegate (DangerousGoodLabel label)
                        {
                            return (label.Layout == "LIB");
                        }))
                        {
                            result.Add(DangerousGoodLabel.Get("LIB"));
                        }
                    }

                    if (TransportationProperty.IsEnvironmentallyHazardous)
                    {
                        if (!result.Exists(delegate (DangerousGoodLabel label)
                        {
                            return (label.Layout == "EHS");
                        }))
                        {
                            result.Add(DangerousGoodLabel.Get("EHS"));
                        }
                    }

                    // Adds "TSU" for an inner packing measured by volume, or in air when the air
                    // dangerous good's class number is "3". A missing air dangerous good counts as
                    // class "0". There is no duplicate check here.
                    if (((packageStates[(int)TransportMode] == PackageState.InnerPacking) &&
                        TransportationProperty.DangerousGoods[(int)TransportMode].ApplicableQuantityUnit.IsVolume()) ||
                        ((TransportMode == TransportMode.Air) && (TransportationProperty.DangerousGoodAir?.Class.Number ?? "0") == "3"))
                    {
                        result.Add(DangerousGoodLabel.Get("TSU"));
                    }
                }
            }
            return result;
        }

        /// <summary>
        /// Pushes the rule's switches at indexes 0, 1 and 2 into excepted quantities, limited
        /// quantities and passenger-and-cargo aircraft. Children receive them through their own
        /// recursive call and again through SetUseQuantityRule's recursion. The second pass finds
        /// the values already equal and changes nothing.
        /// </summary>
        public void ApplyTransportationRule(TransportationRule TransportationRule)
        {
            if (HasChildArticles)
            {
                foreach (var childArticleItem in ChildArticleItems)
                {
                    childArticleItem.ApplyTransportationRule(TransportationRule);
                }
            }

            SetUseQuantityRule(QuantityRule.ExceptedQuantities, TransportationRule.UseQuantityRules[0]);
            SetUseQuantityRule(QuantityRule.LimitedQuantities, TransportationRule.UseQuantityRules[1]);
            SetUseQuantityRule(QuantityRule.PassengerAndCargoAircraft, TransportationRule.UseQuantityRules[2]);
        }

        /// <summary>
        /// Maps the mode's quantity state to package labels. NoDangerousGood and
        /// NotSubjectOfRegulation share one label, and ForbiddenToTransport returns an empty list.
        /// </summary>
        public List<DangerousGoodLabel> GetQuantityStateLabels(TransportMode TransportMode)
        {
            List<DangerousGoodLabel> labels = new List<DangerousGoodLabel>();
            switch (GetQuantityState(TransportMode))
            {
                case QuantityState.NoDangerousGood:
                case QuantityState.NotSubjectOfRegulation:
                    labels.Add(DangerousGoodLabel.Get("NotSubjectOfRegulation"));
                    break;
                case QuantityState.ExceptedQuantity:
                    {
                        labels.Add(DangerousGoodLabel.Get("EQ"));
                        break;
                    }
                // Air limited quantities keep the full hazard labels and insert "LQY" first; other
                // modes show only "LQ".
                case QuantityState.LimitedQuantity:
                    if (TransportMode == TransportMode.Air)
                    {
                        labels = GetListOfDangerousGoodLabels(TransportMode);
                        labels.Insert(0, DangerousGoodLabel.Get("LQY"));
                    }
                    else
                    {
                        labels.Add(DangerousGoodLabel.Get("LQ"));
                    }
                    break;
                case QuantityState.FullDangerousGood:
                    {
                        labels = GetListOfDangerousGoodLabels(TransportMode);
                        break;
                    }
                // Cargo-aircraft-only appends "CAO" after the hazard labels.
                case QuantityState.CargoAircraftOnly:
                    labels = GetListOfDangerousGoodLabels(TransportMode);
                    labels.Add(DangerousGoodLabel.Get("CAO"));
                    break;
                case QuantityState.ForbiddenToTransport:
                    break;
            }
            return labels;
        }

        /// <summary>
        /// Leaves (InnerPacking or SinglePacking) are classified from their own dangerous good and
        /// quantities. Containers take the highest child state and then adjust it against their own
        /// limits. States are compared by enum order, and NoDangerousGood is the starting value.
        /// </summary>
        public QuantityState GetQuantityState(TransportMode TransportMode)
        {
            var res = QuantityState.NoDangerousGood;
            if ((packageStates[(int)TransportMode] == PackageState.InnerPacking) ||
                (packageStates[(int)TransportMode] == PackageState.SinglePacking))
            {
                var dg = TransportationProperty?.DangerousGoods[(int)TransportMode];
                if (dg != null)
                {
                    // A dangerous good exists, so the default is FullDangerousGood. The branches
                    // below can lower it to an exemption or move it toward the aircraft
                    // restrictions.
                    res = QuantityState.FullDangerousGood;
                    var quantity = GetApplicableDangerousGoodQuantityPerArticle(TransportMode);
                    // A forbidden entry, or an accepted entry in empty packaging, is reported as
                    // not subject to regulation.
                    if ((dg.TransportStatus == TransportState.Forbidden) ||
                        ((dg.TransportStatus == TransportState.Accepted) && Packaging.IsEmpty))
                    {
                        res = QuantityState.NotSubjectOfRegulation;
                    }
                    else
                    {
                        // Excepted and limited quantities are only considered for inner packings.
                        // A single packing with a dangerous good stays FullDangerousGood apart
                        // from the air checks.
                        if (packageStates[(int)TransportMode] != PackageState.SinglePacking)
                        {
                            if (useQuantityRules[(int)QuantityRule.ExceptedQuantities] ||
                        useQuantityRules[(int)QuantityRule.LimitedQuantities])
                            {
                                var exceptedQuantityInPackaging = dg.GetExceptedQuantityOfInnerPackaging();
                                var limitedQuantityInPackaging = dg.GetLimitedQuantityOfInnerPackaging();
                                var limitedQuantityPerPackage = dg.GetLimitedQuantityOfOuterPackaging();
                                var limitedQuantityGrossWeightPerPackage = dg.GetLimitedQuantityGrossWeightOfOuterPackaging();
                                // Excepted quantity needs its rule on, a non-zero inner-packaging
                                // limit and a quantity within that limit; a limit of zero rules it
                                // out.
                                if (useQuantityRules[(int)QuantityRule.ExceptedQuantities] &&
                                exceptedQuantityInPackaging.Number != 0 &&
                                exceptedQuantityInPackaging >= quantity)
                                {
                                    res = QuantityState.ExceptedQuantity;
                                }
                                // Limited quantity is tried only when excepted quantity did not
                                // apply, so excepted takes precedence. The inner limit, the outer
                                // limit and the gross-weight limit must all hold. Example: limits
                                // of 1 and 1 with a quantity of 0.5, and a gross limit of 30 with
                                // a gross weight of 20, give LimitedQuantity.
                                if (useQuantityRules[(int)QuantityRule.LimitedQuantities] &&
                                limitedQuantityInPackaging.Number != 0 &&
                                res == QuantityState.FullDangerousGood &&
                                limitedQuantityInPackaging >= quantity &&
                                limitedQuantityPerPackage >= quantity &&
                                limitedQuantityGrossWeightPerPackage >= HazardSubstance.Quantities.GrossWeight)
                                {
                                    res = QuantityState.LimitedQuantity;
                                }
                            }
                        }
                    }
                    // Air only: a fully regulated leaf becomes CargoAircraftOnly when the
                    // passenger-and-cargo rule is off, the passenger limit is zero, or the
                    // quantity exceeds it. It then becomes ForbiddenToTransport when the cargo
                    // limit is zero or also exceeded. Example: quantity 5, passenger limit 1 and
                    // cargo limit 30 give CargoAircraftOnly; a cargo limit of 4 gives
                    // ForbiddenToTransport.
                    if ((TransportMode == TransportMode.Air) && (res == QuantityState.FullDangerousGood))
                    {
                        var airDG = dg as DangerousGoodAir;
                        var netQuantityPerPackage = airDG.GetNetQuantityPerPackage();
                        var netQuantityPerPackageCargoAircraftOnly = airDG.GetNetQuantityPerPackageCargoAircraftOnly(IsLithiumBatteryShipmentModeIB);

                        if (!useQuantityRules[(int)QuantityRule.PassengerAndCargoAircraft] || netQuantityPerPackage.Number == 0 || !(quantity <= netQuantityPerPackage))
                            res = QuantityState.CargoAircraftOnly;

                        if (res == QuantityState.CargoAircraftOnly)
                        {
                            if (netQuantityPerPackageCargoAircraftOnly.Number == 0 || !(quantity <= netQuantityPerPackageCargoAircraftOnly))
                                res = QuantityState.ForbiddenToTransport;
                        }
                    }
                }
            }
            else
            {
                // Container path: the highest child state wins. In a composite packing, a child
                // that lifts the state to ExceptedQuantity is also checked against the
                // outer-packaging excepted limit. The check uses net volume when that limit's unit
                // is a volume and net weight otherwise, and a child total above the limit demotes
                // the state to LimitedQuantity.
                for (int i = 0; i < ChildArticleItems.Count; ++i)
                {
                    var tmp = ChildArticleItems[i].GetQuantityState(TransportMode);
                    if (tmp > res)
                    {
                        res = tmp;
                        if (packageStates[(int)TransportMode] == PackageState.CompositePacking &&
                            res == QuantityState.ExceptedQuantity &&
                            useQuantityRules[(int)QuantityRule.ExceptedQuantities])
                        {
                            var outerQuantity = ChildArticleItems[i].TransportationProperty.DangerousGoods[(int)TransportMode].GetExceptedQuantityOfOuterPackaging();
                            QuantityType quantityType = QuantityType.NetWeight;
                            if (outerQuantity.Unit.IsVolume())
                                quantityType = QuantityType.NetVolume;
                            if (!(ChildArticleItems[i].GetTotalQuantity(quantityType, TransportMode) <= outerQuantity))
                            {
                                res = QuantityState.LimitedQuantity;
                            }
                        }
                    }
                }

                // Excepted quantity with this container's excepted rule off falls back to
                // LimitedQuantity, which is checked next.
                if (res == QuantityState.ExceptedQuantity && !useQuantityRules[(int)QuantityRule.ExceptedQuantities])
                {
                    res = QuantityState.LimitedQuantity;
                }
                // At container level, limited quantity needs the rule on and a gross weight per
                // article of at most 30 in Unit.GetWeight(0); otherwise the state becomes
                // FullDangerousGood. Example with IsTotalQuantity: a total of 90 over 3 articles
                // gives 30 and stays limited, while 100 over 3 gives about 33.3 and becomes full.
                if (res == QuantityState.LimitedQuantity)
                {
                    Quantity grossQuantity;
                    if (IsTotalQuantity)
                    {
                        // Copied first so the division leaves TotalQuantities unchanged;
                        // CountOfArticles must not be zero here.
                        grossQuantity = TotalQuantities.GrossWeight.Copy();
                        grossQuantity.Number /= CountOfArticles;
                    }
                    else
                    {
                        grossQuantity = HazardSubstance.Quantities.GrossWeight.Copy();
                    }

                    if (!useQuantityRules[(int)QuantityRule.LimitedQuantities] || (useQuantityRules[(int)QuantityRule.LimitedQuantities] && !(grossQuantity <= new Quantity { Number = 30, Unit = Unit.GetWeight(0) })))
                    {
                        res = QuantityState.FullDangerousGood;
                    }

                }
                // In air, a fully regulated container without the passenger-and-cargo rule becomes
                // CargoAircraftOnly; unlike the leaf path, no limit is checked here.
                if ((res == QuantityState.FullDangerousGood) && (TransportMode == TransportMode.Air) && (!useQuantityRules[(int)QuantityRule.PassengerAndCargoAircraft]))
                {
                    res = QuantityState.CargoAircraftOnly;
                }
            }
            return res;
        }

        /// <summary>
        /// Computes the air Q value. For a leaf it is the total air quantity divided by the
        /// per-package limit that applies; for a container it is the sum over the children, rounded
        /// up to two decimals. new decimal(-1, -1, -1, false, 0) equals decimal.MaxValue and marks
        /// a value that cannot be summed.
        /// </summary>
        public decimal GetAllPackedInOneQuantityValue(QuantityState QuantityState)
        {
            if (HasChildArticles)
            {
                decimal r = 0;
                foreach (ArticleItem childArticleItem in ChildArticleItems)
                {
                    // A child value above 1, or a sum already at the maximum, sets r to
                    // decimal.MaxValue, and r stays there because the sum test then keeps failing.
                    // Example: children 0.5 and 0.3 give 0.8, children 0.5 and 1.2 give
                    // decimal.MaxValue. Each pass computes the child value twice.
                    if ((childArticleItem.GetAllPackedInOneQuantityValue(QuantityState) <= 1) && (r < new decimal(-1, -1, -1, isNegative: false, 0)))
                    {
                        r += childArticleItem.GetAllPackedInOneQuantityValue(QuantityState);
                    }
                    else
                    {
                        r = new decimal(-1, -1, -1, isNegative: false, 0);
                    }
                }
                // The saturated value is returned directly, because RoundUp multiplies by 100 and
                // would overflow on decimal.MaxValue.
                if (r == new decimal(-1, -1, -1, isNegative: false, 0))
                {
                    return r;
                }
                return RoundUp(r);
            }
            // A leaf whose air UN number is "1845" contributes 0.
            if (TransportationProperty.DangerousGoodAir?.UnNumber == "1845")
            {
                return 0;
            }
            // The limit depends on the state: the outer limited-quantity limit, the passenger
            // per-package limit, or the cargo-aircraft limit. A per-package text of "free", or any
            // other state, leaves the limit null and returns 0.
            Quantity dgQuantity = null;
            if (QuantityState == QuantityState.LimitedQuantity)
            {
                dgQuantity = TransportationProperty.DangerousGoodAir?.GetLimitedQuantityOfOuterPackaging();
            }
            else
            {
                if ((QuantityState == QuantityState.FullDangerousGood) &&
                    (TransportationProperty.DangerousGoodAir?.NetQuantityPerPackage != "free"))
                {
                    dgQuantity = TransportationProperty.DangerousGoodAir?.GetNetQuantityPerPackage();
                }
                else
                {
                    if ((QuantityState == QuantityState.CargoAircraftOnly) &&
                        (TransportationProperty.DangerousGoodAir?.NetQuantityPerPackageCargoAircraftOnly != "free"))
                    {
                        dgQuantity = TransportationProperty.DangerousGoodAir?.GetNetQuantityPerPackageCargoAircraftOnly(IsLithiumBatteryShipmentModeIB);
                    }
                }
            }
            if (dgQuantity == null)
            {
                return 0;
            }
            // A zero or negative limit yields decimal.MaxValue, so the parent sum saturates.
            // Example: a total of 2 against a limit of 5 gives 0.4.
            if (dgQuantity.Number <= 0)
            {
                return new decimal(-1, -1, -1, isNegative: false, 0);
            }
            return GetApplicableTotalDangerousGoodQuantity(TransportMode.Air) / dgQuantity;
        }

        /// <summary>
        /// Rounds up to two decimal places: 0.333 becomes 0.34 and 0.3 stays 0.30. For negative
        /// values the ceiling moves toward zero, so -0.333 becomes -0.33.
        /// </summary>
        private decimal RoundUp(decimal Value)
        {
            return 0.01m * decimal.Ceiling(100m * Value);
        }

        /// <summary>
        /// Builds the road exemption entry from the total quantity in the road dangerous good's
        /// exemption quantity type, or net weight when there is none. That total is added to Volume
        /// or Mass according to its unit, except for empty packaging. The value is computed only at
        /// FullDangerousGood or above, or when the caller forces it, and is 0 without a road
        /// dangerous good.
        /// </summary>
        public ExemptionQuantityItem GetExemptionQuantityItem(bool HigherPackageLevelRequiresFullDangerousGoods = false)
        {
            var eqi = new ExemptionQuantityItem();
            var qs = GetQuantityState(TransportMode.Road);
            var eqt = TransportationProperty.DangerousGoodRoad?.GetApplicableExemptionQuantityType() ?? QuantityType.NetWeight;

            // Copied so the item does not share the instance that GetTotalQuantity returns, which
            // can be a stored total.
            var q = GetTotalQuantity(eqt, TransportMode.Road).Copy();

            if (!Packaging.IsEmpty)
            {
                if (q.Unit.IsVolume()) eqi.Volume += q;
                else eqi.Mass += q;
            }

            // The non-short-circuit | evaluates both operands; on booleans its result equals that
            // of ||.
            if ((qs >= QuantityState.FullDangerousGood) | HigherPackageLevelRequiresFullDangerousGoods)
            {
                eqi.Value = TransportationProperty.DangerousGoodRoad?.CalculateExemptionQuantityValue(Quantity.NormalizeToBaseDecade(q).Number) ?? 0;
            }
            return eqi;
        }

        /// <summary>
        /// Road exemption value scaled by Multiplier. Inner packings compute from their own total
        /// without the quantity-state check of the Quantity overload, and all-packed-in-one
        /// articles sum their children. Other articles delegate to the Quantity overload, taking
        /// the quantity type from the first child when composite. Example: Multiplier 2 and a total
        /// of 3 pass 6.
        /// </summary>
        public decimal GetTotalExemptionQuantityValue(int Multiplier = 1)
        {
            if (PackageStateRoad == PackageState.InnerPacking)
            {
                return TransportationProperty.DangerousGoodRoad?.CalculateExemptionQuantityValue(Multiplier * GetTotalQuantity(TransportationProperty.DangerousGoodRoad.GetApplicableExemptionQuantityType(), TransportMode.Road).Copy()) ?? 0;
            }
            if (PackageStateRoad == PackageState.AllPackedInOne)
            {
                var res = 0m;
                foreach (var childArticleItem in ChildArticleItems)
                {
                    res += childArticleItem.GetTotalExemptionQuantityValue(Multiplier);
                }
                return res;
            }
            var tQuantityType = TransportationProperty.DangerousGoodRoad?.GetApplicableExemptionQuantityType() ?? QuantityType.NetWeight;
            if (PackageStateRoad == PackageState.CompositePacking)
            {
                tQuantityType = ChildArticleItems[0].TransportationProperty.DangerousGoodRoad?.GetApplicableExemptionQuantityType() ?? QuantityType.NetWeight;
            }
            return GetTotalExemptionQuantityValue(Multiplier * GetTotalQuantity(tQuantityType, TransportMode.Road).Copy());
        }

        /// <summary>
        /// Returns 0 unless the road state is at least FullDangerousGood or the caller forces it. A
        /// composite packing computes with its first child's road dangerous good, and the quantity
        /// is normalized with NormalizeToBaseDecade before its number is passed on.
        /// </summary>
        public Decimal GetTotalExemptionQuantityValue(Quantity ExemptionQuantity, Boolean HigherPackageLevelRequiresFullDangerousGoods = false)
        {
            Decimal eqv;
            eqv = 0;
            if (GetQuantityState(TransportMode.Road) >= QuantityState.FullDangerousGood | HigherPackageLevelRequiresFullDangerousGoods)
            {
                DangerousGoodRoad dg;
                dg = TransportationProperty.DangerousGoodRoad;
                if (this.PackageStateRoad == PackageState.CompositePacking)
                {
                    dg = this.ChildArticleItems[0].TransportationProperty.DangerousGoodRoad;
                }
                eqv = dg.CalculateExemptionQuantityValue(Quantity.NormalizeToBaseDecade(ExemptionQuantity).Number);
            }
            return eqv;
        }

        /// <summary>
        /// Returns the entered total when IsTotalQuantity is set and that type's total is positive;
        /// otherwise CountOfArticles times the per-article quantity, for example 3 articles of 2
        /// give 6. The entered total is returned as the stored instance, so callers that change the
        /// result call Copy first.
        /// </summary>
        public Quantity GetTotalQuantity(QuantityType QuantityType, TransportMode TransportMode)
        {
            if (IsTotalQuantity && TotalQuantities.Quantities[(int)QuantityType].Number > 0m) return TotalQuantities.Quantities[(int)QuantityType];
            return CountOfArticles * GetQuantityPerArticle(QuantityType, TransportMode);
        }

        /// <summary>
        /// Overpacks sum their children's totals for every quantity type. Composite and
        /// all-packed-in-one articles do the same except for gross weight, which comes from their
        /// own substance. Leaves return the substance's quantity instance itself.
        /// </summary>
        public Quantity GetQuantityPerArticle(QuantityType QuantityType, TransportMode TransportMode)
        {
            if ((packageStates[(int)TransportMode] == PackageState.Overpack) ||
                ((packageStates[(int)TransportMode] == PackageState.CompositePacking) ||
                 (packageStates[(int)TransportMode] == PackageState.AllPackedInOne)) && (QuantityType != QuantityType.GrossWeight))  // unter IB Bedingungen sonst falsche GW-Ermittlung!!
            {
                var q = new Quantity(QuantityType);
                foreach (var childArticleItem in ChildArticleItems)
                    q += childArticleItem.GetTotalQuantity(QuantityType, TransportMode);

                return q;
            }

            return HazardSubstance.Quantities.Quantities[(int)QuantityType];
        }

        /// <summary>
        /// Total in the quantity type that the mode's dangerous good is measured in. The entered
        /// total is used for any state other than composite or all-packed-in-one whenever
        /// IsTotalQuantity is set.
        /// </summary>
        public Quantity GetApplicableTotalDangerousGoodQuantity(TransportMode TransportMode)
        {
            if (IsTotalQuantity && packageStates[(int)TransportMode] != PackageState.CompositePacking && packageStates[(int)TransportMode] != PackageState.AllPackedInOne)
                return TotalQuantities.Quantities[(int)GetApplicableDangerousGoodQuantityType(TransportMode)].Copy();

            // Composite and all-packed-in-one articles also use the entered total when
            // IsTotalQuantity is set, the mode is at most Rail, and the state is at most
            // LimitedQuantity.
            if (IsTotalQuantity && TransportMode <= TransportMode.Rail && GetQuantityState(TransportMode) <= QuantityState.LimitedQuantity)
                // in diesem Fall gibt es nur eine Verpackungsgruppe und der Papierversand wird über "Gesamtmenge" gesteuert
                // dennoch hat der Artikel eine Mehremballage (und sollte daher, im Gegesatz zu einer Einzelverpackung) keine ADR-Freimenge haben
                return TotalQuantities.Quantities[(int)GetApplicableDangerousGoodQuantityType(TransportMode)].Copy();

            // Otherwise containers multiply the summed child totals by CountOfArticles, and leaves
            // multiply their per-article quantity. Example: inner packings totalling 1 and 2 in a
            // container with CountOfArticles 4 give 12.
            if (packageStates[(int)TransportMode] == PackageState.CompositePacking || packageStates[(int)TransportMode] == PackageState.AllPackedInOne)
                return CountOfArticles * GetApplicableTotalDangerousGoodQuantityOfAllInnerPackings(TransportMode);

            return CountOfArticles * GetApplicableDangerousGoodQuantityPerArticle(TransportMode);
        }

        /// <summary>
        /// Adds each child's applicable total into the slot for the first child's quantity type,
        /// even when a later child is measured differently. With no children the result is the
        /// untouched net-weight slot of a new QuantityItem.
        /// </summary>
        private Quantity GetApplicableTotalDangerousGoodQuantityOfAllInnerPackings(TransportMode TransportMode)
        {
            var dgQuantityType = QuantityType.NetWeight;
            if (this.ChildArticleItems.Count > 0)
            {
                dgQuantityType = this.ChildArticleItems[0].GetApplicableDangerousGoodQuantityType(TransportMode);
            }
            var totalQuantity = new QuantityItem();
            foreach (var childArticleItem in ChildArticleItems)
            {
                totalQuantity.Quantities[(int)dgQuantityType] += childArticleItem.GetApplicableTotalDangerousGoodQuantity(TransportMode);
            }

            return totalQuantity.Quantities[(int)dgQuantityType];
        }

        /// <summary>
        /// A composite packing sums its inner packings, whose totals already include their own
        /// counts. Every other state, AllPackedInOne included, returns a copy of the article's own
        /// substance quantity.
        /// </summary>
        public Quantity GetApplicableDangerousGoodQuantityPerArticle(TransportMode TransportMode)
        {
            if (packageStates[(int)TransportMode] == PackageState.CompositePacking)
            {
                return GetApplicableTotalDangerousGoodQuantityOfAllInnerPackings(TransportMode);
            }
            else
            {
                return HazardSubstance.Quantities.Quantities[(int)GetApplicableDangerousGoodQuantityType(TransportMode)].Copy();
            }
        }

        /// <summary>
        /// Writes number and unit into net volume when the mode's dangerous good is volume-based,
        /// and into net weight otherwise; the other slot is left as it was.
        /// </summary>
        public void SetApplicableDangerousGoodQuantityPerArticle(TransportMode TransportMode, Quantity Quantity)
        {
            if (GetApplicableDangerousGoodQuantityType(TransportMode) == QuantityType.NetVolume)
            {
                HazardSubstance.Quantities.NetVolume.Number = Quantity.Number;
                HazardSubstance.Quantities.NetVolume.Unit = Quantity.Unit;
            }
            else
            {
                HazardSubstance.Quantities.NetWeight.Number = Quantity.Number;
                HazardSubstance.Quantities.NetWeight.Unit = Quantity.Unit;
            }
        }

        /// <summary>
        /// Net volume when the mode's dangerous good exists and its applicable unit is a volume;
        /// net weight otherwise, including when there is no dangerous good.
        /// </summary>
        public QuantityType GetApplicableDangerousGoodQuantityType(TransportMode TransportMode)
        {
            if (this.TransportationProperty.DangerousGoods[(int)TransportMode] != null &&
                this.TransportationProperty.DangerousGoods[(int)TransportMode].ApplicableQuantityUnit.IsVolume())
            {
                return QuantityType.NetVolume;
            }
            return QuantityType.NetWeight;
        }

        /// <summary>
        /// Applies in air from LimitedQuantity up. It picks the limit text for the state: limited
        /// quantity by default, the passenger text for FullDangerousGood, the cargo text for
        /// CargoAircraftOnly and above, taken from the first child for containers. True when the
        /// text splits on spaces into exactly three parts ending in "G": "5 kg G" is true, while "5
        /// kg" and "5 kg G x" are false.
        /// </summary>
        private bool IsNetQuantityGross(TransportMode TransportMode)
        {
            var qs = GetQuantityState(TransportMode);
            if ((TransportMode == TransportMode.Air) && (qs >= QuantityState.LimitedQuantity))
            {
                var nq = packageStates[(int)TransportMode] >= PackageState.CompositePacking ? ChildArticleItems[0].TransportationProperty.DangerousGoodAir.LimitedQuantity : TransportationProperty.DangerousGoodAir.LimitedQuantity;
                if (qs == QuantityState.FullDangerousGood)
                {
                    nq = packageStates[(int)TransportMode] >= PackageState.CompositePacking ? ChildArticleItems[0].TransportationProperty.DangerousGoodAir.NetQuantityPerPackage : TransportationProperty.DangerousGoodAir.NetQuantityPerPackage;
                }
                else if (qs >= QuantityState.CargoAircraftOnly)
                {
                    nq = packageStates[(int)TransportMode] >= PackageState.CompositePacking ? ChildArticleItems[0].TransportationProperty.DangerousGoodAir.NetQuantityPerPackageCargoAircraftOnly : TransportationProperty.DangerousGoodAir.NetQuantityPerPackageCargoAircraftOnly;
                }
                if (!string.IsNullOrEmpty(nq))
                {
                    var con = nq.Split(' ');
                    if (con.Length == 3 && con[2] == "G")
                        return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Leaves read the flag from the mode's dangerous good, false when there is none;
        /// containers are true when any child is.
        /// </summary>
        public bool IsNetExplosiveMassRequired(TransportMode TransportMode)
        {
            if (packageStates[(int)TransportMode] <= PackageState.SinglePacking)
            {
                return TransportationProperty.DangerousGoods[(int)TransportMode]?.IsNetExplosiveMassRequired ?? false;
            }

            bool ret = false;
            foreach (var childArticleItem in ChildArticleItems)
            {
                ret |= childArticleItem.IsNetExplosiveMassRequired(TransportMode);
            }

            return ret;
        }

        /// <summary>
        /// True when any mode's dangerous good is radioactive, with null entries counting as false.
        /// Within this class only this method updates IsRadioactive, so it must be called after
        /// dangerous goods change.
        /// </summary>
        public void SetIsRadioactive()
        {
            var value = false;
            foreach (var dangerousGood in TransportationProperty.DangerousGoods)
                value |= dangerousGood?.IsRadioactive ?? false;

            if (IsRadioactive != value)
                IsRadioactive = value;
        }

        /// <summary>
        /// Articles with children are subject when any child is. Leaves are subject when the mode's
        /// dangerous good has a non-zero ID and is not forbidden, so a leaf without a dangerous
        /// good is not.
        /// </summary>
        public bool IsSubjectOfDangerousGood(TransportMode TransportMode)
        {
            var tmp = false;
            var value = true;
            if (this.HasChildArticles)
            {
                foreach (ArticleItem childArticleItem in ChildArticleItems)
                {
                    tmp |= childArticleItem.IsSubjectOfDangerousGood(TransportMode);
                }
            }
            else
            {
                if ((TransportationProperty.DangerousGoods[(int)TransportMode]?.ID ?? 0) != 0)
                {
                    tmp |= value && (TransportationProperty.DangerousGoods[(int)TransportMode]?.TransportStatus != TransportState.Forbidden);
                }
            }
            return tmp;
        }


        /// <summary>
        /// Delegates with a semicolon separator; the precautionary variant below does the same.
        /// </summary>
        public string GetSeparatedHazardPhraseNumbers()
        {
            return HazardSubstance.GetSeparatedHazardPhraseNumbers(";");
        }

        public string GetSeparatedPrecautionaryPhraseNumbers()
        {
            return HazardSubstance.GetSeparatedPrecautionaryPhraseNumbers(";");
        }

        /// <summary>
        /// Appends a new phrase that wraps the regulation phrase loaded by ID; no duplicate check
        /// is made.
        /// </summary>
        public void AddHazardPhrase(int BasicHazardPhraseID)
        {
            HazardSubstance.HazardPhrases.Add(new HazardPhrase()
            {
                BasicHazardPhrase = EntityObject<Regulations.HazardPhrase>.Get(BasicHazardPhraseID)
            });
        }

        /// <summary>
        /// Passes the all-modes flag with Road as the mode argument. Package states are not
        /// recomputed here or in RemoveDangerousGood.
        /// </summary>
        public void RemoveAllDangerousGood()
        {
            TransportationProperty.RemoveDangerousGood(TransportationProperty.SetDangerousGoodMode.AllTransportMode, TransportMode.Road);
        }

        public void RemoveDangerousGood(TransportMode TransportMode)
        {
            TransportationProperty.RemoveDangerousGood(TransportationProperty.SetDangerousGoodMode.SingleTransportMode, TransportMode);
        }

        /// <summary>
        /// Accepts only four-character UN numbers. Several matches with no index return HasOptions
        /// but still apply entry 0; otherwise the result is HasSetSpecific, even when the index is
        /// past the list and nothing is applied. Only an invalid UN number yields CouldNotSet,
        /// which also removes the mode's dangerous good. Example: three matches and ItemIndex 2
        /// give HasSetSpecific with entry 2.
        /// </summary>
        public SetResult SetDangerousGood(TransportMode TransportMode, string UnNumber, int ItemIndex = -1, string TechnicalName = "")
        {
            var res = SetResult.CouldNotSet;

            if (!string.IsNullOrEmpty(UnNumber) && UnNumber.Length == 4)
            {
                var dangerousGoodList = DangerousGoods.GetList(UnNumber, TransportMode);

                if (dangerousGoodList.Count > 1 && ItemIndex == -1)
                {
                    res = SetResult.HasOptions;
                }
                else
                {
                    res = SetResult.HasSetSpecific;
                }

                if (ItemIndex == -1)
                {
                    ItemIndex = 0;
                }

                if (dangerousGoodList.Count > ItemIndex)
                {
                    SetDangerousGood(TransportMode, dangerousGoodList[ItemIndex].ID, TechnicalName);
                }
            }

            if (res == SetResult.CouldNotSet)
            {
                RemoveDangerousGood(TransportMode);
            }

            return res;
        }

        /// <summary>
        /// Loads the entry by ID from the table for the given mode; a mode outside the four listed
        /// does nothing.
        /// </summary>
        public void SetDangerousGood(TransportMode TransportMode, int DangerousGoodId, string TechnicalName = "")
        {
            if (TransportMode == TransportMode.Road)
            {
                SetDangerousGood((IDangerousGood)DangerousGoodRoad.Get(DangerousGoodId), TechnicalName);
            }
            else if (TransportMode == TransportMode.Rail)
            {
                SetDangerousGood((IDangerousGood)DangerousGoodRail.Get(DangerousGoodId), TechnicalName);
            }
            else if (TransportMode == TransportMode.Sea)
            {
                SetDangerousGood((IDangerousGood)DangerousGoodSea.Get(DangerousGoodId), TechnicalName);
            }
            else if (TransportMode == TransportMode.Air)
            {
                SetDangerousGood((IDangerousGood)DangerousGoodAir.Get(DangerousGoodId), TechnicalName);
            }
        }

        /// <summary>
        /// Sets the entry only for its own mode and recomputes only this article's state for that
        /// mode. A parent's state, which depends on its children's entries, needs
        /// ChildArticleItemChanged.
        /// </summary>
        public void SetDangerousGood(IDangerousGood DangerousGood, string TechnicalName = "")
        {
            TransportationProperty.SetDangerousGood(DangerousGood, TechnicalName, Base.Client.TransportationProperty.SetDangerousGoodMode.SingleTransportMode);
            SetPackageState(DangerousGood.GetTransportMode());
        }

        /// <summary>
        /// Applies the entry to every mode and recomputes every mode's state.
        /// </summary>
        public void SetDangerousGoodAllTransportModes(IDangerousGood DangerousGood, string TechnicalName = "")
        {
            TransportationProperty.SetDangerousGood(DangerousGood, TechnicalName, Base.Client.TransportationProperty.SetDangerousGoodMode.AllTransportMode);
            SetPackageStates();
        }

        /// <summary>
        /// The state is read in the source mode. Leaves copy the equivalent entry from the source
        /// mode to the target mode, and containers forward the call to each child.
        /// </summary>
        public void SetEquivalentDangerousGood(TransportMode SourceTransportMode, TransportMode TargetTransportMode)
        {
            if (PackageStates[(int)SourceTransportMode] <= PackageState.SinglePacking)
            {
                TransportationProperty.SetEquivalentDangerousGood(SourceTransportMode, TargetTransportMode);
            }
            else
            {
                foreach (var childArticleItem in ChildArticleItems)
                {
                    childArticleItem.SetEquivalentDangerousGood(SourceTransportMode, TargetTransportMode);
                }
            }
        }

        /// <summary>
        /// Builds a comma-separated UN number list by threading the string through the recursion. A
        /// leaf appends its shipment UN number once for each label whose Layout equals LabelLayout,
        /// so two matching labels add it twice. Example: accumulated "X" and one match with UN "Y"
        /// give "X, Y". Leaves need a dangerous good for the mode.
        /// </summary>
        public string GetApplicableUnNumbers(TransportMode TransportMode, string LabelLayout, string UnNumbers = "")
        {
            if (packageStates[(int)TransportMode] >= PackageState.CompositePacking)
            {
                foreach (var childArticleItem in ChildArticleItems)
                {
                    UnNumbers = childArticleItem.GetApplicableUnNumbers(TransportMode, LabelLayout, UnNumbers);
                }
            }
            else
            {
                foreach (var label in TransportationProperty.DangerousGoods[(int)TransportMode].LabelList)
                {
                    if (((DangerousGoodLabel)label).Layout.Equals(LabelLayout))
                    {
                        if (!string.IsNullOrEmpty(UnNumbers)) UnNumbers += ", ";
                        UnNumbers += TransportationProperty.GetShipmentInfoDangerousGood(TransportMode).UnNumber;
                    }
                }
            }

            return UnNumbers;
        }

        /// <summary>
        /// True when any child, recursively, has the provision. Leaves ask the mode's dangerous
        /// good, which must exist.
        /// </summary>
        public bool HasSpecialProvision(TransportMode TransportMode, string SpecialProvision)
        {
            if (packageStates[(int)TransportMode] >= PackageState.CompositePacking)
            {
                foreach (var childArticleItem in ChildArticleItems)
                {
                    if (childArticleItem.HasSpecialProvision(TransportMode, SpecialProvision))
                    {
                        return true;
                    }
                }

                return false;
            }
            else
            {
                return TransportationProperty.DangerousGoods[(int)TransportMode].HasSpecialProvision(SpecialProvision);
            }
        }

        /// <summary>
        /// Reads DangerousGoods index 0 as the road entry; a negative multiplier is shown as "∞"
        /// and any other value as its number.
        /// </summary>
        public string GetApplicableExemptionQuantityMultiplier()
        {
            int m = ((DangerousGoodRoad)TransportationProperty.DangerousGoods[0]).ExemptionQuantityMultiplier;
            if (m >= 0) return m.ToString(); else return "∞";
        }

        /// <summary>
        /// One text per dangerous-good row of GetShipmentInfoRows: an optional hazard number, the
        /// UN number and proper shipping name, then labels, packing group, tunnel restriction code
        /// and environmental text when present, separated by commas. Rows of other kinds are
        /// ignored, and the skip count is not used.
        /// </summary>
        public string GetDefaultDangerousGoodExpression(TransportMode TransportMode)
        {
            StringBuilder value = new StringBuilder();
            // From Sea onward this flag is passed on as AppendPackageUnCode.
            bool sort = TransportMode >= TransportMode.Sea;
            int skip;
            foreach (IShipmentInfo Item in GetShipmentInfoRows(TransportMode, out skip, sort))
            {
                if (Item is ShipmentInfoDangerousGood)
                {
                    if (Item is ShipmentInfoDangerousGoodRail && !string.IsNullOrEmpty(((ShipmentInfoDangerousGoodRail)Item).HazardNumber))
                        value.Append(((ShipmentInfoDangerousGoodRail)Item).HazardNumber + ", ");
                    value.Append(((ShipmentInfoDangerousGood)Item).UnNumber + " ");
                    value.Append(((ShipmentInfoDangerousGood)Item).ProperShippingName ?? "");
                    if (!string.IsNullOrEmpty(((ShipmentInfoDangerousGood)Item).Labels)) value.Append(", " + ((ShipmentInfoDangerousGood)Item).Labels);
                    if (!string.IsNullOrEmpty(((ShipmentInfoDangerousGood)Item).PackingGroup)) value.Append(", " + ((ShipmentInfoDangerousGood)Item).PackingGroup);
                    if (Item is ShipmentInfoDangerousGoodRoad && !string.IsNullOrEmpty(((ShipmentInfoDangerousGoodRoad)Item).TunnelRestrictionCode)) value.Append(", " + ((ShipmentInfoDangerousGoodRoad)Item).TunnelRestrictionCode);
                    if (!string.IsNullOrEmpty(((ShipmentInfoDangerousGood)Item).EnvironmentallyHazardous)) value.Append(", " + ((ShipmentInfoDangerousGood)Item).EnvironmentallyHazardous);
                }
            }
            return value.ToString();
        }

        /// <summary>
        /// Produces the rows for one article in one mode, recursing for containers. An article not
        /// subject to dangerous goods gives one article row. Leaves and composite packings give one
        /// dangerous-good row plus optional extra text, with sea taking this path only for leaves.
        /// Other containers emit their children's rows and a summary row.
        /// SkipNextArticleItemsCounter reports how many following siblings were merged in air and
        /// must not be emitted again.
        /// </summary>
        public List<IShipmentInfo> GetShipmentInfoRows(TransportMode TransportMode, out int SkipNextArticleItemsCounter, bool AppendPackageUnCode = false, bool AppendArticleReference = false, int Multiplier = 1)
        {
            List<IShipmentInfo> iall = new List<IShipmentInfo>();
            // Road and rail texts use the current culture; sea and air use the English packaging
            // name.
            var culture = TransportMode <= TransportMode.Rail ? Packaging.Type.CurrentCulture : Packaging.Type.English;
            PackageType pCur = PackageType.Get(culture);
            StringBuilder stb = new StringBuilder();
            StringBuilder stbNem = new StringBuilder();
            decimal allpackedInOneQuantityValue = 0;
            // An air inner packing inside an all-packed-in-one container takes the container's
            // quantity state, so the contents are declared under one state.
            QuantityState qs = TransportMode == TransportMode.Air && PackageStateAir == PackageState.InnerPacking && ParentArticleItem?.PackageStateAir == PackageState.AllPackedInOne ?
                ParentArticleItem.GetQuantityState(TransportMode) :
                GetQuantityState(TransportMode);

            SkipNextArticleItemsCounter = 0;
            // Not subject: a plain article row with count, packaging expression and total gross
            // weight.
            if (!IsSubjectOfDangerousGood(TransportMode))
            {
                iall.Add(new ShipmentInfoArticle()
                {
                    Description = this.GetArticleReferenceExpression(TransportMode),
                    CountOfPackagings = (CountOfArticles * Multiplier).ToString(),
                    Packaging = culture,
                    QuantityAndTypeOfPacking = this.GetArticlePackagingShippingExpression(TransportMode, false, Multiplier),
                    TotalGrossWeight = this.GetTotalQuantity(QuantityType.GrossWeight, TransportMode).ToString()
                });
            }
            else if ((TransportMode != TransportMode.Sea && packageStates[(int)TransportMode] <= PackageState.CompositePacking)
                        || (TransportMode == TransportMode.Sea && packageStates[(int)TransportMode] < PackageState.CompositePacking))
            {
                // A composite packing declares its first child's dangerous good.
                var transportionProperty = TransportationProperty;
                if (packageStates[(int)TransportMode] == PackageState.CompositePacking)
                {
                    transportionProperty = ChildArticleItems[0].TransportationProperty;
                }

                ShipmentInfoDangerousGood dgRow = transportionProperty.GetShipmentInfoDangerousGood(TransportMode);

                iall.Add(dgRow);
                dgRow.CountOfPackagings = string.Format("{0}", Multiplier * CountOfArticles);
                dgRow.Packaging = culture;
                dgRow.TotalQuantity = (Multiplier * GetApplicableTotalDangerousGoodQuantity(TransportMode)).ToString();
                // In air an inner packing's quantity column shows its dangerous-good total; all
                // others show the packaging expression.
                dgRow.QuantityAndTypeOfPacking = (TransportMode == TransportMode.Air && PackageStateAir == PackageState.InnerPacking) ? dgRow.TotalQuantity : GetArticlePackagingShippingExpression(TransportMode, false, Multiplier);
                // Air grouping: the candidates are the parent's children for an inner packing, or
                // otherwise the paper's single and composite packings. Starting after this
                // article, items are merged while they share quantity state, air dangerous good
                // ID, proper shipping name and English technical name, and the first mismatch
                // stops the loop. Inner packings add their quantity to the running total, and
                // others add a line with their packaging expression.
                if (TransportMode == TransportMode.Air && PackageStateAir <= PackageState.CompositePacking)
                {
                    var childArticles =
                        (PackageStateAir == PackageState.InnerPacking ?
                        ParentArticleItem?.ChildArticleItems :
                        GetParentShippingPaper()?.ArticleItems
                            .Where(item => item.PackageStateAir == PackageState.SinglePacking || item.PackageStateAir == PackageState.CompositePacking)
                            .ToList());

                    if (childArticles?.Count > 1)
                    {
                        var i = childArticles.IndexOf(this);
                        var totalQty = GetApplicableTotalDangerousGoodQuantity(TransportMode.Air);
                        while (childArticles.Count - 1 >= (++i))
                        {
                            var childArticle = childArticles[i];
                            var transpPro = childArticle.PackageStateAir == PackageState.CompositePacking ? childArticle.ChildArticleItems[0].TransportationProperty : childArticle.TransportationProperty;
                            if (childArticle.GetQuantityState(TransportMode.Air) != qs ||
                                transpPro.DangerousGoodAir.ID != transportionProperty.DangerousGoodAir.ID ||
                                transpPro.GetProperShippingName(TransportMode.Air) != transportionProperty.GetProperShippingName(TransportMode.Air) ||
                                transpPro.TechnicalName.English != transportionProperty.TechnicalName.English)
                            {
                                break;
                            }
                            if (childArticle.PackageStateAir == PackageState.InnerPacking)
                            {
                                totalQty += childArticle.GetApplicableTotalDangerousGoodQuantity(TransportMode.Air);
                                dgRow.QuantityAndTypeOfPacking = totalQty.ToString();
                                // Each merged item is counted so that the caller skips it.
                                SkipNextArticleItemsCounter++;
                            }
                            else
                            {
                                dgRow.QuantityAndTypeOfPacking += LINEFEED + childArticle.GetArticlePackagingShippingExpression(TransportMode, AppendPackageUnCode, 1);
                                SkipNextArticleItemsCounter++;
                            }
                        }
                    }
                }
                // The article reference goes before the dangerous-good row, only for modes up to
                // Sea and only when it is not empty.
                if (AppendArticleReference && TransportMode <= TransportMode.Sea)
                {
                    string reference = GetArticleReferenceExpression(TransportMode);
                    if (!string.IsNullOrEmpty(reference))
                        iall.Insert(0, new ShipmentInfoAdditionalText { Text = reference });
                }

                // Empty packaging not subject to regulation: road and rail clear the UN number and
                // packing group and use the packaging type's empty text as the name. Road also
                // sets transport category "4" with no tunnel code. Sea prefixes the UN column with
                // the empty-uncleaned text.
                if (Packaging.IsEmpty && qs == QuantityState.NotSubjectOfRegulation)
                {
                    if (TransportMode <= TransportMode.Rail)
                    {
                        dgRow.UnNumber = string.Empty;
                        dgRow.ProperShippingName = pCur.EmptyExpression.CurrentCulture.ToUpper();
                        dgRow.PackingGroup = string.Empty;
                        if (dgRow is ShipmentInfoDangerousGoodRoad)
                        {
                            ((ShipmentInfoDangerousGoodRoad)dgRow).TunnelRestrictionCode = string.Empty;
                            ((ShipmentInfoDangerousGoodRoad)dgRow).TransportCategory = "4";
                        }
                    }
                    else if (TransportMode == TransportMode.Sea)
                    {
                        dgRow.UnNumber = ResourcesBase.ShippingPaperText_EmptyUncleaned_Sea + ", " + dgRow.UnNumber;
                    }
                }
                else
                {
                    // ShippingPaperText_WaistExpression is prefixed when IsWaist is set, except on
                    // radioactive articles.
                    if (IsWaist && !IsRadioactive)
                    {
                        dgRow.ProperShippingName = ResourcesBase.ShippingPaperText_WaistExpression.ToUpper() + " " + dgRow.ProperShippingName;
                    }

                    // Excepted and limited quantity texts go on their own line above the UN
                    // number, for modes up to Sea. Rail puts the limited-quantity text above the
                    // hazard number instead, and air gets neither text here.
                    if (qs == QuantityState.ExceptedQuantity && TransportMode <= TransportMode.Sea)
                    {
                        dgRow.UnNumber = ResourcesBase.ShippingPaperText_ExceptedQuantityExpression + LINEFEED + dgRow.UnNumber;
                    }

                    if (qs == QuantityState.LimitedQuantity)
                    {
                        if (TransportMode == TransportMode.Rail)
                            ((ShipmentInfoDangerousGoodRail)dgRow).HazardNumber = ResourcesBase.ShippingPaperText_LimitedQuantityExpression + LINEFEED + ((ShipmentInfoDangerousGoodRail)dgRow).HazardNumber;
                        else if (TransportMode <= TransportMode.Sea)
                            dgRow.UnNumber = ResourcesBase.ShippingPaperText_LimitedQuantityExpression + LINEFEED + dgRow.UnNumber;
                    }

                    // Road: the exemption multiplier comes from the first child for composite
                    // packings. The row also gets the exemption value for the multiplied total and
                    // the total gross weight.
                    if (TransportMode == TransportMode.Road)
                    {
                        ShipmentInfoDangerousGoodRoad dgrRow = dgRow as ShipmentInfoDangerousGoodRoad;
                        ((ShipmentInfoDangerousGoodRoad)dgRow).ExemptionQuantityMultiplier = packageStates[(int)TransportMode.Road] == PackageState.CompositePacking ? ChildArticleItems[0].TransportationProperty.DangerousGoodRoad.ExemptionQuantityMultiplier.ToString() : transportionProperty.DangerousGoodRoad.ExemptionQuantityMultiplier.ToString();
                        dgrRow.ExemptionQuantity = GetTotalExemptionQuantityValue(Multiplier);
                        dgrRow.TotalGrossWeight = this.GetTotalQuantity(QuantityType.GrossWeight, TransportMode.Road).ToString();
                    }
                    else if (TransportMode == TransportMode.Sea)
                    {
                        // Flashpoints of -274 or lower count as absent. The lower one is printed
                        // when it is also at most UPPERLIMIT_FLASHPOINT. A range "lower - upper"
                        // is built whenever both exist, using the column's current text as its
                        // left side; example: 23 and 61 give "23 - 61".
                        if (HazardSubstance.LowerFlashpoint > -274m &&
                            HazardSubstance.LowerFlashpoint <= Substance<HazardSubstanceItem>.UPPERLIMIT_FLASHPOINT)
                        {
                            ((ShipmentInfoDangerousGoodSea)dgRow).Flashpoint = string.Format("{0:0.###}", HazardSubstance.LowerFlashpoint);
                        }
                        if (HazardSubstance.UpperFlashpoint > -274m &&
                            HazardSubstance.LowerFlashpoint > -274m)
                        {
                            ((ShipmentInfoDangerousGoodSea)dgRow).Flashpoint = string.Format("{0} - {1:0.###}", ((ShipmentInfoDangerousGoodSea)dgRow).Flashpoint, HazardSubstance.UpperFlashpoint);
                        }
                    }
                    else if (TransportMode == TransportMode.Air)
                    {
                        // Air: the packing instruction depends on the quantity state. A transport
                        // authorization approval fills the special provisions, and lithium battery
                        // mode IB overwrites them with "IB".
                        var dgrRow = dgRow as ShipmentInfoDangerousGoodAir;
                        dgrRow.PackingInstruction = transportionProperty.DangerousGoodAir.GetApplicablePackingInstruction(qs);
                        if (!string.IsNullOrEmpty(transportionProperty.TransportAuthorizationApproval))
                            dgrRow.SpecialProvisions = transportionProperty.TransportAuthorizationApproval;
                        if (IsLithiumBatteryShipmentModeIB)
                            dgrRow.SpecialProvisions = "IB";
                    }

                    // Road and rail: a liquid at 100 or more, or a solid at 240 or more, gets the
                    // hot text appended, unless the dangerous good's name already contains the
                    // heated or molten word. Example: a solid at 150 gets nothing, while a liquid
                    // at 150 gets the text.
                    if (transportionProperty.TransportTemperature >= 100 && TransportMode <= TransportMode.Rail)
                    {
                        if ((HazardSubstance.AggregationState == AggregationState.liquid && transportionProperty.TransportTemperature >= 100) ||
                            (HazardSubstance.AggregationState == AggregationState.solid && transportionProperty.TransportTemperature >= 240))
                        {
                            if (!(transportionProperty.DangerousGoods[(int)TransportMode].ProperShippingName.Contains(ResourcesBase.HeatedExpression.ToUpper()) ||
                            transportionProperty.DangerousGoods[(int)TransportMode].ProperShippingName.Contains(ResourcesBase.MoltenExpression.ToUpper())))
                            {
                                dgRow.ProperShippingName = dgRow.ProperShippingName + " " + ResourcesBase.ShippingPaperText_IsHot.ToUpper();
                            }
                        }
                    }
                    // Environmental text is added outside air when the property or the dangerous
                    // good is flagged. Road and rail skip it for UN numbers "3082" and "3077",
                    // while sea always adds its own text.
                    if (TransportMode != TransportMode.Air)
                    {
                        if (transportionProperty.IsEnvironmentallyHazardous || transportionProperty.DangerousGoods[(int)TransportMode].IsEnvironmentallyHazardous)
                        {
                            if (TransportMode <= TransportMode.Rail && (transportionProperty.DangerousGoods[(int)TransportMode].UnNumber != "3082" && transportionProperty.DangerousGoods[(int)TransportMode].UnNumber != "3077"))
                            {
                                dgRow.EnvironmentallyHazardous = ResourcesBase.ShippingPaperText_EhsExpression_Road_Rail.ToUpper();
                            }
                            else if (TransportMode == TransportMode.Sea)
                            {
                                dgRow.EnvironmentallyHazardous = ResourcesBase.ShippingPaperText_EhsExpression_Sea.ToUpper();
                            }
                        }
                    }

                    // Stabilized entries on road or sea replace the special provisions with the
                    // control temperature, then the emergency temperature on a new line. -274
                    // means a temperature is not set, so an emergency temperature without a
                    // control temperature stands alone.
                    if ((TransportMode == TransportMode.Road || TransportMode == TransportMode.Sea) &&
                        transportionProperty.DangerousGoods[(int)TransportMode].IsStabilized)
                    {
                        if (HazardSubstance?.StabilizedControlTemperature != -274m)
                            dgRow.SpecialProvisions = string.Format(ResourcesBase.ShippingPaperText_ControlTemperature, HazardSubstance.StabilizedControlTemperature);
                        if (HazardSubstance?.StabilizedEmergencyTemperature != -274m)
                            dgRow.SpecialProvisions = (HazardSubstance?.StabilizedControlTemperature != -274m ? dgRow.SpecialProvisions + LINEFEED : string.Empty) +
                                string.Format(ResourcesBase.ShippingPaperText_EmergencyTemperature, HazardSubstance.StabilizedEmergencyTemperature);
                    }

                    // Salvage packaging wording is appended to the environmental column outside
                    // air, after a comma when that column already has text. The
                    // pressure-receptacle wording is used when Packaging.IsPressureReceptacle is
                    // set.
                    if (TransportMode != TransportMode.Air && Packaging.IsSalvagePackaging)
                        dgRow.EnvironmentallyHazardous += (string.IsNullOrEmpty(dgRow.EnvironmentallyHazardous) ? string.Empty : ", ") +
                            (Packaging.IsPressureReceptacle ? ResourcesBase.ShippingPaperText_SalvagePressureReceptacleExpression.ToUpper() : ResourcesBase.ShippingPaperText_SalvagePackageExpression.ToUpper());

                    // Road and rail with class number "7": an extra text row lists the technical
                    // name as radionuclide, the substance form and the chemical form. Both forms
                    // are picked from semicolon-separated resource lists by enum value. It also
                    // lists the activity, the package category with white for "I" and yellow
                    // otherwise, and a non-zero transport index. Empty optional parts are left
                    // out, and the row is added only when text exists.
                    if (TransportMode <= TransportMode.Rail && transportionProperty.DangerousGoods[(int)TransportMode].Class.Number == "7")
                    {
                        var descriptionText = new StringBuilder();
                        if (!string.IsNullOrEmpty(transportionProperty.TechnicalName.Get(TransportMode)))
                            descriptionText.AppendLine(ResourcesBase.ShippingPaperText_Radionuclide + ": " + transportionProperty.TechnicalName.Get(TransportMode));
                        descriptionText.AppendLine(ResourcesBase.ShippingPaperText_SubstanceForm + ": " + ResourcesBase.ShippingPaperText_AggregationState.Split(';')[(int)HazardSubstance.AggregationState]);
                        descriptionText.AppendLine(ResourcesBase.ShippingPaperText_ChemicalForm + ": " + ResourcesBase.ShippingPaperText_ChemicalForms.Split(';')[(int)transportionProperty.ChemicalForm]);
                        if (!string.IsNullOrEmpty(transportionProperty.Activity))
                            descriptionText.AppendLine(ResourcesBase.ShippingPaperText_Activity + ": " + transportionProperty.Activity);
                        if (!string.IsNullOrEmpty(transportionProperty.PackageCategory))
                            descriptionText.AppendLine(ResourcesBase.ShippingPaperText_PackageCategory + ": " +
                                transportionProperty.PackageCategory + "-" +
                                (transportionProperty.PackageCategory == "I" ? ResourcesBase.ShippingPaperText_White.ToUpper() : ResourcesBase.ShippingPaperText_Yellow.ToUpper()));
                        if (transportionProperty.TransportIndex != 0)
                            descriptionText.AppendLine(
                                string.Format("{0}: {1}", ResourcesBase.ShippingPaperText_TransportIndex, transportionProperty.TransportIndex));

                        if (!string.IsNullOrEmpty(descriptionText.ToString()))
                        {
                            iall.Add(new ShipmentInfoAdditionalText()
                            {
                                Text = descriptionText.ToString().Trim(),
                            });
                        }
                    }
                }
            }
            else
            {
                // Container path. For overpacks, stb collects the child quantity entries and
                // stbNem the net explosive masses.
                if (packageStates[(int)TransportMode] == PackageState.Overpack)
                {
                    stb.Clear();
                }

                // Cleared whenever an all-packed-in-one article has a parent; only the air branch
                // below refills it.
                if (packageStates[(int)TransportMode] == PackageState.AllPackedInOne && ParentArticleItem != null)
                {
                    TotalQuantitesPerOverpackExpression = string.Empty;
                }

                for (int i = 0; i < ChildArticleItems.Count; ++i)
                {
                    ArticleItem childArticleItem = ChildArticleItems[i];
                    int skipCounter;
                    // Children are multiplied by this article's CountOfArticles, except in air
                    // all-packed-in-one, where they are listed per package with multiplier 1. This
                    // call's own Multiplier is not forwarded.
                    var shipmentInfoRows = childArticleItem.GetShipmentInfoRows(TransportMode, out skipCounter, AppendPackageUnCode, AppendArticleReference,
                        TransportMode == TransportMode.Air && packageStates[(int)TransportMode] == PackageState.AllPackedInOne ? 1 : CountOfArticles);
                    if (TransportMode == TransportMode.Air && packageStates[(int)TransportMode] == PackageState.AllPackedInOne)
                    {
                        // Each child dangerous-good row's quantity text is parsed back with
                        // Quantity.FromString and multiplied by CountOfArticles for the parent's
                        // per-overpack text.
                        foreach (var shipmentInfoRow in shipmentInfoRows)
                        {
                            if (shipmentInfoRow is ShipmentInfoDangerousGood && (ParentArticleItem != null))
                                TotalQuantitesPerOverpackExpression += (TotalQuantitesPerOverpackExpression.Length > 0 ? ", " : string.Empty) +
                                    (CountOfArticles * Quantity.FromString(((ShipmentInfoDangerousGood)shipmentInfoRow).QuantityAndTypeOfPacking)).ToString();
                        }
                        // Adds the Q value of the child and of the siblings it merged, advancing i
                        // past those siblings so each is counted once.
                        allpackedInOneQuantityValue += childArticleItem.GetAllPackedInOneQuantityValue(qs);
                        while (skipCounter > 0)
                        {
                            allpackedInOneQuantityValue += ChildArticleItems[++i].GetAllPackedInOneQuantityValue(qs);
                            skipCounter--;
                        }
                    }

                    iall.AddRange(shipmentInfoRows);
                    // For an overpack, leaf and composite children contribute their total,
                    // followed by " G" when the net quantity is gross. Deeper containers
                    // contribute their prepared per-overpack expression.
                    if (packageStates[(int)TransportMode] == PackageState.Overpack)
                    {
                        if (childArticleItem.PackageStates[(int)TransportMode] <= PackageState.CompositePacking)
                        {
                            stb.Append((stb.Length > 0 ? ", " : string.Empty) + childArticleItem.GetApplicableTotalDangerousGoodQuantity(TransportMode).ToString() +
                                (childArticleItem.IsNetQuantityGross(TransportMode) ? " G" : string.Empty));
                        }
                        else
                        {
                            stb.Append(childArticleItem.TotalQuantitesPerOverpackExpression);
                        }
                        // Net explosive mass totals are collected only for children that require
                        // them.
                        if (childArticleItem.IsNetExplosiveMassRequired(TransportMode))
                        {
                            stbNem.Append((stbNem.Length > 0 ? ", " : string.Empty) + childArticleItem.GetTotalQuantity(QuantityType.NetExplosiveMass, TransportMode).ToString());
                        }

                    }
                }

                //Sonderzeileninfo
                if (TransportMode <= TransportMode.Sea)
                {
                    // Road, rail and sea: composite and all-packed-in-one articles end with their
                    // packaging expression as extra text, and overpacks with the contained-in row
                    // for their mode. Sea composite packings arrive here because the
                    // dangerous-good path excludes them for sea.
                    if (packageStates[(int)TransportMode] == PackageState.CompositePacking || packageStates[(int)TransportMode] == PackageState.AllPackedInOne)
                    {
                        iall.Add(new ShipmentInfoAdditionalText()
                        {
                            Text = GetArticlePackagingShippingExpression(TransportMode, AppendPackageUnCode, Multiplier) ?? ""
                        });
                    }

                    if (packageStates[(int)TransportMode] == PackageState.Overpack)
                    {
                        if (TransportMode == TransportMode.Sea)
                        {
                            iall.Add(this.GetShipmentInfoRowOverpackSea());
                        }
                        else
                        {
                            iall.Add(this.GetShipmentInfoRowOverpackRoadAndRail());
                        }
                    }
                }
                else
                {
                    // Packstuecke für den Lufttransport einem gemische Packstuek
                    if (packageStates[(int)TransportMode] == PackageState.AllPackedInOne)
                    {
                        // Air: all-packed-in-one ends with the packaging line and the rounded Q
                        // value; overpacks end with a line built from the collected totals.
                        iall.Add(this.GetShipmentInfoRowAllPackedInOneSeaAir(TransportMode, AppendPackageUnCode, RoundUp(allpackedInOneQuantityValue)));
                    }

                    if (packageStates[(int)TransportMode] == PackageState.Overpack)
                    {
                        iall.Add(this.GetShipmentInfoRowOverpackAir(stb, stbNem));
                    }
                }
            }
            return iall;
        }

        /// <summary>
        /// Builds the one-package expression, adds " x n" when there is more than one package, a
        /// full stop in air, and in air the Q line when required. Example: 2 packages give
        /// "&lt;expression&gt; x 2." followed by "Q = " and the value as rounded by
        /// DangerousGoodAir.
        /// </summary>
        private IShipmentInfo GetShipmentInfoRowAllPackedInOneSeaAir(TransportMode TransportMode, bool AppendPackageUnCode, decimal AllPackedInOneQuantityValue)
        {
            StringBuilder stb = new StringBuilder(GetArticlePackagingShippingExpression(TransportMode, AppendPackageUnCode, 1) ?? "");
            if (CountOfArticles > 1)
                stb.Append(string.Format(" x {0}", CountOfArticles));
            if (TransportMode == TransportMode.Air)
                stb.Append(".");
            if (TransportMode == TransportMode.Air && IsAllPackedInOneQuantityValueRequired)
                stb.Append(string.Format("\r\nQ = {0}", DangerousGoodAir.RoundAllPackedInOneQuantityValue(AllPackedInOneQuantityValue)));
            return new ShipmentInfoAdditionalText()
            {
                Text = $"{stb}"
            };
        }

        /// <summary>
        /// Contained-in wording, package count and overpack wording, followed by the type and
        /// marking suffix using road naming, which is the current-culture name.
        /// </summary>
        private IShipmentInfo GetShipmentInfoRowOverpackRoadAndRail()
        {
            ShipmentInfoAdditionalText siaOverpack = new ShipmentInfoAdditionalText();
            siaOverpack.Text = string.Format("{0} {1} {2}{3}", ResourcesBase.ShippingPaperText_ContainedIn_Road_Rail, CountOfArticles, ResourcesBase.ShippingPaperText_Overpack_Road_Rail, this.GetTypeAndMarking(TransportMode.Road));
            return siaOverpack;
        }

        /// <summary>
        /// Same layout as the road and rail row, with the sea wording and the English packaging
        /// name.
        /// </summary>
        private IShipmentInfo GetShipmentInfoRowOverpackSea()
        {
            ShipmentInfoAdditionalText siaOverpack = new ShipmentInfoAdditionalText();
            siaOverpack.Text = string.Format("{0} {1} {2}{3}", ResourcesBase.ShippingPaperText_ContainedIn_Sea, CountOfArticles, ResourcesBase.ShippingPaperText_Overpack_Sea, this.GetTypeAndMarking(TransportMode.Sea));
            return siaOverpack;
        }

        /// <summary>
        /// Returns "\r\n(type, marking)" with whichever parts exist: type "Box" and marking "M"
        /// give "\r\n(Box, M)", a marking alone gives "\r\n(M)", and neither gives an empty string.
        /// Road and rail use the current-culture type name, other modes the English one.
        /// </summary>
        private string GetTypeAndMarking(TransportMode TransportMode)
        {
            StringBuilder r = new StringBuilder();
            var culture = TransportMode <= TransportMode.Rail ? (Packaging).Type.CurrentCulture : (Packaging).Type.English;
            if (!string.IsNullOrEmpty(culture))
            {
                r.Append(value: "\r\n(" + culture);
            }
            if (!string.IsNullOrEmpty(Packaging.MarkedIdentification))
            {
                if (string.IsNullOrEmpty(r.ToString()))
                {
                    r.Append(value: "\r\n(");
                }
                else
                {
                    r.Append(", ");
                }
                r.Append(Packaging.MarkedIdentification ?? "");
            }
            if (!string.IsNullOrEmpty(r.ToString()))
            {
                r.Append(")");
            }
            return r.ToString();
        }

        /// <summary>
        /// With more than one overpack the text adds " x n", the marking and "Total quantity per
        /// overpack". With a single overpack it adds the marking and "Total quantity" only when a
        /// marking exists. The NEQ line follows the same rule and appears only when some child
        /// reported a net explosive mass.
        /// </summary>
        private IShipmentInfo GetShipmentInfoRowOverpackAir(StringBuilder TotalQuantityPerOverpackExpression, StringBuilder TotalNetExplosiveMassPerOverpackExpression)
        {
            StringBuilder value = new StringBuilder(ResourcesBase.ShippingPaperText_OverpackUsed_Air);
            if (CountOfArticles > 1)
            {
                value.Append(string.Format(" x {0}\r\n{1}\r\nTotal quantity per overpack {2}", CountOfArticles, Packaging.MarkedIdentification, TotalQuantityPerOverpackExpression.ToString()));
            }
            else if (!string.IsNullOrEmpty(Packaging.MarkedIdentification))
            {
                value.Append(" " + Packaging.MarkedIdentification + "\r\nTotal quantity " + TotalQuantityPerOverpackExpression.ToString());
            }

            if (!string.IsNullOrEmpty(TotalNetExplosiveMassPerOverpackExpression.ToString()))
            {
                if (CountOfArticles > 1)
                {
                    value.Append("\r\nTotal NEQ per overpack " + TotalNetExplosiveMassPerOverpackExpression.ToString());
                }
                else if (!string.IsNullOrEmpty(Packaging.MarkedIdentification))
                {
                    value.Append("\r\nTotal NEQ " + TotalNetExplosiveMassPerOverpackExpression.ToString());
                }
            }

            return new ShipmentInfoAdditionalText { Text = value.ToString() };
        }

        /// <summary>
        /// Checks road, rail, sea and air in that order; the first link set wins, and null is
        /// returned when none is set.
        /// </summary>
        public IShippingPaper GetParentShippingPaper()
        {
            if (this.ShippingPaperRoad != null) return this.ShippingPaperRoad;
            if (this.ShippingPaperRail != null) return this.ShippingPaperRail;
            if (this.ShippingPaperSea != null) return this.ShippingPaperSea;
            if (this.ShippingPaperAir != null) return this.ShippingPaperAir;
            return null;
        }

        /// <summary>
        /// Sets only the link that matches the runtime type and leaves the others as they are. Any
        /// other value, including null, reaches the air branch, where as yields null and clears
        /// ShippingPaperAir.
        /// </summary>
        public void SetParentShippingPaper(IShippingPaper ParentShippingPaper)
        {
            if (ParentShippingPaper is ShippingPaperRoad)
            {
                ShippingPaperRoad = ParentShippingPaper as ShippingPaperRoad;
                return;
            }
            if (ParentShippingPaper is ShippingPaperRail)
            {
                ShippingPaperRail = ParentShippingPaper as ShippingPaperRail;
                return;
            }
            if (ParentShippingPaper is ShippingPaperSea)
            {
                ShippingPaperSea = ParentShippingPaper as ShippingPaperSea;
                return;
            }
            else ShippingPaperAir = ParentShippingPaper as ShippingPaperAir;
        }

        /// <summary>
        /// Empty when neither an article number nor a current-culture name exists. Otherwise it is
        /// "Article:" (literal English for sea, the resource text elsewhere) followed by the parts
        /// present, for example "Article: A1 Paint".
        /// </summary>
        public string GetArticleReferenceExpression(TransportMode TransportMode)
        {
            if (string.IsNullOrEmpty(ArticleNumber) && string.IsNullOrEmpty(Name.CurrentCulture)) return string.Empty;
            return (TransportMode == TransportMode.Sea ? "Article" : ResourcesBase.ShippingPaperText_Article) + ":" +
                (!string.IsNullOrEmpty(ArticleNumber) ? " " + ArticleNumber : string.Empty) + (!string.IsNullOrEmpty(Name.CurrentCulture) ? " " + Name.CurrentCulture : string.Empty);
        }

        /// <summary>
        /// Builds count, packaging and quantity text. Sea inner packings start with the
        /// inner-packing wording; all-packed-in-one articles on road and rail, and composite or
        /// all-packed-in-one articles on sea, start with the contained-in wording. Air
        /// all-packed-in-one uses a fixed text. The rest use the plain count, multiplied by
        /// Multiplier except in air.
        /// </summary>
        public string GetArticlePackagingShippingExpression(TransportMode TransportMode, bool AppendPackagingUnCode = false, int Multiplier = 1)
        {
            StringBuilder stb = new StringBuilder();
            // Sea forces the packaging UN code for every state except InnerPacking and Overpack.
            AppendPackagingUnCode = AppendPackagingUnCode
                || (packageStates[(int)TransportMode] != PackageState.InnerPacking && packageStates[(int)TransportMode] != PackageState.Overpack) && (TransportMode == TransportMode.Sea);

            if ((TransportMode == TransportMode.Sea) && (packageStates[(int)TransportMode] == PackageState.InnerPacking))
            {
                stb.Append(string.Format("{0} {1}", ResourcesBase.ShippingPaperText_InnerPacking_Sea, Multiplier * CountOfArticles));
            }
            else if ((TransportMode <= TransportMode.Rail && packageStates[(int)TransportMode] == PackageState.AllPackedInOne) ||
                (TransportMode == TransportMode.Sea && (packageStates[(int)TransportMode] == PackageState.CompositePacking || packageStates[(int)TransportMode] == PackageState.AllPackedInOne)))
            {
                if (TransportMode == TransportMode.Sea)
                {
                    stb.Append(string.Format("{0} {1}", ResourcesBase.ShippingPaperText_ContainedIn_Sea, Multiplier * CountOfArticles));
                }
                else
                {
                    stb.Append(string.Format("{0} {1}", ResourcesBase.ShippingPaperText_ContainedIn_Road_Rail, Multiplier * CountOfArticles));
                }
            }
            else if (TransportMode == TransportMode.Air && packageStates[(int)TransportMode] == PackageState.AllPackedInOne)
            {
                stb.Append(ResourcesBase.ShippingPaperText_AllPackedInOne ?? "");
            }
            else if (TransportMode <= TransportMode.Sea)
            {
                stb.Append(string.Format("{0}", Multiplier * CountOfArticles));
            }
            else
            {
                stb.Append(string.Format("{0}", CountOfArticles));
            }

            // The packaging expression gets a multiplier unless the article is all-packed-in-one
            // or only one package results. Example: Multiplier 2 with CountOfArticles 1 gives two
            // packages, so the multiplier is appended.
            var appendMultiplier = packageStates[(int)TransportMode] != PackageState.AllPackedInOne && Multiplier * CountOfArticles > 1;
            var shippingExpression = Packaging.GetShippingExpression(TransportMode, appendMultiplier, packageStates[(int)TransportMode], AppendPackagingUnCode);

            if (!string.IsNullOrEmpty(shippingExpression))
                stb.Append(" " + shippingExpression);

            // Road and rail all-packed-in-one lines carry no quantity, and empty packaging never
            // gets one.
            if (TransportMode <= TransportMode.Rail && packageStates[(int)TransportMode] == PackageState.AllPackedInOne)
            {
                //nothing to do
            }
            else
            {
                if (!Packaging.IsEmpty)
                {
                    stb.Append(GetQuantityShippingExpression(TransportMode, Multiplier));
                }
            }
            return stb.ToString();
        }

        /// <summary>
        /// Quantity text for states up to AllPackedInOne; overpacks get an empty string.
        /// </summary>
        private string GetQuantityShippingExpression(TransportMode TransportMode, int Multiplier = 1)
        {
            StringBuilder stb = new StringBuilder();

            if (packageStates[(int)TransportMode] <= PackageState.AllPackedInOne)
            {
                if (TransportMode <= TransportMode.Rail)
                {
                    var qs = GetQuantityState(TransportMode);

                    // Road and rail: the per-article " x q" part is shown unless an entered total
                    // is used, but composite packings above limited quantity still show it.
                    // Limited-quantity inner packings then show the total gross weight. All others
                    // show the total dangerous-good quantity and, when required, the total net
                    // explosive mass, each on a new line and scaled by Multiplier.
                    if (!IsTotalQuantity || (IsTotalQuantity && packageStates[(int)TransportMode] == PackageState.CompositePacking && qs > QuantityState.LimitedQuantity))
                        stb.Append(string.Format(" x {0}", GetApplicableDangerousGoodQuantityPerArticle(TransportMode)));

                    if (qs == QuantityState.LimitedQuantity && packageStates[(int)TransportMode] == PackageState.InnerPacking)
                        stb.Append(string.Format("{0}{1}: {2}", LINEFEED, ResourcesBase.ShippingPaperText_TotalGrossWeight, Multiplier * GetTotalQuantity(QuantityType.GrossWeight, TransportMode)));
                    else
                    {
                        stb.Append(string.Format("{0}{1}: {2}", LINEFEED, ResourcesBase.ShippingPaperText_TotalExpression, Multiplier * GetApplicableTotalDangerousGoodQuantity(TransportMode)));
                        if (IsNetExplosiveMassRequired(TransportMode))
                        {
                            stb.Append(string.Format("{0}{1} {2}: {3}", LINEFEED, ResourcesBase.ShippingPaperText_TotalExpression, ResourcesBase.ShippingPaperText_NemExpression, Multiplier * GetTotalQuantity(QuantityType.NetExplosiveMass, TransportMode)));
                        }
                    }
                }
                else if (TransportMode == TransportMode.Sea)
                {
                    // Sea: leaves without an entered total show a positive per-article quantity,
                    // followed by the per-type lines.
                    if (!IsTotalQuantity && PackageStateSea < PackageState.CompositePacking)
                    {
                        if (GetApplicableDangerousGoodQuantityPerArticle(TransportMode)?.Number > decimal.Zero)
                            stb.Append(string.Format(" x {0}", GetApplicableDangerousGoodQuantityPerArticle(TransportMode)));
                    }

                    stb.Append(this.GetAllQuantityTypeShippingExpressionsSea(Multiplier));
                }
                else if (packageStates[(int)TransportMode] < PackageState.AllPackedInOne)
                {
                    // Air below AllPackedInOne: the per-article quantity follows the road rule,
                    // except that composite packings always show it, and for composites the " G"
                    // test uses the first child. A positive net explosive mass per article adds an
                    // NEQ line, with "per package" when there is more than one package.
                    if (!IsTotalQuantity || (IsTotalQuantity && PackageStateAir == PackageState.CompositePacking))
                        stb.Append(string.Format(" x {0}", GetApplicableDangerousGoodQuantityPerArticle(TransportMode)));

                    if (PackageStateAir == PackageState.CompositePacking)
                        stb.Append(ChildArticleItems[0].IsNetQuantityGross(TransportMode) ? " G" : string.Empty);
                    else
                        stb.Append(IsNetQuantityGross(TransportMode) ? " G" : string.Empty);

                    var NEM = GetQuantityPerArticle(QuantityType.NetExplosiveMass, TransportMode);
                    if (NEM.Number > decimal.Zero)
                    {
                        stb.Append("\r\nNEQ");
                        if (CountOfArticles > 1)
                        {
                            stb.Append(" per package");
                        }
                        stb.Append($" {NEM}");
                    }
                }
            }

            return stb.ToString();
        }

        /// <summary>
        /// Goes through each QuantityType and skips zero quantities. Inner packings list the types
        /// other than net volume and the applicable type per article, adding " each" when there are
        /// several and the English packaging type. Types that fail that test, and other
        /// non-overpack states from SinglePacking up, list totals times Multiplier. Labels come
        /// from a semicolon-separated resource indexed by enum value.
        /// </summary>
        private string GetAllQuantityTypeShippingExpressionsSea(int Multiplier)
        {
            StringBuilder stb = new StringBuilder();
            foreach (QuantityType quantityType in Enum.GetValues(typeof(QuantityType)))
            {
                if ((quantityType != QuantityType.NetVolume) && (quantityType != GetApplicableDangerousGoodQuantityType(TransportMode.Sea)) && (PackageStateSea == PackageState.InnerPacking))
                {
                    Quantity q = GetQuantityPerArticle(quantityType, TransportMode.Sea);
                    if (q.Number > decimal.Zero)
                    {
                        stb.Append(string.Format("{0}{1}: {2}", LINEFEED, ResourcesBase.ShippingPaperText_QuantityExpressions.Split(';')[(int)quantityType], q));
                        if (CountOfArticles > 1) stb.Append(" each");
                        if (!string.IsNullOrEmpty(Packaging.Type.English) && PackageStateSea == PackageState.InnerPacking) stb.Append(" " + Packaging.Type.English);
                    }

                }
                else if ((PackageStateSea >= PackageState.SinglePacking) &&
                    (PackageStateSea != PackageState.Overpack))
                {
                    Quantity q = Multiplier * GetTotalQuantity(quantityType, TransportMode.Sea).Copy();
                    if (q.Number > decimal.Zero)
                        stb.Append(string.Format("{0}{1} {2}: {3}", LINEFEED, ResourcesBase.ShippingPaperText_TotalExpression, ResourcesBase.ShippingPaperText_QuantityExpressions.Split(';')[(int)quantityType], q));
                }
            }

            return stb.ToString();
        }

        /// <summary>
        /// Recurses into the children first. When this article's entry changes, it flips the
        /// matching bit with XOR through the UseQuantityRule setter, which raises its notification
        /// and rewrites the list from the mask. Example: the rule at index 1 set to false with mask
        /// 15 gives 13. UseQuantityRules is notified only when the entry changed.
        /// </summary>
        public void SetUseQuantityRule(QuantityRule QuantityRule, bool Value)
        {
            if (HasChildArticles)
            {
                foreach (var childArticleItem in ChildArticleItems)
                {
                    childArticleItem.SetUseQuantityRule(QuantityRule, Value);
                }
            }

            if (useQuantityRules[(int)QuantityRule] != Value)
            {
                useQuantityRules[(int)QuantityRule] = Value;
                var bit = (byte)(1 << (int)QuantityRule);
                if (((UseQuantityRule & bit) != 0) != Value)
                {
                    UseQuantityRule ^= bit;
                }
                NotifyPropertyChanged("UseQuantityRules");
            }
        }

        /// <summary>
        /// Lists articles that have a ClientId. Each entry's filter text is the lower-cased article
        /// number, name and both descriptions joined together, and the filter is matched
        /// case-insensitively as a substring, so an empty filter matches every entry. All entries
        /// are built before the filter is applied.
        /// </summary>
        public static List<ArticleItemListEntry> GetViewableEntries(string Filter = "")
        {
            return GetList().Where(articleItem => articleItem.ClientId.HasValue).Select(articleItem => new ArticleItemListEntry
            {
                ID = articleItem.ID,
                Filter = articleItem.ArticleNumber.ToLower() + articleItem.Name.CurrentCulture.ToLower() + articleItem.Description1.CurrentCulture.ToLower() + articleItem.Description2.CurrentCulture.ToLower(),
                ArticleNumber = articleItem.ArticleNumber,
                Name = articleItem.Name.CurrentCulture,
                Description1 = articleItem.Description1.CurrentCulture,
                Description2 = articleItem.Description2.CurrentCulture,
            }).ToList().Where(articleItem => articleItem.Filter.Contains(Filter.ToLower())).ToList();
        }

        /// <summary>
        /// Starts as an empty list, so Count checks work on a new article.
        /// </summary>
        private List<ArticleItem> childArticleItems = new List<ArticleItem>();

        private string articleNumber = string.Empty;
        private string msdsFilePath = string.Empty;
        private string emergencyPhoneNumber = string.Empty;
        /// <summary>
        /// Taken from the current culture when the object is created.
        /// </summary>
        private string countryOfOriginEnglishName = Country.GetFromCurrentCulture().EnglishName;
        private string totalQuantitesPerOverpackExpression = string.Empty;
        /// <summary>
        /// Defaults to one package.
        /// </summary>
        private int countOfArticles = 1;

        /// <summary>
        /// One state per TransportMode, indexed by (int)TransportMode; all four entries start as
        /// SinglePacking.
        /// </summary>
        private List<PackageState> packageStates = new List<PackageState> { PackageState.SinglePacking, PackageState.SinglePacking, PackageState.SinglePacking, PackageState.SinglePacking };
        /// <summary>
        /// Capacity is the number of QuantityRule names, and the list holds three true entries, so
        /// indexes 0 to 2 are valid.
        /// </summary>
        private List<bool> useQuantityRules = new List<bool>(Enum.GetNames(typeof(QuantityRule)).Length) { true, true, true };
        /// <summary>
        /// Mask 15 sets the low four bits, so bits 0 to 2 agree with the three true entries.
        /// </summary>
        private byte useQuantityRule = 1 + 2 + 4 + 8;

        private int? clientId;
        private int? shippingPaperRoadId;
        private ShippingPaperRoad shippingPaperRoad;
        private int? shippingPaperRailId;
        private ShippingPaperRail shippingPaperRail;
        private int? shippingPaperSeaId;
        private ShippingPaperSea shippingPaperSea;
        private int? shippingPaperAirId;
        private ShippingPaperAir shippingPaperAir;
        private int? parentArticleItemId;
        private ArticleItem parentArticleItem;
        private int nameId;
        private LanguageStringClient4 name;
        private int description1Id;
        private LanguageStringClient4 description1;
        private int description2Id;
        private LanguageStringClient4 description2;
        private int? msdsSupplierId;
        private Address msdsSupplier;
        private double expiringPeriod;
        private int expiringTimePeriodStringId;
        private LanguageStringClient4 expiringTimePeriodString;
        private int hazardSubstanceId;
        private HazardSubstanceItem hazardSubstance;
        private int transportationPropertyId;
        private TransportationProperty transportationProperty;
        private bool isRadioactive;
        private int totalQuantitiesId;
        private QuantitySet totalQuantities;
        private bool isTotalQuantity;
        private int packagingId;
        private Packaging packaging;
        private bool isEmpty;
        private bool isAllPackedInOneQuantityValueRequired = false;

        /// <summary>
        /// The setters keep these two flags from both being true.
        /// </summary>
        private bool isUsedAsCoolingSubstance = false;
        private bool isUsedAsConditioningSubstance = false;

        private bool isWaist;
    }
}
