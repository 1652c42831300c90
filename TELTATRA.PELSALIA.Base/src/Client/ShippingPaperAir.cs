/*
 * Models an air dangerous-goods shipping paper: departure and destination ports, air waybill,
 * emergency number, signatory, and cargo-only, road and multimodal flags, layered on the shared
 * shipping paper base. Each setter stores a value only when it differs from the current one and
 * then raises a change notification, so repeated assignments stay silent. The article item hooks
 * run the base hook first and then recompute IsCargoAricraftOnly from the whole item list, which
 * keeps the flag in step with every add, remove or list change. The protected overrides fill
 * template placeholders such as #Shipper or #AirWaybillNumber with this paper's values.
 * GetViewableEntries builds a filtered summary list of all stored air papers.
 */
using System;
using System.Collections.Generic;
using TELTATRA.PELSALIA.Base.Properties;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using System.Linq;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Client
{
    /** 
     * This class holds information about a dangerous good air shipping paper.
     */
    public class ShippingPaperAir : ShippingPaper<ShippingPaperAir>, IShippingPaper
    {

        // Mapped Fields used





        private string portOfDeparture = string.Empty;

        /** 
        * Gets or sets the PortOfDeparture.
        */
        public string PortOfDeparture
        {
            get => portOfDeparture;
            set
            {
                // The comparison is ordinal, so a change in letter case alone, such as "fra" to
                // "FRA", counts as a change and notifies; null and empty also count as different
                // values.
                if (string.Equals(portOfDeparture, value, StringComparison.Ordinal)) return;
                portOfDeparture = value;
                NotifyPropertyChanged(nameof(PortOfDeparture));
            }
        }


        /// <summary>
        /// Starts as an empty string rather than null, so a paper whose port was never set hands an
        /// empty string to the template replacement.
        /// </summary>
        private string portOfDestination = string.Empty;

        /** 
        * Gets or sets the PortOfDestination.
        */
        public string PortOfDestination
        {
            get => portOfDestination;
            set
            {
                if (string.Equals(portOfDestination, value, StringComparison.Ordinal)) return;
                portOfDestination = value;
                NotifyPropertyChanged(nameof(PortOfDestination));
            }
        }


        private string airWaybill = string.Empty;

        /** 
        * Gets or sets the AirWaybill.
        */
        public string AirWaybill
        {
            get => airWaybill;
            set
            {
                // Same ordinal check as the port setters: any character difference, including
                // case, replaces the stored waybill and raises the notification.
                if (string.Equals(airWaybill, value, StringComparison.Ordinal)) return;
                airWaybill = value;
                NotifyPropertyChanged(nameof(AirWaybill));
            }
        }


        private string emergencyTelephoneNumber = string.Empty;

        /** 
        * Gets or sets the EmergencyTelephoneNumber.
        */
        public string EmergencyTelephoneNumber
        {
            get => emergencyTelephoneNumber;
            set
            {
                // An empty number here later drops the whole emergency contact line from the
                // additional handling text.
                if (string.Equals(emergencyTelephoneNumber, value, StringComparison.Ordinal)) return;
                emergencyTelephoneNumber = value;
                NotifyPropertyChanged(nameof(EmergencyTelephoneNumber));
            }
        }


        private string signatoryName = string.Empty;

        /** 
        * Gets or sets the SignatoryName.
        */
        public string SignatoryName
        {
            get => signatoryName;
            set
            {
                // The signatory is printed upper-cased in the handling text and as-is for
                // #SignatoryName; this setter stores the text unchanged.
                if (string.Equals(signatoryName, value, StringComparison.Ordinal)) return;
                signatoryName = value;
                NotifyPropertyChanged(nameof(SignatoryName));
            }
        }


        private bool isCargoAircraftOnly;

        /** 
        * Gets or sets the IsCargoAricraftOnly.
        */
        public bool IsCargoAricraftOnly
        {
            get => isCargoAircraftOnly;
            set
            {
                // Normally driven by SetCargoAircraftOnly after item changes rather than set by
                // hand, so a manual value lasts only until the next item hook runs.
                if (isCargoAircraftOnly == value) return;
                isCargoAircraftOnly = value;
                // The notification uses a string literal rather than nameof, so renaming the
                // property means changing this literal as well.
                NotifyPropertyChanged("IsCargoAricraftOnly");
            }
        }


        private bool includeRoadShipment;

        /** 
        * Gets or sets the IncludeRoadShipment.
        */
        public bool IncludeRoadShipment
        {
            get => includeRoadShipment;
            set
            {
                if (includeRoadShipment == value) return;
                includeRoadShipment = value;
                NotifyPropertyChanged("IncludeRoadShipment");
            }
        }



        private bool isMultimodalShippingPaper;

        /** 
        * Gets or sets the IsMultiModalShippingPaper.
        */
        public bool IsMultimodalShippingPaper
        {
            get => isMultimodalShippingPaper;
            set
            {
                if (isMultimodalShippingPaper == value) return;
                isMultimodalShippingPaper = value;
                // A string literal again; it must match the property name exactly for bound
                // listeners to react.
                NotifyPropertyChanged("IsMultimodalShippingPaper");
            }
        }


        // Extra Fields used




        private ShippingPaperRoad shippingPaperRoad;

        /** 
        * Gets or sets the ShippingPaperRoad.
        */
        [NotMapped]
        [DoNotCopy]
        public ShippingPaperRoad ShippingPaperRoad
        {
            get => shippingPaperRoad;
            set
            {
                // Equals compares by reference unless the road paper type overrides it, so
                // assigning the same instance again does not notify.
                if (Equals(shippingPaperRoad, value)) return;
                shippingPaperRoad = value;
                NotifyPropertyChanged("ShippingPaperRoad");
            }
        }


        /** 
        * Returns a new <see cref="ShippingPaperAir"/> with default values.
        */
        public static ShippingPaperAir GetNew()
        {
            // Each new paper gets its own fresh string entities for name, description and title,
            // plus the default layout for air transport.
            return new ShippingPaperAir
            {
                Name = EntityObject<ShippingPaperString>.GetNew(),
                Description = EntityObject<ShippingPaperString>.GetNew(),
                Title = EntityObject<ShippingPaperString>.GetNew(),
                Layout = ShippingPaperLayout.GetDefault(TransportMode.Air)
            };
        }

        /** 
         * Gets called after an <see cref="ArticleItem"/> was added.
         *
         * @param NewArticleItem The added <see cref="ArticleItem"/>
         */
        public override void OnAfterArticleItemAdded(ArticleItem NewArticleItem)
        {
            // The base hook runs first; then the cargo-only flag is recomputed over every item,
            // not just the one added.
            base.OnAfterArticleItemAdded(NewArticleItem);
            SetCargoAircraftOnly();
        }

        /** 
         * Gets called after the List of <see cref="ArticleItem"/>s was changed.
         */
        public override void OnAfterArticleItemsChanged()
        {
            // After any list change, the flag is rebuilt from the full current list.
            base.OnAfterArticleItemsChanged();
            SetCargoAircraftOnly();
        }

        /// <summary>
        /// Takes no item, so the flag is recomputed from whatever items remain after the removal.
        /// </summary>
        public override void OnAfterArticleItemRemoved()
        {
            base.OnAfterArticleItemRemoved();
            SetCargoAircraftOnly();
        }

        public int GetCountOfOverpackItems()
        { 
            // Reads the list once into a local so that the null check and the count use the same
            // list.
            var items = ArticleItems;

            // A paper without an item list counts zero overpacks instead of throwing.
            if(items == null)
            {
                return 0;
            }

            // Counts items whose packaging is flagged as an overpack; for example, three items
            // with one overpack give 1.
            return items
            .Where(articleItems => articleItems.Packaging.IsOverpack)
            .Count();
        }

        /** 
         * Sets Bool to true if an <see cref="ArticleItem"/> has CargoAircraftOnly quantity.
         */
        private void SetCargoAircraftOnly()
        {
            // Resets the flag to false before scanning, so removing the last cargo-only item
            // clears it; an empty list leaves it false.
            IsCargoAricraftOnly = false;
            foreach (ArticleItem item in ArticleItems)
            {
                if (item.GetQuantityState(TransportMode.Air) == QuantityState.CargoAircraftOnly)
                {
                    IsCargoAricraftOnly = true;
                    // Stops at the first cargo-only item, since one such item is enough to set the
                    // flag.
                    return;
                }
            }
        }

        // json shippingpaper template fields 
        protected override string ReplaceStaticHeaderTextReferences(string Text)
        {
            // The template carries the escaped two-character pairs backslash-r and backslash-n,
            // not real line breaks, so they are turned into LINEFEED before the other placeholders
            // are filled.
            if (Text.Contains("\\r\\n")) Text = Text.Replace("\\r\\n", LINEFEED);
            Text = Text.Replace("#Shipper", ShipperText);
            Text = Text.Replace("#Consignee", ConsigneeText);
            Text = Text.Replace("#PortOfDeparture", PortOfDeparture);
            Text = Text.Replace("#PortOfDestination", PortOfDestination);
            Text = Text.Replace("#AirWaybillNumber", AirWaybill);
            Text = Text.Replace("#Reference", Reference);
            
            return Text;
        }
        protected override string ReplaceDangerousGoodDataTextReferences(string Text, int ShippingPaperItemIndex, int ShippingPaperItemLineIndex = 0)
        {
            if (Text.StartsWith(DATA_COLUMN_EXPRESSION))
            {
                // elem is the data column expression plus the one character after it, and the
                // integer taken from that character selects the column inside the data row.
                var elem = GetSubstringWithOneMoreCharacter(Text, DATA_COLUMN_EXPRESSION);
                int variableIndex = GetSingleDigitIntFromLastChar(elem);
                
                // GetShippingPaperDataRows needs this out argument, but the count it returns is
                // not used here.
                int counterToNoUse;

                // The rows are rebuilt for the item at ShippingPaperItemIndex on every call; the
                // line index then picks the row and variableIndex picks the cell that replaces
                // elem.
                Text = Text.Replace(
                         elem, Layout.GetShippingPaperDataRows(ArticleItems[ShippingPaperItemIndex], out counterToNoUse, false, false, true)[ShippingPaperItemLineIndex][variableIndex]);
            }
            return Text;
        }
        protected override string ReplaceStaticInfoTextReferences(string Text)
        {


            Text = Text.Replace("#Reference", Reference);
            Text = Text.Replace("#SignatoryName", SignatoryName);
            Text = Text.Replace("#ShippingDate", ShippingDate);

            // The handling block is assembled only when its placeholder is present, so templates
            // without it skip this work.
            if (Text.Contains(ADDITIONAL_HANDLING_INFORMATION))
            {
                string deductedText = string.Empty;
                // The lines are stacked in a fixed order: the electronic-receipt line with the
                // signatory upper-cased (for example "abc" becomes "ABC"), then the emergency
                // number, then the free-text information. The first two each end with LINEFEED.
                if (OriginalReceivedElectronically)
                {
                    deductedText += "ORIGINAL RECEIVED ELECTRONICALLY // "
                                    + SignatoryName.ToUpper() + LINEFEED;
                }

                if (!string.IsNullOrEmpty(EmergencyTelephoneNumber))
                {
                    deductedText += "Emergency contact / 24-hour Number: "
                                    + EmergencyTelephoneNumber + LINEFEED;
                }

                if (!string.IsNullOrEmpty(AdditionalHandlingInformation))
                {
                    deductedText += AdditionalHandlingInformation;
                }

                // If none of the three parts applies, the placeholder is replaced with an empty
                // string and so disappears from the paper.
                Text = Text.Replace(ADDITIONAL_HANDLING_INFORMATION, deductedText);
            }
            
            // Engine information and disclaimer come from the localized resources, not from the
            // paper's own fields.
            Text = Text.Replace("#EngineInformation", Resources.ShippingPaperText_EngineInformation);
            Text = Text.Replace("#Disclaimer", Resources.ShippingPaperText_Disclaimer);

            return Text;
        }

        /** 
         * Returns a List of <see cref="ShippingPaperListEntry"/>, filtered by <paramref name="Filter"/>.
         *
         * @param Filter Gets or sets the filters applied to all AIR <see cref="ShippingPaperAir"/>.
         *
         * @return A Filtered List of <see cref="ShippingPaperListEntry"/>.
         */
        public static List<ShippingPaperListEntry> GetViewableEntries(string Filter = "")
        {
            // Loads every air paper and filters in memory. Filter and the concatenated text are
            // both lower-cased before matching with Contains. An empty Filter
            // matches all entries, and a null Filter throws.
            return EntityObject<ShippingPaperAir>
                .GetList()
                .Select((shippingPaper) => new ShippingPaperListEntry()
                {
                    ID = shippingPaper.ID,
                    Filter = $"{shippingPaper.Name}{shippingPaper.Description}{shippingPaper.ShippingDate}{shippingPaper.Reference}",
                    Name = shippingPaper.Name.CurrentCulture,
                    Description = shippingPaper.Description.CurrentCulture,
                    ShippingDate = shippingPaper.ShippingDate,
                    Reference = shippingPaper.Reference,
                })
                .ToList()
                .Where((shippingPaper) => shippingPaper.Filter.ToLower().Contains(Filter.ToLower())).ToList();
        }
    }
}
