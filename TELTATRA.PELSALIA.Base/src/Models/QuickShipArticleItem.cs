/*
 * Holds the editable data of one quick-ship article: description, road dangerous-good id,
 * technical name, package type, net quantity and package counts. Changing DangerousGoodRoadId
 * through its property raises DangerousGoodRoadChanged, and Copy builds an independent duplicate.
 */
using System.ComponentModel;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Client;

namespace TELTATRA.PELSALIA.Base.Models
{
    public class QuickShipArticleItem
    {
        public string Description { get; set; }
        public int DangerousGoodRoadId
        {
            get {return dangerousGoodRoadId;}
            // The event fires only when the value really changes, so assigning the same id again
            // is silent.
            set {if (dangerousGoodRoadId != value) {
                    dangerousGoodRoadId = value;
                    NotifyDangerousGoodRoadIdChanged();
                }}
        }
        private int dangerousGoodRoadId;
        public string TechnicalName { get; set; }
        public int PackageTypeID { get; set; }
        public Quantity NetQuantity { get; set; }
        public int CountOfPackages { get; set; }
        public int DefaultCountOfPackages { get; set; }
        public bool IsEnvironmentallyHazardous { get; set; }

        public event PropertyChangedEventHandler DangerousGoodRoadChanged;
        protected void NotifyDangerousGoodRoadIdChanged()
        {
            if (DangerousGoodRoadChanged != null)
            {
                DangerousGoodRoadChanged(this, new PropertyChangedEventArgs("DangerousGoodRoadId"));
            }
        }

        public QuickShipArticleItem()
        {
            // New items start with empty texts, zero counts, package type 1 and a net-weight
            // quantity. IsEnvironmentallyHazardous keeps its default of false.
            Description = "";
            dangerousGoodRoadId = 0;
            TechnicalName = "";
            PackageTypeID = 1;
            NetQuantity = new Quantity(QuantityType.NetWeight);
            CountOfPackages = 0;
            DefaultCountOfPackages = 0;
        }

        public QuickShipArticleItem Copy()
        {
            // The id is written straight to the backing field, so the copy raises no event, and
            // handlers attached to this instance are not carried over. NetQuantity is duplicated
            // through Quantity.Copy, so edits to one item's quantity do not reach the other.
            return new QuickShipArticleItem()
            {
                Description = Description,
                dangerousGoodRoadId = DangerousGoodRoadId,
                TechnicalName = TechnicalName,
                PackageTypeID = PackageTypeID,
                NetQuantity = NetQuantity.Copy(),
                CountOfPackages = CountOfPackages,
                DefaultCountOfPackages = DefaultCountOfPackages,
                IsEnvironmentallyHazardous = IsEnvironmentallyHazardous
            };
        }
    }
}
