/*
 * Models a rail dangerous-goods shipping paper that keeps a running total net explosive mass (NEM)
 * for the items on the paper. Adding an item adds its rail NEM to TotalNetExplosiveMass, removing
 * one subtracts it beforehand, and a full list change re-adds every item's NEM after the text is
 * set to "0 kg". The protected overrides fill template placeholders. The footer appends the total
 * NEM and the first specific attribute to the additional handling text, with the layout ID
 * deciding which parts appear.
 */
using System;
using System.Collections.Generic;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Properties;
using TELTATRA.PELSALIA.Base.Regulations;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Client
{
    /** 
     * This class holds information about a dangerous good rail shipping paper.
     */
    public class ShippingPaperRail : ShippingPaper<ShippingPaperRail>, IShippingPaper
    {
        /** 
        * Returns a new <see cref="ShippingPaperRail"/> with default values.
        */
        public static ShippingPaperRail GetNew()
        {
            // Each new paper gets fresh string entities for name, description and title, plus the
            // default layout for rail transport.
            return new ShippingPaperRail
            {
                Name = EntityObject<ShippingPaperString>.GetNew(),
                Description = EntityObject<ShippingPaperString>.GetNew(),
                Title = EntityObject<ShippingPaperString>.GetNew(),
                Layout = ShippingPaperLayout.GetDefault(TransportMode.Rail)
            };
        }

        /** 
         * Gets called after an <see cref="ArticleItem"/> was added.
         *
         * @param NewArticleItem The added <see cref="ArticleItem"/>
         */
        public override void OnAfterArticleItemAdded(ArticleItem NewArticleItem)
        {
            // The total is adjusted incrementally by the item's NEM for rail, for example 7 kg
            // plus a 5 kg item gives 12 kg; the base hook is not called here.
            TotalNetExplosiveMass += NewArticleItem.GetTotalQuantity(QuantityType.NetExplosiveMass, TELTATRA.PELSALIA.Base.Client.TransportMode.Rail);
        }

        /** 
         * Gets called after the List of <see cref="ArticleItem"/>s was changed.
         */
        public override void OnAfterArticleItemsChanged()
        {
            base.OnAfterArticleItemsChanged();
            TotalNetExplosiveMassText = "0 kg";
            // Every item in the current list is added in turn, not only the items that changed.
            foreach (ArticleItem item in ArticleItems)
            {
                TotalNetExplosiveMass += item.GetTotalQuantity(QuantityType.NetExplosiveMass, TELTATRA.PELSALIA.Base.Client.TransportMode.Rail);
            }
        }
        public override void OnBeforeArticleItemRemoved(ArticleItem ArticleItemToRemove)
        {
            // Runs before removal while the item is still readable and mirrors the add hook; for
            // example, 12 kg minus a 5 kg item leaves 7 kg.
            TotalNetExplosiveMass -= ArticleItemToRemove.GetTotalQuantity(QuantityType.NetExplosiveMass, TransportMode.Rail);
        }

        // json shippingpaper template fields 
        protected override string ReplaceStaticFooterTextReferences(string Text)
        {
            // The footer starts from the user's handling text; if the placeholder is absent, the
            // final Replace finds nothing and the text is returned unchanged.
            string deductedText = AdditionalHandlingInformation;
            if (Text.Contains(ADDITIONAL_HANDLING_INFORMATION))
            {
                // Layout ID 10 never gets the total NEM appended.
                if (Layout.ID != 10)
                {
                    var totalNem = GetTotalNetExplosiveMassExpression();
                    if (!string.IsNullOrEmpty(totalNem))
                    {
                        // The " | " separator is added only when there is already text, so "Keep
                        // dry" plus a total reads "Keep dry | " followed by the total, while an
                        // empty handling text yields the total alone.
                        deductedText += (string.IsNullOrEmpty(deductedText) ? string.Empty : " | ") + totalNem;
                    }
                }
                // The length check runs first and short-circuits, so GetSpecificAttribute(0) is
                // never called on an empty list; layout ID 4 and an empty first attribute also
                // skip the attribute block.
                if (SpecificAttributeList.Length != 0 && Layout.ID != 4 && GetSpecificAttribute(0) != "")
                {
                    deductedText += DOUBLE_LINEFEED + GetSpecificAttribute(0);
                }
            }

            return Text.Replace(ADDITIONAL_HANDLING_INFORMATION, deductedText);
        }

        // Calculate Total NEM if >0
        private string GetTotalNetExplosiveMassExpression()
        {
            // Only a positive total produces text; a zero total gives an empty string, which the
            // footer then leaves out.
            if (TotalNetExplosiveMass.Number > 0)
            {
                // Builds the localized total word, a space, the localized NEM word, a colon and a
                // space, then the total's string form.
                return Resources.ShippingPaperText_TotalExpression +
                       " " + Resources.ShippingPaperText_NemExpression +
                       ": " + TotalNetExplosiveMass;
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
                // An empty date, or one equal to DateTime.MinValue in the current culture's short
                // date format, is treated as unset, and the placeholder is removed rather than
                // printed.
                if (!string.IsNullOrEmpty(ShippingDate) && ShippingDate != DateTime.MinValue.ToShortDateString())
                {
                    Text = Text.Replace("#ShippingDate", ShippingDate);
                }
                else
                {
                    Text = Text.Replace("#ShippingDate", string.Empty);
                }
            }
            // Only layout IDs 12 and 13 also run the dangerous-good footer replacements on the
            // info section.
            if (Layout.ID == 12 || Layout.ID == 13) { Text = ReplaceDangerousGoodFooterTextReferences(Text); }
            return Text;
        }

        /** 
         * Returns a List of <see cref="ShippingPaperListEntry"/>, filtered by <paramref name="Filter"/>.
         *
         * @param Filter Gets or sets the filters applied to all Rail <see cref="ShippingPaperRail"/>.
         *
         * @return A Filtered List of <see cref="ShippingPaperListEntry"/>.
         */
        public static List<ShippingPaperListEntry> GetViewableEntries(string Filter = "")
        {
            // Same matching as the air list. Filter and the entry text are lower-cased, and Contains
            // runs in memory over all rail papers.
            return EntityObject<ShippingPaperRail>
              .GetList()
              .Select((shippingPaper) => new ShippingPaperListEntry()
              {
                  ID = shippingPaper.ID,
                  Filter = $"{shippingPaper.Name}{shippingPaper.Description}{shippingPaper.ShippingDate}{shippingPaper.Reference}".ToLower(),
                  Name = shippingPaper.Name.CurrentCulture,
                  Description = shippingPaper.Description.CurrentCulture,
                  ShippingDate = shippingPaper.ShippingDate,
                  Reference = shippingPaper.Reference,
              })
              .ToList()
              .Where((shippingPaper) => shippingPaper.Filter.Contains(Filter.ToLower())).ToList();
        }
    }
}
