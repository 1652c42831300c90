/*
 * Presents an ArticleItem as an editable overpack entry. Count, outer packaging type and marked
 * identification pass straight through to the item, and the packaging type is read and written for
 * the transport mode given at construction. Edits change the item at once, and SaveChanges or
 * UndoChanges hand off to its Save or Reload.
 */
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;
using System;

namespace TELTATRA.PELSALIA.OBDALIO.View.Models
{
    public class OverpackViewModel
    {
        protected ArticleItem articleItem;
        protected TransportMode transportMode;
        protected IShippingPaper parentShippingPaper;

        public int CountOfOverpacks
        {
            get
            {
                return articleItem.CountOfArticles;
            }
            set
            {
                articleItem.CountOfArticles = value;
            }
        }

        public string OuterPackingType
        {
            get
            {
                return articleItem.Packaging.Type.Get(transportMode);
            }
            set
            {
                articleItem.Packaging.Type.Set(value, transportMode);
            }
        }

        public string[] OuterPackagingTypes { get; protected set; }
        
        public string Identification
        {
            get
            {
                return articleItem.Packaging.MarkedIdentification;
            }
            set
            {
                articleItem.Packaging.MarkedIdentification = value;
            }
        }

        /// <summary>
        /// Only air transport can require identification, and it always does when more than one
        /// overpack is counted.
        /// </summary>
        public bool IsIdentificationMandatory
        {
            get
            {
                if(transportMode == TransportMode.Air)
                {
                    if(CountOfOverpacks > 1)
                    {
                        return true;
                    }
                    else
                    {
                        // With a single overpack, the threshold is 1 or, if the item has its own
                        // ShippingPaperAir, 2. For example, that item with a parent count of 1
                        // gives 1 >= 2, which is false. A parent that is not a ShippingPaperAir
                        // also yields false.
                        return (parentShippingPaper as ShippingPaperAir)?.GetCountOfOverpackItems()
                            >= (articleItem.ShippingPaperAir == null ? 1 : 2);
                    }
                }
                else
                {
                    return false;
                }
            }
        }

        public OverpackViewModel(ArticleItem ArticleItem, TransportMode TransportMode, IShippingPaper ParentShippingPaper)
        {
            articleItem = ArticleItem;
            transportMode = TransportMode;
            parentShippingPaper = ParentShippingPaper;
            
            // The list is fetched once, so it reflects only the mode at construction.
            OuterPackagingTypes = PackageType.GetPackageTypes(transportMode, false, false, false);
        }

        public void SaveChanges()
        {
            articleItem.Save();
        }
        public void UndoChanges()
        {
            articleItem.Reload();
        }
    }
}
