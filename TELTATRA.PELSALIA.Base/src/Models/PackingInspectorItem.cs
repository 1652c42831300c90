using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;

namespace TELTATRA.PELSALIA.Base.Models
{
    /// <summary>
    /// One article of the packing inspector with its transport mode. The read-only values are
    /// worked out from the article on each read; the grid and the packing instruction template
    /// show them by property name.
    /// </summary>
    public class PackingInspectorItem
    {
        public ArticleItem ArticleItem { get; set; }
        public TransportMode TransportMode { get; set; }

        public string DangerousGoodIdentificationExpression
        {
            get { return ArticleItem?.GetDefaultDangerousGoodExpression(TransportMode) ?? string.Empty; }
        }

        public string NumberAndTypeOfPackagingsWithQuantityOfDangerousGoods
        {
            get { return ArticleItem?.GetArticlePackagingShippingExpression(TransportMode) ?? string.Empty; }
        }

        public bool ExceptedQuantityIsApplicable
        {
            get { return GetQuantityState() == QuantityState.ExceptedQuantity; }
        }

        public bool LimitedQuantityIsApplicable
        {
            get { return GetQuantityState() == QuantityState.LimitedQuantity; }
        }

        public bool FullDangerousGoodIsApplicable
        {
            get { return GetQuantityState() == QuantityState.FullDangerousGood; }
        }

        /// <summary>
        /// By air a full dangerous good within the passenger aircraft limits may fly on passenger
        /// aircraft.
        /// </summary>
        public bool PassengerAircraftIsApplicable
        {
            get { return TransportMode == TransportMode.Air && GetQuantityState() == QuantityState.FullDangerousGood; }
        }

        public bool CargoAircraftOnlyIsApplicable
        {
            get { return GetQuantityState() == QuantityState.CargoAircraftOnly; }
        }

        private QuantityState GetQuantityState()
        {
            return ArticleItem?.GetQuantityState(TransportMode) ?? QuantityState.NoDangerousGood;
        }
    }
}
