using System.Collections.Generic;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Represents the orientation of something by expressing which side is the front, rear, left, etc., where "left"
    /// is defined by the natural flow of writing in most European countries, i.e. from left to right.
    /// </summary>
    public class Orientation
    {
        /// <summary>
        /// An enumeration of the possible sides of the package.
        /// </summary>
        public enum Side
        { Top = 0, Bottom = 1, Left = 2, Right = 3, Front = 4, Rear = 5, Opposite = 6 };
    }

    /// <summary>
    /// Represents a quantity - the container for a numeric value alongside it's exemption quantity.
    /// 
    /// In current implementation it holds all types(quantities) of cargo rate of a package 
    /// (like gross mass, net volume).
    /// 
    /// </summary>
    public class QuantityItem
    {
        /// <summary>
        /// Gets or sets the exemption quantity value.
        /// </summary>
        public decimal ExemptionQuantityValue { get; set; }

        /// <summary>
        /// Gets or sets the quantity showing the various cargo rates.
        /// </summary>
        public List<Quantity> Quantities { get; set; }

        /// <summary>
        /// Initializes a new instance of the <see cref="QuantityItem"/> class.
        /// </summary>
        public QuantityItem()
        {
            ExemptionQuantityValue = decimal.Zero;
            // The number of QuantityType names only sets the capacity. The list stays empty until
            // the inserts below.
            Quantities = new List<Quantity>(System.Enum.GetNames(typeof(QuantityType)).Length);
            // The inserts run in list order, so positions are fixed: 0 NetWeight, 1 NetVolume, 2
            // GrossWeight, 3 NetExplosiveMass. Reordering these lines changes which quantity sits
            // at each index.
            Quantities.Insert(0, new Quantity(QuantityType.NetWeight));
            Quantities.Insert(1, new Quantity(QuantityType.NetVolume));
            Quantities.Insert(2, new Quantity(QuantityType.GrossWeight));
            Quantities.Insert(3, new Quantity(QuantityType.NetExplosiveMass));
        }
    }
}
